' A stand-in for Optima's COM API, namespace CDNBase: application, login, session and the
' collections read by a filter. There is no COM here; it works on the company database
' (SQL Server, schema CDN) through System.Data.SqlClient.

Namespace CDNBase

    ''' <summary>Optima's application object (the program creates it with New).</summary>
    Public Class Application

        ' Optima takes a licence lock here; the stand-in has none to take.
        Public Sub LockApp(ByVal Modul As Integer, ByVal Czas As Integer, Optional ByVal Parametr As Object = Nothing)
        End Sub

        ''' <summary>
        ''' Empty body, as LockApp takes nothing in this stub; in Optima this releases the licence
        ''' lock that LockApp took.
        ''' </summary>
        Public Sub UnlockApp()
        End Sub

        ''' <summary>Logs the operator in to the company (database "CDN_" &amp; Firma).
        ''' The SQL Server address is the first line of Serwer.txt in the current directory.</summary>
        Public Function Login(ByVal [Operator] As String, ByVal Haslo As String, ByVal Firma As String) As ILogin
            If String.IsNullOrEmpty(Firma) Then Throw New Exception("Nie podano firmy (bazy danych) do logowania.")

            Dim _Plik As String = Path.Combine(Environment.CurrentDirectory, "Serwer.txt")
            If Not File.Exists(_Plik) Then Throw New Exception("Brak pliku Serwer.txt w folderze Optimy (" & Environment.CurrentDirectory & ").")
            Dim _Serwer As String = File.ReadAllLines(_Plik).Select(Function(l) l.Trim).FirstOrDefault(Function(l) l <> "")
            If String.IsNullOrEmpty(_Serwer) Then Throw New Exception("Plik Serwer.txt nie zawiera adresu serwera.")

            Dim _Polaczenie As String = "Data Source=" & _Serwer & ";Initial Catalog=CDN_" & Firma & ";User ID=optima;Password=optima"

            Dim _Operatorzy As DataTable
            Try
                _Operatorzy = Baza.Zapytanie(_Polaczenie, "SELECT Ope_Nieaktywny, Ope_Haslo FROM CDN.Operatorzy WHERE Ope_Kod = @p0", _
                                             Baza.Parametr(SqlDbType.NVarChar, [Operator]))
            Catch ex As SqlException
                Throw New Exception("Nie można połączyć się z bazą firmy CDN_" & Firma & ": " & ex.Message, ex)
            End Try

            If _Operatorzy.Rows.Count = 0 Then Throw New Exception("Nieznany operator: " & [Operator] & ".")
            Dim _Wiersz As DataRow = _Operatorzy.Rows(0)
            If Not IsDBNull(_Wiersz("Ope_Nieaktywny")) AndAlso CInt(_Wiersz("Ope_Nieaktywny")) <> 0 Then
                Throw New Exception("Operator " & [Operator] & " jest nieaktywny.")
            End If
            If CStr(If(IsDBNull(_Wiersz("Ope_Haslo")), "", _Wiersz("Ope_Haslo"))) <> If(Haslo, "") Then
                Throw New Exception("Błędne hasło operatora " & [Operator] & ".")
            End If

            Return New ILogin(_Polaczenie)
        End Function

    End Class

    ''' <summary>The class the program creates (Optima's coclass).</summary>
    Public Class ApplicationClass
        Inherits Application
    End Class

    ''' <summary>A logged-in operator of one company.</summary>
    Public NotInheritable Class ILogin

        Friend ReadOnly Polaczenie As String

        Friend Sub New(ByVal Polaczenie As String)
            Me.Polaczenie = Polaczenie
        End Sub

        Public Function CreateSession() As AdoSession
            Return New AdoSession(Polaczenie)
        End Function

    End Class

    ''' <summary>A session: hands out the collections and saves the new documents.</summary>
    Public NotInheritable Class AdoSession

        Friend ReadOnly Polaczenie As String
        ' Documents added through any DokumentyHaMag of this session, in the order added.
        Friend ReadOnly Dokumenty As New List(Of CDNHlmn.IDokumentHaMag)

        Friend Sub New(ByVal Polaczenie As String)
            Me.Polaczenie = Polaczenie
        End Sub

        Public Function CreateObject(ByVal Nazwa As String) As Object
            Select Case Nazwa
                Case "CDN.DokumentyHaMag"
                    Return New CDNHlmn.DokumentyHaMag(Me)
                Case "CDN.Magazyny"
                    Return New CDNHlmn.Magazyny(Me)
                Case "CDN.Kontrahenci"
                    Return New ICollection(Me, "CDN.Kontrahenci", Function(w) New CDNHeal.IKontrahent(w), Nothing)
                Case "CDN.FormyPlatnosci"
                    Return New ICollection(Me, "CDN.FormyPlatnosci", Function(w) New CDNHeal.IFormaPlatnosci(w), Nothing)
                Case Else
                    Throw New ArgumentException("Nieobsługiwany obiekt Optimy: " & Nazwa)
            End Select
        End Function

        ''' <summary>Writes the documents not saved yet, with their elements, to CDN.TraNag / CDN.TraElem.</summary>
        Public Sub Save()
            Using _Pol As New SqlConnection(Polaczenie)
                _Pol.Open()
                For Each D As CDNHlmn.IDokumentHaMag In Dokumenty.Where(Function(x) x.ID = 0).ToList
                    Dim _Kom As New SqlCommand("INSERT INTO CDN.TraNag (TrN_Rodzaj, TrN_TypDokumentu, TrN_Bufor, TrN_DataWys, TrN_DataDok, TrN_DataSprzedazy, " & _
                                               "TrN_PodmiotID, TrN_MagZrdId, TrN_FPlId, TrN_Termin) OUTPUT INSERTED.TrN_TrNID " & _
                                               "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", _Pol)
                    Baza.Dodaj(_Kom, Baza.Parametr(SqlDbType.Int, D.Rodzaj), Baza.Parametr(SqlDbType.Int, D.TypDokumentu), _
                               Baza.Parametr(SqlDbType.Int, D.Bufor), Baza.Parametr(SqlDbType.DateTime, Baza.Data(D.DataWys)), _
                               Baza.Parametr(SqlDbType.DateTime, Baza.Data(D.DataDok)), Baza.Parametr(SqlDbType.DateTime, Baza.Data(D.DataSprzedazy)), _
                               Baza.Parametr(SqlDbType.Int, If(D.Podmiot Is Nothing, Nothing, CObj(D.Podmiot.ID))), _
                               Baza.Parametr(SqlDbType.Int, If(D.MagazynZrodlowy Is Nothing, Nothing, CObj(D.MagazynZrodlowy.ID))), _
                               Baza.Parametr(SqlDbType.Int, If(D.FormaPlatnosci Is Nothing, Nothing, CObj(D.FormaPlatnosci.ID))), _
                               Baza.Parametr(SqlDbType.DateTime, Baza.Data(D.Termin)))
                    Dim _ID As Integer = CInt(_Kom.ExecuteScalar())

                    Try
                        Dim _Lp As Integer = 0
                        For Each E As CDNHlmn.IElementHaMag In D.Elementy
                            _Lp += 1
                            _Kom = New SqlCommand("INSERT INTO CDN.TraElem (TrE_TrNId, TrE_Lp, TrE_TwrId, TrE_TwrKod, TrE_TwrNazwa, TrE_Ilosc, TrE_CenaT) " & _
                                                  "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", _Pol)
                            Baza.Dodaj(_Kom, Baza.Parametr(SqlDbType.Int, _ID), Baza.Parametr(SqlDbType.Int, _Lp), _
                                       Baza.Parametr(SqlDbType.Int, E.TowarID), Baza.Parametr(SqlDbType.NVarChar, E.TowarKod), _
                                       Baza.Parametr(SqlDbType.NVarChar, E.TowarNazwa), Baza.Parametr(SqlDbType.Decimal, Math.Round(CDec(E.Ilosc), 4), 4), _
                                       Baza.Parametr(SqlDbType.Decimal, Math.Round(E.CenaT, 2), 2))
                            _Kom.ExecuteNonQuery()
                        Next
                    Catch
                        ' No transaction here: the half-written document is removed again.
                        Try
                            For Each _Sql As String In {"DELETE FROM CDN.TraElem WHERE TrE_TrNId = @p0", "DELETE FROM CDN.TraNag WHERE TrN_TrNID = @p0"}
                                _Kom = New SqlCommand(_Sql, _Pol)
                                Baza.Dodaj(_Kom, Baza.Parametr(SqlDbType.Int, _ID))
                                _Kom.ExecuteNonQuery()
                            Next
                        Catch
                        End Try
                        Throw
                    End Try

                    D.Zapisz_ID(_ID)
                Next
            End Using
        End Sub

    End Class

    ''' <summary>A collection of Optima objects: Item(filter) reads the first row of its table
    ''' that the filter (an SQL condition) names; AddNew and For Each serve what this session adds.</summary>
    Public Class ICollection
        Implements IEnumerable

        Friend ReadOnly Sesja As AdoSession
        Private ReadOnly _Tabela As String
        Private ReadOnly _Z_Wiersza As Func(Of DataRow, Object)
        Private ReadOnly _Nowy As Func(Of Object)
        Private ReadOnly _Pozycje As New List(Of Object)

        Friend Sub New(ByVal Sesja As AdoSession, ByVal Tabela As String, ByVal Z_Wiersza As Func(Of DataRow, Object), ByVal Nowy As Func(Of Object))
            Me.Sesja = Sesja
            _Tabela = Tabela
            _Z_Wiersza = Z_Wiersza
            _Nowy = Nowy
        End Sub

        Default Public ReadOnly Property Item(ByVal Filtr As String) As Object
            Get
                If _Z_Wiersza Is Nothing Then Throw New NotSupportedException("Tej kolekcji nie czyta się filtrem.")
                Dim T As DataTable = Baza.Zapytanie(Sesja.Polaczenie, "SELECT * FROM " & _Tabela & " WHERE " & Filtr)
                If T.Rows.Count = 0 Then Throw New Exception("Nie znaleziono rekordu w " & _Tabela & " (" & Filtr & ").")
                Return _Z_Wiersza(T.Rows(0))
            End Get
        End Property

        Public Function AddNew() As Object
            If _Nowy Is Nothing Then Throw New NotSupportedException("Do tej kolekcji nie dodaje się obiektów.")
            Dim _Obiekt As Object = _Nowy()
            _Pozycje.Add(_Obiekt)
            Return _Obiekt
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _Pozycje.GetEnumerator()
        End Function

    End Class

    ' Database helpers of the stand-in (parameters named @p0, @p1, …).
    Friend Module Baza

        Friend Function Parametr(ByVal Typ As SqlDbType, ByVal Wartosc As Object, Optional ByVal Skala As Byte = 0) As SqlParameter
            Dim P As New SqlParameter With {.SqlDbType = Typ, .Value = If(Wartosc, DBNull.Value)}
            If Typ = SqlDbType.Decimal Then
                P.Precision = 18
                P.Scale = Skala
            End If
            Return P
        End Function

        Friend Sub Dodaj(ByVal Kom As SqlCommand, ByVal ParamArray Parametry() As SqlParameter)
            For Each P As SqlParameter In Parametry
                P.ParameterName = "@p" & Kom.Parameters.Count
                Kom.Parameters.Add(P)
            Next
        End Sub

        ' An unset date (Date.MinValue) is written as NULL.
        Friend Function Data(ByVal D As Date) As Object
            If D = Date.MinValue Then Return Nothing
            Return D
        End Function

        Friend Function Zapytanie(ByVal Polaczenie As String, ByVal Sql As String, ByVal ParamArray Parametry() As SqlParameter) As DataTable
            Dim T As New DataTable
            Using _Pol As New SqlConnection(Polaczenie)
                Dim _Kom As New SqlCommand(Sql, _Pol)
                Dodaj(_Kom, Parametry)
                Using _Adapter As New SqlDataAdapter(_Kom)
                    _Adapter.Fill(T)
                End Using
            End Using
            Return T
        End Function

    End Module

    ''' <summary>A row that a collection gives by a filter: its id.</summary>
    Public MustInherit Class Rekord
        Public ReadOnly Property ID As Integer

        Protected Sub New(ByVal Wiersz As DataRow, ByVal Kolumna As String)
            ID = CInt(Wiersz(Kolumna))
        End Sub
    End Class

End Namespace
