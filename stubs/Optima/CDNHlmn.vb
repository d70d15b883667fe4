' A stand-in for Optima's COM API, namespace CDNHlmn: trade/warehouse documents (TraNag), their
' elements (TraElem) and warehouses. Documents are written by AdoSession.Save.

Namespace CDNHlmn

    ''' <summary>CDN.DokumentyHaMag: AddNew gives a new document of the session.</summary>
    Public Class DokumentyHaMag
        Inherits CDNBase.ICollection

        Friend Sub New(ByVal Sesja As CDNBase.AdoSession)
            ' Saved documents are not read back by a filter in this stand-in.
            MyBase.New(Sesja, "CDN.TraNag", Nothing, Function() Sesja_Dodaj(Sesja))
        End Sub

        Private Shared Function Sesja_Dodaj(ByVal Sesja As CDNBase.AdoSession) As IDokumentHaMag
            Dim D As New IDokumentHaMag(Sesja)
            Sesja.Dokumenty.Add(D)
            Return D
        End Function

    End Class

    ''' <summary>CDN.Magazyny: Item(filter) gives the warehouse, e.g. Magazyny("Mag_Symbol='MAGAZYN'").</summary>
    Public Class Magazyny
        Inherits CDNBase.ICollection

        Friend Sub New(ByVal Sesja As CDNBase.AdoSession)
            MyBase.New(Sesja, "CDN.Magazyny", Function(w) New IMagazyn(w), Nothing)
        End Sub

    End Class

    Public NotInheritable Class IMagazyn
        Inherits CDNBase.Rekord

        Friend Sub New(ByVal Wiersz As DataRow)
            MyBase.New(Wiersz, "Mag_MagId")
        End Sub
    End Class

    ''' <summary>A document (header of CDN.TraNag) with its elements; ID is 0 until saved.</summary>
    Public NotInheritable Class IDokumentHaMag

        Public Property Rodzaj As Integer
        Public Property TypDokumentu As Integer
        ' Kept on the document; the stand-in writes no WZ of its own for it.
        Public Property GenerujWZ As Integer
        ' A new document starts in the buffer.
        Public Property Bufor As Integer = 1
        Public Property DataWys As Date
        Public Property DataDok As Date
        Public Property DataSprzedazy As Date
        Public Property Podmiot As CDNHeal.IKontrahent
        Public Property MagazynZrodlowy As IMagazyn
        Public Property FormaPlatnosci As CDNHeal.IFormaPlatnosci
        Public Property Termin As Date

        ' 0 until Save gives the document its ID.
        Public ReadOnly Property ID As Integer
        Public ReadOnly Property Elementy As CDNBase.ICollection

        Friend Sub New(ByVal Sesja As CDNBase.AdoSession)
            Elementy = New CDNBase.ICollection(Sesja, Nothing, Nothing, Function() New IElementHaMag(Sesja))
        End Sub

        Friend Sub Zapisz_ID(ByVal ID As Integer)
            _ID = ID
        End Sub

    End Class

    ''' <summary>An element of a document (CDN.TraElem). Setting TowarID reads the goods and
    ''' their retail price ("detaliczna").</summary>
    Public NotInheritable Class IElementHaMag

        Private ReadOnly _Sesja As CDNBase.AdoSession
        Private _TowarID As Integer

        Public ReadOnly Property TowarKod As String = ""
        Public ReadOnly Property TowarNazwa As String = ""
        Public ReadOnly Property Towar As ITowar
        Public Property Ilosc As Double
        Public Property CenaT As Decimal

        Friend Sub New(ByVal Sesja As CDNBase.AdoSession)
            _Sesja = Sesja
        End Sub

        Public Property TowarID As Integer
            Get
                Return _TowarID
            End Get
            Set(ByVal value As Integer)
                Dim T As DataTable = CDNBase.Baza.Zapytanie(_Sesja.Polaczenie, _
                    "SELECT Twr_Kod, Twr_Nazwa, Twr_Produkt, TwC_Wartosc FROM CDN.Towary " & _
                    "LEFT OUTER JOIN CDN.DefCeny ON DfC_Nazwa = 'detaliczna' " & _
                    "LEFT OUTER JOIN CDN.TwrCeny ON TwC_TwrID = Twr_TwrId AND TwC_TwCNumer = DfC_Lp " & _
                    "WHERE Twr_TwrId = @p0", CDNBase.Baza.Parametr(SqlDbType.Int, value))
                If T.Rows.Count = 0 Then Throw New Exception("Nie znaleziono towaru o ID " & value & ".")
                Dim W As DataRow = T.Rows(0)
                _TowarID = value
                _TowarKod = CStr(W("Twr_Kod"))
                _TowarNazwa = CStr(W("Twr_Nazwa"))
                _Towar = New ITowar(If(IsDBNull(W("Twr_Produkt")), 0, CInt(W("Twr_Produkt"))))
                CenaT = If(IsDBNull(W("TwC_Wartosc")), 0D, CDec(W("TwC_Wartosc")))
            End Set
        End Property

        ' The name on this element only; the goods card keeps its own.
        Public Sub UstawNazweTowaru(ByVal Nazwa As String)
            _TowarNazwa = Nazwa
        End Sub

    End Class

    ''' <summary>The goods of an element (CDN.Towary).</summary>
    Public NotInheritable Class ITowar
        Public ReadOnly Property Produkt As Integer

        Friend Sub New(ByVal Produkt As Integer)
            Me.Produkt = Produkt
        End Sub
    End Class

End Namespace
