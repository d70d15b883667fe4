Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Funkcje ogólne: szyfrowanie tekstu, końcowy znak ścieżki, wartość zastępcza.
''' </summary>
Public Module Module_JK_Funkcje

    ' klucz wbudowany, gdy wywołujący nie poda własnego
    Private Const Klucz_Wbudowany As String = "JK_Bibliotekax_4#Klucz"

    ' _Szyfruj True: tekst -> Base64 (AES, losowy IV na początku); False: odwrotnie
    Public Function JK_Kr(ByVal _Tekst As String, ByVal _Szyfruj As Boolean, Optional ByVal _Klucz As String = "") As String
        If String.IsNullOrEmpty(_Tekst) Then Return ""
        Using _Aes As Aes = Aes.Create()
            Using _Sha As SHA256 = SHA256.Create()
                _Aes.Key = _Sha.ComputeHash(Encoding.UTF8.GetBytes(If(String.IsNullOrEmpty(_Klucz), Klucz_Wbudowany, _Klucz)))
            End Using
            If _Szyfruj Then
                _Aes.GenerateIV()
                Dim _Dane As Byte() = Encoding.UTF8.GetBytes(_Tekst)
                Using _Enc = _Aes.CreateEncryptor()
                    Dim _Wynik As Byte() = _Enc.TransformFinalBlock(_Dane, 0, _Dane.Length)
                    Dim _Calosc(_Aes.IV.Length + _Wynik.Length - 1) As Byte
                    _Aes.IV.CopyTo(_Calosc, 0)
                    _Wynik.CopyTo(_Calosc, _Aes.IV.Length)
                    Return Convert.ToBase64String(_Calosc)
                End Using
            Else
                Dim _Calosc As Byte() = Convert.FromBase64String(_Tekst)
                Dim _IV(15) As Byte
                Array.Copy(_Calosc, _IV, 16)
                _Aes.IV = _IV
                Using _Dec = _Aes.CreateDecryptor()
                    Return Encoding.UTF8.GetString(_Dec.TransformFinalBlock(_Calosc, 16, _Calosc.Length - 16))
                End Using
            End If
        End Using
    End Function

    ' tekst zakończony dokładnie jednym znakiem _Znak (np. "\" na końcu ścieżki)
    Public Function JK_LastChar(ByVal _Tekst As String, ByVal _Znak As String) As String
        Dim _T As String = If(_Tekst, "")
        Do While _Znak <> "" AndAlso _T.EndsWith(_Znak)
            _T = _T.Substring(0, _T.Length - _Znak.Length)
        Loop
        Return _T & _Znak
    End Function

    ' _Domyslna dla Nothing i DBNull, inaczej sama wartość
    Public Function JK_Nothing(ByVal _Wartosc As Object, ByVal _Domyslna As Object) As Object
        If _Wartosc Is Nothing OrElse IsDBNull(_Wartosc) Then Return _Domyslna
        Return _Wartosc
    End Function

End Module
