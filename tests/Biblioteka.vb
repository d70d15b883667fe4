Imports System.Security.Cryptography

''' <summary>
''' Zasady biblioteki JK_Bibliotekax_4, na których stoją zadania programu: parametry dodatkowe,
''' szyfrowanie JK_Kr, zapytanie Tabela_Select, połączenie Ustal_Connection.
''' </summary>
Public Class Biblioteka

    ''' <summary>
    ''' Checks the order in which a setting is resolved. With no stored value it reads as "" until a
    ''' default is registered. When two defaults share one name, the later one ("domyślna") is what
    ''' reads back. A value written with Rejestr_Zapisz then wins over any default.
    ''' </summary>
    <Fact> Public Sub Parametr_dodatkowy_czyta_sie_jako_domyslny_az_do_zapisu()
        Ustawienia()
        Const Nazwa As String = "Parametr testu biblioteki"
        Try
            ' Deleting the stored value first makes the read start from the default path, whatever
            ' an earlier run left.
            Ustaw(Nazwa, Nothing)
            Assert.Equal("", JK_Rejestry.Rejestr_Odczytaj(Nazwa))
            JK_Rejestry.MyApp_Par_Dodatkowe.AddNew(Nazwa, "pierwsza")
            JK_Rejestry.MyApp_Par_Dodatkowe.AddNew(Nazwa, "domyślna")
            Assert.Equal("domyślna", JK_Rejestry.Rejestr_Odczytaj(Nazwa))
            JK_Rejestry.Rejestr_Zapisz(Nazwa, "zapisana", False)
            Assert.Equal("zapisana", JK_Rejestry.Rejestr_Odczytaj(Nazwa))
        Finally
            ' Cleanup removes both the stored value and the registered defaults, because the
            ' default list is shared and a leftover entry would change reads in other tests.
            Ustaw(Nazwa, Nothing)
            JK_Rejestry.MyApp_Par_Dodatkowe.Lista.RemoveAll(Function(P) P.Nazwa = Nazwa)
        End Try
    End Sub

    <Fact> Public Sub JK_Kr_odszyfrowuje_swoj_szyfr_tylko_tym_samym_kluczem()
        Const Tekst As String = "hasło Zażółć 123"
        ' The text is encrypted twice, once without a key argument and once with "klucz". Each
        ' cipher must decrypt only with the way it was made.
        Dim Bez_Klucza = Module_JK_Funkcje.JK_Kr(Tekst, True)
        Dim Z_Kluczem = Module_JK_Funkcje.JK_Kr(Tekst, True, "klucz")
        Assert.NotEqual(Tekst, Bez_Klucza)
        Assert.NotEqual(Tekst, Z_Kluczem)
        Assert.Equal(Tekst, Module_JK_Funkcje.JK_Kr(Bez_Klucza, False))
        Assert.Equal(Tekst, Module_JK_Funkcje.JK_Kr(Z_Kluczem, False, "klucz"))
        Dim Innym_Kluczem As String = Nothing
        Try
            ' A wrong key may throw CryptographicException, which is swallowed and leaves
            ' Innym_Kluczem as Nothing, or it may return other text. Either way the result must
            ' differ from the plain text.
            Innym_Kluczem = Module_JK_Funkcje.JK_Kr(Z_Kluczem, False, "inny klucz")
        Catch ex As CryptographicException
        End Try
        Assert.NotEqual(Tekst, Innym_Kluczem)
    End Sub

    <Fact> Public Sub Tabela_Select_stosuje_WHERE_i_ORDER_BY_a_pusty_WHERE_daje_wszystkie_wiersze()
        Ustawienia()
        ' Tabela_Select reads through the connection that Ustal_Connection sets up, so this call
        ' comes first.
        Module_JK_Tabele.Ustal_Connection(New Form, True, "Testy", False)
        Dim Kody = Function(T As DataTable) T.Rows.Cast(Of DataRow).Select(Function(R) R("Twr_Kod").ToString).ToList
        ' The filter keeps six codes, and "Twr_Kod DESC" returns them in reverse alphabetical
        ' order.
        Assert.Equal({"ZESTAW", "MLEKO", "MASLO", "KAWA", "CUKIER", "CHLEB"},
                     Kody(Module_JK_Tabele.Tabela_Select("Twr_Kod", "CDN.Towary", "Twr_Typ = 1 and Twr_NieAktywny = 0", "Twr_Kod DESC")))
        ' With an empty WHERE no filter applies, so BONUS and STARY, which the first query left
        ' out, appear as well.
        Assert.Equal({"BONUS", "CHLEB", "CUKIER", "KAWA", "MASLO", "MLEKO", "STARY", "ZESTAW"},
                     Kody(Module_JK_Tabele.Tabela_Select("Twr_Kod", "CDN.Towary", "", "Twr_Kod")))
        ' Called without an order argument, so only the row count is compared.
        Assert.Equal(8, Module_JK_Tabele.Tabela_Select("Twr_Kod", "CDN.Towary", "").Rows.Count)
    End Sub

    <Fact> Public Sub Ustal_Connection_ustawia_Tag_True_gdy_serwer_odpowiada_a_False_gdy_nie()
        Ustawienia()
        Dim Okno As New Form
        ' The stored server address is kept so that Finally can put it back.
        Dim Adres As String = JK_Rejestry.Rejestr_Odczytaj("Serwer_Adres")
        Try
            Module_JK_Tabele.Ustal_Connection(Okno, True, "Testy", True)
            Assert.Equal(True, Okno.Tag)
            Ustaw("Serwer_Adres", "127.0.0.1,1")
            ' Odpowiedz presses button 1 on the message the failed connection raises and returns
            ' that message's text.
            Dim Tekst = Odpowiedz(1, Sub() Module_JK_Tabele.Ustal_Connection(Okno, False, "Testy", True))
            Assert.Equal(False, Okno.Tag)
            Assert.StartsWith("Brak połączenia z bazą danych", Tekst)
        Finally
            Ustaw("Serwer_Adres", Adres)
            ' Reconnects with the restored address so that later tests in the same process find a
            ' working connection.
            Module_JK_Tabele.Ustal_Connection(Okno, True, "Testy", False)
            Okno.Dispose()
        End Try
    End Sub
End Class
