Imports System.IO

''' <summary>
''' One test for each task the program does, through Form1's default instance as the program joins it.
''' </summary>
Public Class Zadania

    ''' <summary>
    ''' A wrong password leaves the login panel visible and puts an error in the status strip.
    ''' Typing the right password for the same operator then moves to the document choice screen,
    ''' and the status and title change to match.
    ''' </summary>
    <Fact> Public Sub Logowanie_dobrym_haslem_przechodzi_a_zlym_zostaje()
        Dim F = Formatka()
        ' The arrow button is checked only for opening the list. The list is closed again before
        ' the selection is set directly.
        F.Button_Logowanie_Operator_WDol.PerformClick()
        Assert.True(F.ComboBox_Logowanie_Operator.DroppedDown)
        F.ComboBox_Logowanie_Operator.DroppedDown = False
        F.ComboBox_Logowanie_Operator.SelectedIndex = F.ComboBox_Logowanie_Operator.FindStringExact("[MAG] Magazynier Jan")
        F.TextBox_Logowanie_haslo.Text = "zle"
        F.Button_Zaloguj.PerformClick()
        Assert.True(F.Panel_Logowanie.Visible)
        Assert.StartsWith("Błąd logowania do Optimy: ", Status(F))
        F.TextBox_Logowanie_haslo.Text = "mag"
        F.Button_Zaloguj.PerformClick()
        Assert.False(F.Panel_Logowanie.Visible)
        Assert.True(F.Panel_Ekran_WyborDokumentu.Visible)
        Assert.Equal("Operator: [MAG] Magazynier Jan", Status(F))
        Assert.Equal("Wybór dokumentu do wystawienia", Tytul(F))
    End Sub

    <Fact> Public Sub Zmiana_operatora_wraca_do_logowania()
        Dim F = Zalogowana()
        F.Button_Zmiana_Operatora.PerformClick()
        Assert.True(F.Panel_Logowanie.Visible)
        Assert.False(F.Panel_Ekran_WyborDokumentu.Visible)
        Assert.Equal("Logowanie do systemu", Tytul(F))
    End Sub

    ''' <summary>
    ''' Each ending runs in a child process under mono, because the program's End ends the whole
    ''' process and would take the test runner with it. This assembly's Koniec.Main is the entry
    ''' point, and the argument picks the screen.
    ''' </summary>
    <Fact> Public Sub Koniec_programu_konczy_proces_takze_bez_bazy()
        For Each Ekran In {"1", "0", "bez_bazy"}
            Dim P As New Process With {.StartInfo = New ProcessStartInfo("mono", """" & GetType(Zadania).Assembly.Location & """ " & Ekran) With {
                .UseShellExecute = False, .RedirectStandardOutput = True}}
            P.Start()
            ' The output is read to the end before WaitForExit, so a full pipe cannot stall the
            ' child.
            Dim Wyjscie = P.StandardOutput.ReadToEnd()
            Assert.True(P.WaitForExit(60000))
            ' Koniec.Main would exit with 3 after the click. An exit code of 0 and no "po
            ' kliknięciu" therefore show that End ended the process first.
            Assert.Equal(0, P.ExitCode)
            ' For "bez_bazy" the expected text comes from the ProcessExit handler, which prints
            ' the message Odpowiedz answered.
            Assert.Contains(If(Ekran = "bez_bazy", "Koniec: Brak połączenia z bazą danych", "Koniec" & Ekran), Wyjscie)
            Assert.DoesNotContain("po kliknięciu", Wyjscie)
        Next
    End Sub

    ''' <summary>
    ''' The new buffer number is one above the highest MAG3_TrnId, and isnull makes that 0 on an
    ''' empty table. With a highest value of 41, the new WZ gets 42.
    ''' </summary>
    <Fact> Public Sub Nowy_dokument_bierze_nastepny_numer_bufora()
        Dim F = Zalogowana()
        Dim Najwyzszy As Integer = Baza("isnull(max(MAG3_TrnId),0) as m", "JK_MAG3", "").Rows(0)(0)
        F.Button_Nowy_WZ.PerformClick()
        Assert.True(F.Panel_Wybor_Kontrahenta.Visible)
        Assert.Equal("Wybór kontrahenta do WZ", Tytul(F))
        Assert.Equal(Najwyzszy + 1, Numer_Bufora(F))
        Assert.True(F.Button_KNT_Wybierz.Enabled)
    End Sub

    ''' <summary>
    ''' Opened from the list button rather than for a document, so Wybierz stays disabled.
    ''' </summary>
    <Fact> Public Sub Lista_kontrahentow_filtruje_po_nip_i_nazwie()
        Dim F = Zalogowana()
        F.Button_Lista_KNT.PerformClick()
        Assert.Equal("Lista kontrahentów", Tytul(F))
        Assert.False(F.Button_KNT_Wybierz.Enabled)
        Dim Wszystkie = F.DGV_KNT.Rows.Count
        ' The NIP is typed with a space and dashes, yet Enter narrows the grid to the one
        ' contractor KOWALSKI and shows its payment form.
        F.TextBox_KNT_Filtr.Text = "777 123-45-60"
        Klawisz(F.TextBox_KNT_Filtr, Keys.Enter)
        Assert.Equal(1, F.DGV_KNT.Rows.Count)
        Assert.Equal("KOWALSKI", F.TextBox_KNT_KOD.Text)
        Assert.Equal("gotówka", F.ComboBox_KNT_FormaPlatnosci.Text)
        F.TextBox_KNT_Filtr.Text = "nowak"
        ' The filter button works like Enter, and a name fragment in lower case finds NOWAK.
        F.Button_KNT_Filtruj.PerformClick()
        Assert.Equal("NOWAK", F.TextBox_KNT_KOD.Text)
        Assert.Equal("Kiosk O'Neill", F.TextBox_KNT_Nazwa2.Text)
        Assert.Equal("karta", F.ComboBox_KNT_FormaPlatnosci.Text)
        Assert.Equal(7D, F.NumericUpDown_KNT_FormaPlatnosci.Value)
        ' Escape clears the filter text and brings back the full count taken before filtering.
        Klawisz(F.TextBox_KNT_Filtr, Keys.Escape)
        Assert.Equal("", F.TextBox_KNT_Filtr.Text)
        Assert.Equal(Wszystkie, F.DGV_KNT.Rows.Count)
    End Sub

    ''' <summary>
    ''' Cancel must leave nothing in CDN.Kontrahenci. Save must store the contractor, and the next
    ''' document must go to it.
    ''' </summary>
    <Fact> Public Sub Dodany_kontrahent_zostaje_i_dostaje_dokument_a_anulowany_nie()
        Dim F = Zalogowana()
        F.Button_Nowy_Faktura.PerformClick()
        F.Button_KNT_Dodaj.PerformClick()
        Assert.Equal("", F.TextBox_KNT_KOD.Text)
        Assert.False(F.TextBox_KNT_KOD.ReadOnly)
        Assert.False(F.Panel_Lista_Kontrahentow.Enabled)
        F.TextBox_KNT_KOD.Text = "PORZUCONY"
        ' Cancel ends the edit mode and re-enables the list, and no row with the typed code is
        ' written.
        F.Button_KNT_Anuluj.PerformClick()
        Assert.True(F.Panel_Lista_Kontrahentow.Enabled)
        Assert.Equal(0, Baza("*", "CDN.Kontrahenci", "Knt_Kod = 'PORZUCONY'").Rows.Count)

        ' The code is built from the time down to milliseconds, so repeated runs do not meet a
        ' contractor left by an earlier run.
        Dim Kod = "NOWY" & DateTime.Now.ToString("HHmmssfff")
        F.Button_KNT_Dodaj.PerformClick()
        F.TextBox_KNT_KOD.Text = Kod
        F.TextBox_KNT_Nazwa1.Text = "Nowa Firma"
        F.TextBox_KNT_NIP.Text = "123-456-32-18"
        F.TextBox_KNT_Adres5.Text = "Gdańsk"
        F.ComboBox_KNT_FormaPlatnosci.SelectedIndex = F.ComboBox_KNT_FormaPlatnosci.FindStringExact("przelew")
        F.NumericUpDown_KNT_FormaPlatnosci.Value = 21
        F.Button_KNT_Zapisz.PerformClick()
        ' The join with payment forms lets the stored form be checked by name. The stored NIP has
        ' its dashes removed: "123-456-32-18" becomes "1234563218".
        Dim K = Baza("Knt_KntId, Knt_NIP, Knt_Miasto, Knt_Termin, FPl_Nazwa", "CDN.Kontrahenci INNER JOIN CDN.FormyPlatnosci ON FPl_FPlId = Knt_FplID", "Knt_Kod = '" & Kod & "'").Rows(0)
        Assert.Equal("1234563218", K("Knt_NIP"))
        Assert.Equal("Gdańsk", K("Knt_Miasto"))
        Assert.Equal("przelew", K("FPl_Nazwa"))
        Assert.Equal(21, K("Knt_Termin"))
        ' After saving, the new contractor is the selected row, so Wybierz below opens the
        ' document for it.
        Assert.Equal(Kod, F.DGV_KNT.SelectedRows(0).Cells("DGV_KNT_KOD").Value)

        F.Button_KNT_Wybierz.PerformClick()
        Dodaj_Pozycje(F, "KAWA", 1, 0)
        ' The highest TrN_TrNID is taken before saving, so "TrN_TrNID > Ostatni" finds the
        ' document the save adds.
        Dim Ostatni As Integer = Baza("isnull(max(TrN_TrNID),0) as m", "CDN.TraNag", "").Rows(0)(0)
        F.Button_DOK_Zapisz.PerformClick()
        Assert.Equal(K("Knt_KntId"), Baza("TrN_PodmiotID", "CDN.TraNag", "TrN_TrNID > " & Ostatni).Rows(0)(0))
    End Sub

    <Fact> Public Sub Forma_i_termin_platnosci_trafiaja_na_dokument_a_blokada_je_wylacza()
        Dim F = Zalogowana()
        F.Button_Nowy_Faktura.PerformClick()
        Wybierz_Wiersz(F.DGV_KNT, "DGV_KNT_KOD", "ABC")
        Assert.Equal("przelew", F.ComboBox_KNT_FormaPlatnosci.Text)
        Assert.Equal(14D, F.NumericUpDown_KNT_FormaPlatnosci.Value)
        ' From ABC's 14 days, plus, plus and minus leave the term at 15. That is why the
        ' document's term is expected as Today.AddDays(15).
        F.Button_KNT_FormaPlatnosci_Plus.PerformClick()
        F.Button_KNT_FormaPlatnosci_Plus.PerformClick()
        F.Button_KNT_FormaPlatnosci_Minus.PerformClick()
        F.Button_KNT_FormaPlatnosci_WDol.PerformClick()
        Assert.True(F.ComboBox_KNT_FormaPlatnosci.DroppedDown)
        F.ComboBox_KNT_FormaPlatnosci.DroppedDown = False
        F.ComboBox_KNT_FormaPlatnosci.SelectedIndex = F.ComboBox_KNT_FormaPlatnosci.FindStringExact("karta")
        F.Button_KNT_Wybierz.PerformClick()
        Dodaj_Pozycje(F, "CHLEB", 1, 0)
        Dim Ostatni As Integer = Baza("isnull(max(TrN_TrNID),0) as m", "CDN.TraNag", "").Rows(0)(0)
        F.Button_DOK_Zapisz.PerformClick()
        Dim D = Baza("TrN_Termin, FPl_Nazwa", "CDN.TraNag INNER JOIN CDN.FormyPlatnosci ON FPl_FPlId = TrN_FPlId", "TrN_TrNID > " & Ostatni).Rows(0)
        Assert.Equal("karta", D("FPl_Nazwa"))
        Assert.Equal(Today.AddDays(15), D("TrN_Termin"))

        Try
            Ustaw("Blokada zmiany formy płatności (operator nie może zmienić formy płatności) <Tak/Nie>", "Tak")
            ' The lock is checked on a new instance made after the setting is stored, which then
            ' shows the checkbox ticked and the payment controls disabled.
            F = Formatka()
            Assert.True(F.CheckBox_KNT_BlokadaPlatnosci.Checked)
            Assert.False(F.ComboBox_KNT_FormaPlatnosci.Enabled)
            Assert.False(F.Button_KNT_FormaPlatnosci_Plus.Enabled)
        Finally
            ' The lock is removed even if an assertion fails, so other tests see editable payment
            ' forms.
            Ustaw("Blokada zmiany formy płatności (operator nie może zmienić formy płatności) <Tak/Nie>", Nothing)
        End Try
    End Sub

    <Fact> Public Sub Wybor_kontrahenta_enterem_pokazuje_dokument_z_pozycjami_bufora()
        Dim F = Zalogowana()
        F.Button_Nowy_Paragon.PerformClick()
        ' A line inserted straight into JK_MAG3 under the new buffer number stands for a line
        ' already in the buffer. By the assertion below, product 3 shows as the coffee.
        Module_JK_Tabele.Tabela_Insert("JK_MAG3", "MAG3_TrnId, MAG3_TwrId, MAG3_Ilosc, MAG3_Ilosc_Bonus", Numer_Bufora(F) & ", 3, 2, 0", "MAG3_ID", "MAG3_ID")
        F.TextBox_KNT_Filtr.Text = "ABC"
        ' The first Enter filters the list to ABC, and the second chooses it, as Wybierz would.
        Klawisz(F.TextBox_KNT_Filtr, Keys.Enter)
        Klawisz(F.TextBox_KNT_Filtr, Keys.Enter)
        Assert.True(F.Panel_Dokument.Visible)
        Assert.Equal("Wypełnianie dokumentu PA", Tytul(F))
        Assert.Equal("ABC", F.Label_DOK_kontrahent.Text)
        Assert.Equal(1, F.DGV_DOK_ELEM.Rows.Count)
        Assert.Equal("Kawa mielona 250 g", F.DGV_DOK_ELEM.Rows(0).Cells("DGV_DOK_ELEM_Nazwa").Value)
        Assert.True(F.Button_DOK_Zapisz.Enabled)
    End Sub

    <Fact> Public Sub Towary_tylko_aktywne_po_ean_kodzie_lub_nazwie()
        Dim F = Dokument("WZ", "ABC")
        ' An EAN prefix matches five products in the grid's order, and STARY is not among them.
        F.TextBox_DOK_Filtr.Text = "59000000000"
        F.Button_DOK_Filtruj.PerformClick()
        Dim Kody = F.DGV_Towary.Rows.Cast(Of DataGridViewRow).Select(Function(W) W.Cells("DGV_Towary_Towar").Value.ToString.Split("]"c)(0)).ToList
        Assert.Equal({"[MLEKO", "[CHLEB", "[KAWA", "[CUKIER", "[MASLO"}, Kody)
        F.TextBox_DOK_Filtr.Text = "mielona"
        Klawisz(F.TextBox_DOK_Filtr, Keys.Enter)
        Assert.Equal(1, F.DGV_Towary.Rows.Count)
        ' With one row left, a second Enter moves focus to the quantity field.
        Klawisz(F.TextBox_DOK_Filtr, Keys.Enter)
        Assert.Same(F.NumericUpDown_DOK_Ilosc, F.ActiveControl)
    End Sub

    <Fact> Public Sub Ilosc_i_bonus_procentowy_a_zly_procent_ostrzega()
        Dim F = Dokument("WZ", "ABC")
        Wybierz_Wiersz(F.DGV_Towary, "DGV_Towary_Towar", "[MLEKO]")
        ' Plus, plus, minus from the start give 1. With quantity 30, the 5% button sets the bonus
        ' to 1.5 and the 10% button replaces it with 3. Button_DOK_Plus2 then raises it to 4.
        F.Button_DOK_Plus.PerformClick()
        F.Button_DOK_Plus.PerformClick()
        F.Button_DOK_Minus.PerformClick()
        Assert.Equal(1D, F.NumericUpDown_DOK_Ilosc.Value)
        F.NumericUpDown_DOK_Ilosc.Value = 30
        F.Button_DOK_5.PerformClick()
        Assert.Equal(1.5D, F.NumericUpDown_DOK_Bonus.Value)
        F.Button_DOK_10.PerformClick()
        Assert.Equal(3D, F.NumericUpDown_DOK_Bonus.Value)
        F.Button_DOK_Plus2.PerformClick()
        Assert.Equal(4D, F.NumericUpDown_DOK_Bonus.Value)
        Try
            ' A percentage that is not a number brings up the warning, and the bonus stays at 4.
            Ustaw("Procent pierwszego bonusu", "pięć")
            Assert.Equal("Źle ustawiony parametr: Procent pierwszego bonusu !", Odpowiedz(1, Sub() F.Button_DOK_5.PerformClick()))
            Assert.Equal(4D, F.NumericUpDown_DOK_Bonus.Value)
        Finally
            Ustaw("Procent pierwszego bonusu", Nothing)
        End Try
    End Sub

    <Fact> Public Sub Dodana_pozycja_trafia_do_bufora_i_do_zaplaty()
        Dim F = Dokument("Faktura", "ABC")
        ' Each product as a user adds it: its code in the filter, Enter twice, quantity, bonus, Dodaj.
        Dim Dodaj = Sub(Towar As String, Ilosc As Decimal, Bonus As Decimal)
                        F.TextBox_DOK_Filtr.Text = Towar
                        Klawisz(F.TextBox_DOK_Filtr, Keys.Enter)
                        Klawisz(F.TextBox_DOK_Filtr, Keys.Enter)
                        F.NumericUpDown_DOK_Ilosc.Value = Ilosc
                        F.NumericUpDown_DOK_Bonus.Value = Bonus
                        F.Button_DOK_Dodaj.PerformClick()
                    End Sub
        Dodaj("CHLEB", 2, 1)
        Dim W = Baza("MAG3_TwrId, MAG3_Ilosc, MAG3_Ilosc_Bonus", "JK_MAG3", "MAG3_TrnId = " & Numer_Bufora(F)).Rows(0)
        Assert.Equal({2D, 2D, 1D}, {CDec(W(0)), W(1), W(2)})
        Assert.Equal(1, F.DGV_DOK_ELEM.Rows.Count)
        ' The expected total uses the pattern "### ##0.00", so the decimal separator follows the
        ' current culture.
        Assert.Equal("Do zapłaty: " & Format(10.41, "### ##0.00") & " brutto", F.Label_DOK_Wartosc.Text)
        Try
            ' With the bonus counted in the product price, MLEKO with a bonus adds one buffer line
            ' and no separate bonus line. The expected total becomes 15.6 + 6.98.
            Ustaw("TAK - Bonus liczony w cenie towaru / NIE - cena 0,01PLN", "Tak")
            Dodaj("MLEKO", 1, 1)
            ' Select("", "MAG3_ID") sorts the rows by id, so product ids compare in the order they
            ' were added: 2 for CHLEB, then 1 for MLEKO.
            Dim Linie = Baza("MAG3_ID, MAG3_TwrId", "JK_MAG3", "MAG3_TrnId = " & Numer_Bufora(F)).Select("", "MAG3_ID")
            Assert.Equal({2D, 1D}, Linie.Select(Function(L) CDec(L("MAG3_TwrId"))))
            Assert.Equal("Do zapłaty: " & Format(15.6 + 6.98, "### ##0.00") & " brutto", F.Label_DOK_Wartosc.Text)
        Finally
            Ustaw("TAK - Bonus liczony w cenie towaru / NIE - cena 0,01PLN", Nothing)
        End Try
    End Sub

    <Fact> Public Sub Kasowanie_pozycji_tylko_po_potwierdzeniu()
        Dim F = Dokument("RO", "NOWAK")
        Dodaj_Pozycje(F, "KAWA", 1, 0)
        F.DGV_DOK_ELEM.CurrentCell = F.DGV_DOK_ELEM.Rows(0).Cells("DGV_DOK_ELEM_Nazwa")
        ' Answering with button 2 keeps the line.
        Assert.Equal("Czy skasować podświetloną pozycję?", Odpowiedz(2, Sub() F.Button_DOK_KasujPozycje.PerformClick()))
        Assert.Equal(1, F.DGV_DOK_ELEM.Rows.Count)
        ' Button 1 deletes the line from both the grid and the buffer. With no lines left, saving
        ' is disabled.
        Odpowiedz(1, Sub() F.Button_DOK_KasujPozycje.PerformClick())
        Assert.Equal(0, F.DGV_DOK_ELEM.Rows.Count)
        Assert.Equal(0, Baza("*", "JK_MAG3", "MAG3_TrnId = " & Numer_Bufora(F)).Rows.Count)
        Assert.False(F.Button_DOK_Zapisz.Enabled)
    End Sub

    <Fact> Public Sub Zapis_dokumentu_tworzy_paragon_z_bonusem_i_log()
        Dim F = Dokument("Paragon", "KOWALSKI")
        Dodaj_Pozycje(F, "MLEKO", 2, 1)
        Dim Ostatni As Integer = Baza("isnull(max(TrN_TrNID),0) as m", "CDN.TraNag", "").Rows(0)(0)
        Dim Logi = Directory.GetFiles(Folder_Log).Length
        F.Button_DOK_Zapisz.PerformClick()
        Dim D = Baza("*", "CDN.TraNag", "TrN_TrNID > " & Ostatni)
        Assert.Equal(1, D.Rows.Count)
        ' The saved header is compared field by field with fixed values: document type, kind,
        ' buffer flag and source store.
        Assert.Equal({305, 305000, 0, 1}, {D.Rows(0)("TrN_TypDokumentu"), D.Rows(0)("TrN_Rodzaj"), D.Rows(0)("TrN_Bufor"), D.Rows(0)("TrN_MagZrdId")})
        Assert.Equal(Baza("Knt_KntId", "CDN.Kontrahenci", "Knt_Kod = 'KOWALSKI'").Rows(0)(0), D.Rows(0)("TrN_PodmiotID"))
        Dim E = Baza("TrE_TwrKod, TrE_TwrNazwa, TrE_Ilosc, TrE_CenaT, TrE_Lp", "CDN.TraElem", "TrE_TrNId = " & D.Rows(0)("TrN_TrNID")).Select("", "TrE_Lp")
        Assert.Equal({"MLEKO", "Mleko 2% 1 l"}, {E(0)(0), E(0)(1)})
        Assert.Equal({2D, 3.49D}, {E(0)(2), E(0)(3)})
        ' The bonus is saved as a separate BONUS line priced at 0.01, named after the product in
        ' brackets, and placed after the main line by TrE_Lp.
        Assert.Equal({"BONUS", "[BONUS -MLEKO] Mleko 2% 1 l"}, {E(1)(0), E(1)(1)})
        Assert.Equal({1D, 0.01D}, {E(1)(2), E(1)(3)})
        Assert.True(F.Panel_Ekran_WyborDokumentu.Visible)
        ' Each save adds one log file, and the last file by name is read as the new log.
        Assert.Equal(Logi + 1, Directory.GetFiles(Folder_Log).Length)
        Dim Log = File.ReadAllText(Directory.GetFiles(Folder_Log).OrderBy(Function(P) P).Last)
        Assert.Contains("Logowanie do Opt!my poprawne.", Log)
        Assert.Contains("Dodano pozycje BONUS - [BONUS -MLEKO] Mleko 2% 1 l", Log)
        Assert.Contains("Zapisano do bazy.", Log)
    End Sub

    <Fact> Public Sub Powroty_wracaja_na_ekrany_z_tytulami()
        Dim F = Dokument("RO", "ABC")
        ' Going back from the document returns to contractor choice titled for RO. Going back
        ' again returns to document choice.
        F.Button_DOK_Cofnij_do_Kontrahent.PerformClick()
        Assert.True(F.Panel_Wybor_Kontrahenta.Visible)
        Assert.Equal("Wybór kontrahenta do RO", Tytul(F))
        F.Button_KNT_Cofnij.PerformClick()
        Assert.True(F.Panel_Ekran_WyborDokumentu.Visible)
        Assert.Equal("Wybór dokumentu do wystawienia", Tytul(F))
        F.Button_Nowy_RO.PerformClick()
        F.Button_KNT_Wybierz.PerformClick()
        ' A new RO is opened again, this time so that going back from the document returns
        ' straight to document choice.
        F.Button_DOK_Cofnij_do_Dokumentu.PerformClick()
        Assert.True(F.Panel_Ekran_WyborDokumentu.Visible)
        Assert.False(F.Panel_Dokument.Visible)
        F.Button_Lista_Towarow.PerformClick()
        F.Button_Cennik_WyborDokumentu.PerformClick()
        Assert.False(F.Panel_Cennik.Visible)
        Assert.Equal("Wybór dokumentu do wystawienia", Tytul(F))
    End Sub

    <Fact> Public Sub Cennik_pokazuje_cene_stan_i_dostepne_z_magazynu()
        Dim F = Zalogowana()
        F.Button_Lista_Towarow.PerformClick()
        Assert.True(F.Panel_Cennik.Visible)
        Assert.Equal("Lista towarów", Tytul(F))
        Assert.Equal("Cena detaliczna", F.DGV_Cennik_Cena.HeaderText)
        ' The price list shows five rows. MLEKO's price, stock and available quantity are 3.49, 50
        ' and 45.
        Assert.Equal(5, F.DGV_Cennik.Rows.Count)
        Wybierz_Wiersz(F.DGV_Cennik, "DGV_Cennik_Kod", "MLEKO")
        Dim W = F.DGV_Cennik.CurrentRow
        Assert.Equal({3.49D, 50D, 45D}, {W.Cells("DGV_Cennik_Cena").Value, W.Cells("DGV_Cennik_Stan").Value, W.Cells("DGV_Cennik_Dostepne").Value})
        F.TextBox_Cennik_Filtruj.Text = "5900000000042"
        ' A full EAN leaves only CUKIER, and Escape restores all five rows.
        Klawisz(F.TextBox_Cennik_Filtruj, Keys.Enter)
        Assert.Equal("CUKIER", F.DGV_Cennik.Rows(0).Cells("DGV_Cennik_Kod").Value)
        Assert.Equal(1, F.DGV_Cennik.Rows.Count)
        Klawisz(F.TextBox_Cennik_Filtruj, Keys.Escape)
        Assert.Equal(5, F.DGV_Cennik.Rows.Count)
        Try
            ' The wholesale price is shown on a new instance made after the setting is stored: the
            ' header changes and MLEKO reads 2.99.
            Ustaw("Cena wyświetlana na liście towarów", "hurtowa")
            F = Formatka()
            Assert.Equal("Cena hurtowa", F.DGV_Cennik_Cena.HeaderText)
            Wybierz_Wiersz(F.DGV_Cennik, "DGV_Cennik_Kod", "MLEKO")
            Assert.Equal(2.99D, F.DGV_Cennik.CurrentRow.Cells("DGV_Cennik_Cena").Value)
        Finally
            Ustaw("Cena wyświetlana na liście towarów", Nothing)
        End Try
    End Sub
End Class
