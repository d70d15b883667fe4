' A stand-in for Optima's COM API, namespace CDNHeal: a contractor (CDN.Kontrahenci) and a payment
' form (CDN.FormyPlatnosci), as read by CDNBase.ICollection's Item(filter).

Namespace CDNHeal

    Public NotInheritable Class IKontrahent
        Private ReadOnly _ID As Integer

        Friend Sub New(ByVal Wiersz As DataRow)
            _ID = CInt(Wiersz("Knt_KntId"))
        End Sub

        Public ReadOnly Property ID As Integer
            Get
                Return _ID
            End Get
        End Property
    End Class

    Public NotInheritable Class IFormaPlatnosci
        Private ReadOnly _ID As Integer

        Friend Sub New(ByVal Wiersz As DataRow)
            _ID = CInt(Wiersz("FPl_FPlId"))
        End Sub

        Public ReadOnly Property ID As Integer
            Get
                Return _ID
            End Get
        End Property
    End Class

End Namespace
