' A stand-in for Optima's COM API, namespace CDNHeal: a contractor (CDN.Kontrahenci) and a payment
' form (CDN.FormyPlatnosci), as read by CDNBase.ICollection's Item(filter).

Namespace CDNHeal

    Public NotInheritable Class IKontrahent
        Inherits CDNBase.Rekord

        Friend Sub New(ByVal Wiersz As DataRow)
            MyBase.New(Wiersz, "Knt_KntId")
        End Sub
    End Class

    Public NotInheritable Class IFormaPlatnosci
        Inherits CDNBase.Rekord

        Friend Sub New(ByVal Wiersz As DataRow)
            MyBase.New(Wiersz, "FPl_FPlId")
        End Sub
    End Class

End Namespace
