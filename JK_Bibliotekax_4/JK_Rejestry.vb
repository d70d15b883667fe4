Imports Microsoft.Win32

''' <summary>
''' Ustawienia programu w rejestrze: HKCU\Software\JK_Bibliotekax_4\&lt;Rejestr_Program&gt;, wartości tekstowe.
''' </summary>
Public Module JK_Rejestry

    ' nazwa programu = nazwa klucza ustawień
    Public Rejestr_Program As String = System.Windows.Forms.Application.ProductName

    ' parametry dodatkowe programu (dają wartości domyślne ustawień)
    Public MyApp_Par_Dodatkowe As New MyApp_Par_Dodatkowe_Class

    Private Function Klucz() As String
        Return "Software\JK_Bibliotekax_4\" & Rejestr_Program
    End Function

    ' wartość ustawienia; brak wpisu = wartość domyślna parametru dodatkowego, a bez niej ""
    ' _Komunikat: True pokazuje błąd odczytu użytkownikowi, False go pomija
    Public Function Rejestr_Odczytaj(ByVal _Nazwa As String, Optional ByVal _Komunikat As Boolean = False) As String
        Try
            Using _Klucz As RegistryKey = Registry.CurrentUser.OpenSubKey(Klucz())
                Dim _Wartosc As Object = If(_Klucz Is Nothing, Nothing, _Klucz.GetValue(_Nazwa))
                If _Wartosc IsNot Nothing Then Return _Wartosc.ToString
            End Using
        Catch ex As Exception
            If _Komunikat Then Komunikat_Bledu("Rejestr", "Błąd rejestru: " & ex.Message)
        End Try
        Dim _Par = MyApp_Par_Dodatkowe.Znajdz(_Nazwa)
        Return If(_Par Is Nothing, "", _Par.Wartosc_Domyslna)
    End Function

    ' zapis ustawienia; _Komunikat jak przy odczycie
    Public Sub Rejestr_Zapisz(ByVal _Nazwa As String, ByVal _Wartosc As String, ByVal _Komunikat As Boolean)
        Try
            Using _Klucz As RegistryKey = Registry.CurrentUser.CreateSubKey(Klucz())
                _Klucz.SetValue(_Nazwa, If(_Wartosc, ""))
            End Using
        Catch ex As Exception
            If _Komunikat Then Komunikat_Bledu("Rejestr", "Błąd rejestru: " & ex.Message)
        End Try
    End Sub

    ' folder Optimy
    Public Function Rejestr_Odczytaj_Sciezka_Optima() As String
        Return Rejestr_Odczytaj("Sciezka_Optima")
    End Function

End Module
