Imports System.Globalization
Imports JK_Magazyn3

''' <summary>
''' Zasady zapisu dokumentu (GenerujDokumenty.Generuj_Dokumenty) przez Form1: braki i PW, bonus
''' jako usługa albo w ilości, brak usługi BONUS. Sprawdzane są tylko dokumenty zapisane w teście.
''' </summary>
Public Class Zasady_Generowania
    Private Const PW_Dla_Brakow As String = "Generuj automatycznie PW dla braków <Tak/Nie>"
    Private Const Bonus_W_Cenie As String = "TAK - Bonus liczony w cenie towaru / NIE - cena 0,01PLN"
    Private Const Bonus_Na_Stanie As String = "TAK - Bonus pomniejsza stan magazynowy / NIE - jest usługą"
    Private Const Usluga_Bonus As String = "Nazwa usługi BONUS"
    Private Const Przedrostek As String = "Przedrostek nazwy pozycji BONUS"

    <Fact> Public Sub Brak_towaru_z_PW_Tak_zapisuje_najpierw_PW_na_brakujaca_ilosc_potem_fakture()
        Try
            Ustaw(PW_Dla_Brakow, "Tak")
            ' CUKIER: dostępne 1, zamówione 3 -> PW na 2
            Assert.Equal({"303: CUKIER 'Cukier biały 1 kg' 2 x 4.10", "302: CUKIER 'Cukier biały 1 kg' 3 x 4.10"}, Zapisz_Fakture("CUKIER", 3, 0))
            ' PW i faktura w magazynie z ustawień (MAGAZYN, id 1)
            Dim Ostatni As Integer = Baza("max(TrN_TrNID) AS Ostatni", "CDN.TraNag", "").Rows(0)("Ostatni")
            Assert.Equal({1, 1}, Baza("TrN_MagZrdId", "CDN.TraNag", "TrN_TrNID >= " & Ostatni - 1).Rows.Cast(Of DataRow).Select(Function(R) CInt(R(0))))
        Finally
            Ustaw(PW_Dla_Brakow, Nothing)
            Zamknij_Status()
        End Try
    End Sub

    <Fact> Public Sub Brak_towaru_z_PW_Nie_nie_zapisuje_nic_i_pokazuje_komunikat()
        Try
            Ustaw(PW_Dla_Brakow, "Nie")
            Assert.Empty(Zapisz_Fakture("CUKIER", 3, 0))
            Assert.Contains("Występują braki towarowe i nie ustawiono automatycznego generowania PW! Przerywam zapis dokumentu!", Opisy())
        Finally
            Ustaw(PW_Dla_Brakow, Nothing)
            Zamknij_Status()
        End Try
    End Sub

    <Fact> Public Sub Bonus_jako_usluga_osobna_pozycja_BONUS_po_grosz_albo_w_cenie_towaru()
        Try
            Assert.Equal({"302: MLEKO 'Mleko 2% 1 l' 4 x 3.49; BONUS '[BONUS -MLEKO] Mleko 2% 1 l' 2 x 0.01"}, Zapisz_Fakture("MLEKO", 4, 2))
            Ustaw(Bonus_W_Cenie, "Tak")
            Assert.Equal({"302: MLEKO 'Mleko 2% 1 l' 4 x 3.49; BONUS '[BONUS -MLEKO] Mleko 2% 1 l' 2 x 3.49"}, Zapisz_Fakture("MLEKO", 4, 2))
            ' Nazwa pozycji BONUS dłuższa niż kolumna TrE_TwrNazwa: baza odrzuca dokument, okno statusu zostaje z błędem
            Ustaw(Przedrostek, New String("B"c, 250))
            Assert.Empty(Zapisz_Fakture("MLEKO", 4, 2))
            Assert.True(GenerujDokumenty.GenerujDokumenty_BLAD)
            Assert.Contains(Opisy(), Function(O) O.StartsWith("Błąd: "))
        Finally
            Ustaw(Bonus_W_Cenie, Nothing)
            Ustaw(Przedrostek, Nothing)
            Zamknij_Status()
        End Try
    End Sub

    <Fact> Public Sub Bonus_na_stanie_jedna_pozycja_z_iloscia_i_bonusem_a_brak_liczy_bonus()
        Try
            Ustaw(Bonus_Na_Stanie, "Tak")
            ' CUKIER: dostępne 1, ilość 1 + bonus 2 -> PW na 2, bez pozycji BONUS
            Assert.Equal({"303: CUKIER 'Cukier biały 1 kg' 2 x 4.10", "302: CUKIER 'Cukier biały 1 kg' 3 x 4.10"}, Zapisz_Fakture("CUKIER", 1, 2))
        Finally
            Ustaw(Bonus_Na_Stanie, Nothing)
            Zamknij_Status()
        End Try
    End Sub

    <Fact> Public Sub Brak_uslugi_BONUS_nie_zapisuje_nic_i_pokazuje_komunikat()
        Try
            Ustaw(Usluga_Bonus, "NIE_MA_TAKIEJ")
            Assert.Empty(Zapisz_Fakture("MLEKO", 4, 2))
            Assert.Contains("Nie odnalazłem usługi BONUS (NIE_MA_TAKIEJ)", Opisy())
        Finally
            Ustaw(Usluga_Bonus, Nothing)
            Zamknij_Status()
        End Try
    End Sub

    ' Faktura dla ABC z jedną pozycją dodaną przyciskiem Dodaj, zapisana przyciskiem Zapisz;
    ' zwraca nowe dokumenty jako "typ: kod 'nazwa' ilość x cena; …" w kolejności zapisu.
    Private Function Zapisz_Fakture(ByVal Kod As String, ByVal Ilosc As Decimal, ByVal Bonus As Decimal) As List(Of String)
        Dim F = Dokument("Faktura", "ABC")
        Dodaj_Pozycje(F, Kod, Ilosc, Bonus)
        Dim Przed As Integer = Baza("isnull(max(TrN_TrNID), 0) AS Ostatni", "CDN.TraNag", "").Rows(0)("Ostatni")
        Zamknij_Status()
        F.Button_DOK_Zapisz.PerformClick()

        Dim Wynik As New List(Of String)
        For Each N In Baza("TrN_TrNID, TrN_TypDokumentu", "CDN.TraNag", "TrN_TrNID > " & Przed).Rows.Cast(Of DataRow).OrderBy(Function(R) CInt(R("TrN_TrNID")))
            Dim Pozycje = Baza("TrE_Lp, TrE_TwrKod, TrE_TwrNazwa, TrE_Ilosc, TrE_CenaT", "CDN.TraElem", "TrE_TrNId = " & N("TrN_TrNID")).Rows.Cast(Of DataRow).
                OrderBy(Function(R) CInt(R("TrE_Lp"))).
                Select(Function(R) String.Format(CultureInfo.InvariantCulture, "{0} '{1}' {2:0.####} x {3:0.00}", R("TrE_TwrKod"), R("TrE_TwrNazwa"), R("TrE_Ilosc"), R("TrE_CenaT")))
            Wynik.Add(N("TrN_TypDokumentu") & ": " & String.Join("; ", Pozycje))
        Next
        Return Wynik
    End Function

    ' Linie okna statusu.
    Private Function Opisy() As List(Of String)
        Dim Lista = CType(Module_Form_Status.Form_Status_Formatka.Controls.Find("ListView_Opisy", True)(0), ListView)
        Return Lista.Items.Cast(Of ListViewItem).Select(Function(L) L.Text).ToList
    End Function

    ' Okno statusu zostaje otwarte po przerwanym zapisie; zamknięte zaczyna od pustej listy.
    Private Sub Zamknij_Status()
        Dim Okno = Module_Form_Status.Form_Status_Formatka
        If Okno IsNot Nothing AndAlso Not Okno.IsDisposed Then Okno.Close() : Okno.Dispose()
    End Sub
End Class
