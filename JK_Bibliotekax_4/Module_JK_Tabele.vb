Imports System.Data.SqlClient

''' <summary>
''' Połączenie z bazą SQL Server programu i proste operacje na tabelach.
''' </summary>
Public Module Module_JK_Tabele

    ' parametry połączenia ustalone przez Ustal_Connection (do własnych SqlCommand programu)
    Public Polaczenie_SQL As String = ""

    ' Buduje połączenie z ustawień Serwer_Adres/Serwer_Baza/Serwer_Login/Serwer_Haslo.
    ' _Formatka.Tag = True po udanym połączeniu, False gdy się nie udało.
    ' _Bez_Komunikatu: True nie pokazuje przyczyny błędu; _Opis_Polaczenia: nazwa aplikacji widoczna na serwerze;
    ' _Test_Polaczenia: True otwiera połączenie na próbę.
    Public Sub Ustal_Connection(ByVal _Formatka As Form, ByVal _Bez_Komunikatu As Boolean, ByVal _Opis_Polaczenia As String, ByVal _Test_Polaczenia As Boolean)
        Try
            Dim _B As New SqlConnectionStringBuilder
            _B.DataSource = Rejestr_Odczytaj("Serwer_Adres")
            _B.InitialCatalog = Rejestr_Odczytaj("Serwer_Baza")
            _B.UserID = Rejestr_Odczytaj("Serwer_Login")
            _B.Password = JK_Kr(Rejestr_Odczytaj("Serwer_Haslo"), False)
            _B.ApplicationName = Rejestr_Program & " " & _Opis_Polaczenia
            Polaczenie_SQL = _B.ConnectionString
            If _Test_Polaczenia Then
                Using _Pol As New SqlConnection(Polaczenie_SQL)
                    _Pol.Open()
                End Using
            End If
            _Formatka.Tag = True
        Catch ex As Exception
            _Formatka.Tag = False
            If Not _Bez_Komunikatu Then
                Komunikat_Bledu("Błąd", "Brak połączenia z bazą danych: " & ex.Message, _Formatka)
            End If
        End Try
    End Sub

    ' SELECT _Pola FROM _Tabela [WHERE _Warunek] [ORDER BY _Sortowanie]
    Friend Function Tabela_Select_SQL(ByVal _Pola As String, ByVal _Tabela As String, ByVal _Warunek As String, ByVal _Sortowanie As String) As String
        Dim _SQL As String = "SELECT " & _Pola & " FROM " & _Tabela
        If Trim(_Warunek) <> "" Then _SQL &= " WHERE " & _Warunek
        If Trim(_Sortowanie) <> "" Then _SQL &= " ORDER BY " & _Sortowanie
        Return _SQL
    End Function

    ' INSERT INTO _Tabela (_Pola) OUTPUT INSERTED.<identity> VALUES (_Wartosci)
    Friend Function Tabela_Insert_SQL(ByVal _Tabela As String, ByVal _Pola As String, ByVal _Wartosci As String, ByVal _Kolumna_Identity As String) As String
        Return "INSERT INTO " & _Tabela & " (" & _Pola & ") OUTPUT INSERTED." & _Kolumna_Identity & " VALUES (" & _Wartosci & ")"
    End Function

    ' Dla trzech funkcji poniżej: _Komunikat True pokazuje błąd użytkownikowi (błąd i tak idzie dalej),
    ' _Czas_Polecenia > 0 to limit czasu polecenia w sekundach (0 = domyślny).

    ' wiersze zapytania SELECT
    Public Function Tabela_Select(ByVal _Pola As String, ByVal _Tabela As String, ByVal _Warunek As String, Optional ByVal _Sortowanie As String = "",
                                  Optional ByVal _Komunikat As Boolean = False, Optional ByVal _Czas_Polecenia As Integer = 0) As DataTable
        Return Wypelnij(Tabela_Select_SQL(_Pola, _Tabela, _Warunek, _Sortowanie), _Komunikat, _Czas_Polecenia)
    End Function

    ' dopisuje wiersz i zwraca jego nowy numer (kolumna _Kolumna_Wyniku zwróconego wiersza)
    Public Function Tabela_Insert(ByVal _Tabela As String, ByVal _Pola As String, ByVal _Wartosci As String, ByVal _Kolumna_Identity As String, ByVal _Kolumna_Wyniku As String,
                                  Optional ByVal _Komunikat As Boolean = False, Optional ByVal _Czas_Polecenia As Integer = 0) As Integer
        Dim _T As DataTable = Wypelnij(Tabela_Insert_SQL(_Tabela, _Pola, _Wartosci, _Kolumna_Identity), _Komunikat, _Czas_Polecenia)
        Return CInt(_T.Rows(0)(_Kolumna_Wyniku))
    End Function

    ' wykonuje polecenie SQL bez wyniku
    Public Sub Tabela_WykonajPolecenie(ByVal _SQL As String, Optional ByVal _Komunikat As Boolean = False, Optional ByVal _Czas_Polecenia As Integer = 0)
        Try
            Using _Pol As New SqlConnection(Polaczenie_SQL), _Cmd As New SqlCommand(_SQL, _Pol)
                If _Czas_Polecenia > 0 Then _Cmd.CommandTimeout = _Czas_Polecenia
                _Pol.Open()
                _Cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception When _Komunikat
            Komunikat_Bledu("Błąd", "Błąd SQL: " & ex.Message)
            Throw
        End Try
    End Sub

    Private Function Wypelnij(ByVal _SQL As String, ByVal _Komunikat As Boolean, ByVal _Czas_Polecenia As Integer) As DataTable
        Try
            Using _Pol As New SqlConnection(Polaczenie_SQL), _Ad As New SqlDataAdapter(_SQL, _Pol)
                If _Czas_Polecenia > 0 Then _Ad.SelectCommand.CommandTimeout = _Czas_Polecenia
                Dim _T As New DataTable
                _Ad.Fill(_T)
                Return _T
            End Using
        Catch ex As Exception When _Komunikat
            Komunikat_Bledu("Błąd", "Błąd SQL: " & ex.Message)
            Throw
        End Try
    End Function

End Module
