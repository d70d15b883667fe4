' Sets up the inline SQL Server functions that report stock as of a date, and drives the screens
' of the form: login, choice of document kind, contractor list and the goods list of a document.
' The screens are panels that the handlers show and hide in turn: login, then document choice,
' then contractor choice, then the document. The contractor screen has a browse mode and an add
' mode, and the shared `_Nowy_Kontrahent` flag tells them apart. While that flag is set, any edit
' to a contractor field enables saving. Saving runs a parameterized INSERT, reloads the list and
' selects the new row. The payment-form controls are locked or unlocked from a registry setting
' each time the screen returns to browse mode.
Imports System.Console
Imports System.Data.SqlClient
Imports JK_Bibliotekax_4.JK_Funkcje
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Module_JK_Tabele


Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    Sub Funkcje_SQL()
        Dim SQL As String = ""
        Dim pom As DataTable

        ' An empty result means no function by this name exists yet. Only then is the CREATE text
        ' built and sent.
        pom = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Dostepne_MAG]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", False, 0)
        If pom.Rows.Count = 0 Then
            SQL = "CREATE FUNCTION [dbo].[JK_Dostepne_MAG](@Data varchar(50), @MAG_ID int) " & vbNewLine
            SQL = SQL & "RETURNS TABLE" & vbNewLine
            SQL = SQL & "AS" & vbNewLine
            SQL = SQL & "Return" & vbNewLine
            SQL = SQL & "(" & vbNewLine
            SQL = SQL & "SELECT  CDN.Towary.Twr_TwrId as Twr_TwrId, Magazyny.Mag_MagId as Mag_MagId, CDN.Towary.Twr_Kod as Twr_Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje AS TwI_Dostepne, CDN.TwrIlosci.TwI_Ilosc as TwI_Ilosc, CDN.TwrIlosci.TwI_Braki as TwI_Braki, CDN.TwrIlosci.TwI_Rezerwacje as TwI_Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as TwI_Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol" & vbNewLine
            ' CONVERT style 102 reads @Data as yyyy.mm.dd. A caller passing another text layout
            ' gets a conversion error or a different date.
            SQL = SQL & "FROM         CDN.TwrIlosci INNER JOIN (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102)) GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId" & vbNewLine
            ' Keeps only one warehouse. Every item that has a stock row there on or before the
            ' date is returned.
            SQL = SQL & "WHERE Mag_MagId=@MAG_ID" & vbNewLine
            SQL = SQL & ")" & vbNewLine
            ' CREATE FUNCTION must be the only statement in its batch, so each function is sent as
            ' a separate command.
            Tabela_WykonajPolecenie(SQL, False, 0)
        End If

        pom = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Dostepne_MAG_TWR]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", False, 0)
        If pom.Rows.Count = 0 Then
            SQL = "CREATE FUNCTION [dbo].[JK_Dostepne_MAG_TWR](@Data varchar(50), @MAG_ID int, @Twr_ID int) " & vbNewLine
            SQL = SQL & "RETURNS TABLE" & vbNewLine
            SQL = SQL & "AS" & vbNewLine
            SQL = SQL & "Return" & vbNewLine
            SQL = SQL & "(" & vbNewLine
            SQL = SQL & "SELECT  CDN.Towary.Twr_TwrId as Twr_TwrId, Magazyny.Mag_MagId as Mag_MagId, CDN.Towary.Twr_Kod as Twr_Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje AS TwI_Dostepne, CDN.TwrIlosci.TwI_Ilosc as TwI_Ilosc, CDN.TwrIlosci.TwI_Braki as TwI_Braki, CDN.TwrIlosci.TwI_Rezerwacje as TwI_Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as TwI_Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol" & vbNewLine
            SQL = SQL & "FROM         CDN.TwrIlosci INNER JOIN (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102)) GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId" & vbNewLine
            ' Narrows the same query to one item in one warehouse. The result is at most the stock
            ' row or rows for that pair at their latest date.
            SQL = SQL & "WHERE TwI_TwrId=@Twr_ID and Mag_MagId=@MAG_ID" & vbNewLine
            SQL = SQL & ")" & vbNewLine
            Tabela_WykonajPolecenie(SQL, False, 0)
        End If

        pom = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Dostepne_TWR]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", False, 0)
        If pom.Rows.Count = 0 Then
            SQL = "CREATE FUNCTION [dbo].[JK_Dostepne_TWR](@Data varchar(50), @Twr_ID int) " & vbNewLine
            SQL = SQL & "RETURNS TABLE " & vbNewLine
            SQL = SQL & "AS" & vbNewLine
            SQL = SQL & "RETURN " & vbNewLine
            SQL = SQL & "(" & vbNewLine
            SQL = SQL & "SELECT  CDN.Towary.Twr_TwrId as Twr_TwrId, Magazyny.Mag_MagId as Mag_MagId, CDN.Towary.Twr_Kod as Twr_Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje AS TwI_Dostepne, CDN.TwrIlosci.TwI_Ilosc as TwI_Ilosc, CDN.TwrIlosci.TwI_Braki as TwI_Braki, CDN.TwrIlosci.TwI_Rezerwacje as TwI_Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as TwI_Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol" & vbNewLine
            SQL = SQL & "FROM         CDN.TwrIlosci INNER JOIN (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102)) GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId" & vbNewLine
            ' One item across all warehouses: one latest-dated row for each warehouse that holds
            ' it.
            SQL = SQL & "WHERE TwI_TwrId=@Twr_ID" & vbNewLine
            SQL = SQL & ")" & vbNewLine
            Tabela_WykonajPolecenie(SQL, False, 0)
        End If

        pom = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Dostepne_not_MAG]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", False, 0)
        If pom.Rows.Count = 0 Then
            SQL = "CREATE FUNCTION [dbo].[JK_Dostepne_not_MAG](@Data varchar(50), @MAG_ID int) " & vbNewLine
            SQL = SQL & "RETURNS TABLE " & vbNewLine
            SQL = SQL & "AS" & vbNewLine
            SQL = SQL & "RETURN " & vbNewLine
            SQL = SQL & "(" & vbNewLine
            SQL = SQL & "SELECT  CDN.Towary.Twr_TwrId as Twr_TwrId, Magazyny.Mag_MagId as Mag_MagId, CDN.Towary.Twr_Kod as Twr_Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje AS TwI_Dostepne, CDN.TwrIlosci.TwI_Ilosc as TwI_Ilosc, CDN.TwrIlosci.TwI_Braki as TwI_Braki, CDN.TwrIlosci.TwI_Rezerwacje as TwI_Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as TwI_Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol" & vbNewLine
            SQL = SQL & "FROM         CDN.TwrIlosci INNER JOIN (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102)) GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId" & vbNewLine
            ' The reverse of JK_Dostepne_MAG: every item in every warehouse except @MAG_ID. This
            ' lets the stock held elsewhere be compared with the current warehouse.
            SQL = SQL & "WHERE Mag_MagId<>@MAG_ID" & vbNewLine
            SQL = SQL & ")" & vbNewLine
            Tabela_WykonajPolecenie(SQL, False, 0)
        End If

        pom = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Dostepne_not_MAG_TWR]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", False, 0)
        If pom.Rows.Count = 0 Then
            SQL = "CREATE FUNCTION [dbo].[JK_Dostepne_not_MAG_TWR](@Data varchar(50), @MAG_ID int, @TWR_ID int) " & vbNewLine
            SQL = SQL & "RETURNS TABLE " & vbNewLine
            SQL = SQL & "AS" & vbNewLine
            SQL = SQL & "RETURN " & vbNewLine
            SQL = SQL & "(" & vbNewLine
            SQL = SQL & "SELECT  CDN.Towary.Twr_TwrId as Twr_TwrId, Magazyny.Mag_MagId as Mag_MagId, CDN.Towary.Twr_Kod as Twr_Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje AS TwI_Dostepne, CDN.TwrIlosci.TwI_Ilosc as TwI_Ilosc, CDN.TwrIlosci.TwI_Braki as TwI_Braki, CDN.TwrIlosci.TwI_Rezerwacje as TwI_Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as TwI_Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol" & vbNewLine
            ' Here the item filter sits inside the subquery, not in the outer WHERE. Because the
            ' outer join matches on IDTOWARU, only rows of @TWR_ID come through, just as with an
            ' outer filter.
            SQL = SQL & "FROM         CDN.TwrIlosci INNER JOIN (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102) and TwrIlosci_1.TwI_TwrId=@TWR_ID) GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId" & vbNewLine
            SQL = SQL & "WHERE Mag_MagId<>@MAG_ID" & vbNewLine
            SQL = SQL & ")" & vbNewLine
            Tabela_WykonajPolecenie(SQL, False, 0)
        End If


    End Sub


    ''' <summary>
    ''' End stops the whole application at once rather than closing only this form.
    ''' </summary>
    Private Sub Button_Koniec1_Click(sender As System.Object, e As System.EventArgs) Handles Button_Koniec1.Click
        End
    End Sub

    Private Sub Button_Zaloguj_Click(sender As System.Object, e As System.EventArgs) Handles Button_Zaloguj.Click

        ' The panels change only when the password check passes. On failure the login panel stays
        ' as it is.
        If Sprawdzenie_Hasla() = True Then

            Panel_Logowanie.Visible = False
            Ustaw_Tytul_Formatki("Wybór dokumentu do wystawienia")

            Panel_Ekran_WyborDokumentu.Visible = True
            ' The status strip keeps the operator name until the next successful login.
            TSL_Status.Text = "Operator: " & ComboBox_Logowanie_Operator.Text
        End If

    End Sub

    Private Sub Button_Nowy_Paragon_Click(sender As System.Object, e As System.EventArgs) Handles Button_Nowy_Paragon.Click
        ' Each of the four document buttons passes only a two-letter kind code to the shared
        ' Button_Nowy.
        Button_Nowy("PA")
    End Sub

    Private Sub Button_Nowy_Faktura_Click(sender As System.Object, e As System.EventArgs) Handles Button_Nowy_Faktura.Click
        Button_Nowy("FA")
    End Sub

    Private Sub Button_Nowy_WZ_Click(sender As System.Object, e As System.EventArgs) Handles Button_Nowy_WZ.Click
        Button_Nowy("WZ")
    End Sub

    Private Sub Button_Nowy_RO_Click(sender As System.Object, e As System.EventArgs) Handles Button_Nowy_RO.Click
        Button_Nowy("RO")
    End Sub

    Private Sub Button_Zmiana_Operatora_Click(sender As System.Object, e As System.EventArgs) Handles Button_Zmiana_Operatora.Click

        ' Returns to the login panel. The status text is not reset here, so it still shows the
        ' previous operator until someone logs in.
        Panel_Ekran_WyborDokumentu.Visible = False
        Ustaw_Tytul_Formatki("Logowanie do systemu")
        Panel_Logowanie.Visible = True

    End Sub


    Private Sub Button_Koniec0_Click(sender As System.Object, e As System.EventArgs) Handles Button_Koniec0.Click
        End
    End Sub

#Region "Ekran Klienci"

    Private Sub TextBox_KNT_Filtr_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_KNT_Filtr.KeyDown
        ' With several rows, Enter re-runs the filter. With exactly one row, Enter picks that
        ' contractor and moves focus to the goods filter. With no rows it only reselects the text.
        ' PerformClick raises Click only on an enabled button. So when the filter is blank, its
        ' buttons are disabled and Enter with several rows does nothing.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If DGV_KNT.Rows.Count > 1 Then
                Button_KNT_Filtruj.PerformClick()
            ElseIf DGV_KNT.Rows.Count = 1 Then
                Button_KNT_Wybierz.PerformClick()
                TextBox_DOK_Filtr.Focus()
            End If
            TextBox_KNT_Filtr.SelectAll()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape clears the filter only when the box holds text. A blank filter leaves the
            ' clear button disabled, so PerformClick has no effect.
            Button_KNT_Filtruj_Kasuj.PerformClick()
        End If
    End Sub


    Private Sub TextBox_KNT_Filtr_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_Filtr.TextChanged
        ' Text made only of spaces counts as empty, so the filter buttons stay disabled for it.
        If TextBox_KNT_Filtr.Text.Trim <> "" Then
            Button_KNT_Filtruj.Enabled = True
            Button_KNT_Filtruj_Kasuj.Enabled = True
        Else
            Button_KNT_Filtruj.Enabled = False
            Button_KNT_Filtruj_Kasuj.Enabled = False
        End If
    End Sub

    Private Sub Button_KNT_Filtruj_Click(sender As System.Object, e As System.EventArgs) Handles Button_KNT_Filtruj.Click
        Wczytaj_Kontrahentow()
    End Sub

    Private Sub Button_KNT_Filtruj_Kasuj_Click(sender As System.Object, e As System.EventArgs) Handles Button_KNT_Filtruj_Kasuj.Click
        ' Setting the text to empty fires TextChanged, which disables both filter buttons before
        ' the full list is read.
        TextBox_KNT_Filtr.Text = ""
        Wczytaj_Kontrahentow()
    End Sub

    ''' <summary>
    ''' Moves from the contractor screen to the document screen. The code currently in
    ''' TextBox_KNT_KOD becomes the document's contractor, and the document is marked as new before
    ''' its elements are loaded.
    ''' </summary>
    Private Sub Button_KNT_Wybierz_Click(sender As System.Object, e As System.EventArgs) Handles Button_KNT_Wybierz.Click

        Panel_Wybor_Kontrahenta.Visible = False
        Ustaw_Tytul_Formatki("Wypełnianie dokumentu " & _rodzaj_dokumentu)

        Label_DOK_kontrahent.Text = TextBox_KNT_KOD.Text
        Panel_Dokument.Visible = True
        _czy_nowy_dokument = True
        Wczytaj_Elementy()


    End Sub

    Private Sub Button_KNT_Cofnij_Click(sender As System.Object, e As System.EventArgs) Handles Button_KNT_Cofnij.Click

        ' An enabled cancel button means an add is in progress, so it is cancelled before leaving
        ' the screen.
        If Button_KNT_Anuluj.Enabled = True Then
            Button_KNT_Anuluj.PerformClick()
        End If

        Panel_Wybor_Kontrahenta.Visible = False
        Ustaw_Tytul_Formatki("Wybór dokumentu do wystawienia")
        Panel_Ekran_WyborDokumentu.Visible = True


        CheckBox_KNT_BlokadaPlatnosci.Visible = True
        ' The registry text is compared in upper case, so "Tak" and "TAK" both lock. Any other
        ' value, including an empty one, unlocks the payment form, the payment term and their
        ' buttons.
        If Rejestr_Odczytaj("Blokada zmiany formy płatności (operator nie może zmienić formy płatności) <Tak/Nie>", False).ToString.ToUpper = "TAK" Then
            CheckBox_KNT_BlokadaPlatnosci.Checked = True
            ComboBox_KNT_FormaPlatnosci.Enabled = False
            NumericUpDown_KNT_FormaPlatnosci.Enabled = False
            Button_KNT_FormaPlatnosci_WDol.Enabled = False
            Button_KNT_FormaPlatnosci_Plus.Enabled = False
            Button_KNT_FormaPlatnosci_Minus.Enabled = False
        Else
            CheckBox_KNT_BlokadaPlatnosci.Checked = False
            ComboBox_KNT_FormaPlatnosci.Enabled = True
            NumericUpDown_KNT_FormaPlatnosci.Enabled = True
            Button_KNT_FormaPlatnosci_WDol.Enabled = True
            Button_KNT_FormaPlatnosci_Plus.Enabled = True
            Button_KNT_FormaPlatnosci_Minus.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Works only in add mode; it is reached through the save button, which is enabled only while
    ''' adding.
    ''' </summary>
    Private Sub Button_KNT_Zapisz_Click(sender As System.Object, e As System.EventArgs) Handles Button_KNT_Zapisz.Click
        ' The new contractor is stored in cdn.Kontrahenci, so that a document can be made for it.
        Using Polaczenie As New SqlConnection(Polaczenie_SQL), Polecenie As New SqlCommand("INSERT INTO CDN.Kontrahenci (Knt_Kod, Knt_Nazwa1, Knt_Nazwa2, Knt_Nazwa3, Knt_NIP, Knt_NipE, Knt_Ulica, Knt_NrDomu, Knt_NrLokalu, Knt_KodPocztowy, Knt_Miasto, Knt_FplID, Knt_Termin) " &
                                                                                          "VALUES (@Kod, @Nazwa1, @Nazwa2, @Nazwa3, @NIP, @NipE, @Ulica, @NrDomu, @NrLokalu, @KodPocztowy, @Miasto, isnull((SELECT max(FPl_FPlId) FROM CDN.FormyPlatnosci WHERE FPl_Nazwa = @Forma), 0), @Termin)", Polaczenie)
            Polecenie.Parameters.AddWithValue("@Kod", TextBox_KNT_KOD.Text.Trim)
            Polecenie.Parameters.AddWithValue("@Nazwa1", TextBox_KNT_Nazwa1.Text.Trim)
            Polecenie.Parameters.AddWithValue("@Nazwa2", TextBox_KNT_Nazwa2.Text.Trim)
            Polecenie.Parameters.AddWithValue("@Nazwa3", TextBox_KNT_Nazwa3.Text.Trim)
            ' The NIP is stored twice: Knt_NIP with dashes and spaces removed, and Knt_NipE as
            ' typed but trimmed. For example, "123-456-78-90" gives "1234567890" and
            ' "123-456-78-90".
            Polecenie.Parameters.AddWithValue("@NIP", TextBox_KNT_NIP.Text.Replace("-", "").Replace(" ", ""))
            Polecenie.Parameters.AddWithValue("@NipE", TextBox_KNT_NIP.Text.Trim)
            Polecenie.Parameters.AddWithValue("@Ulica", TextBox_KNT_Adres1.Text.Trim)
            Polecenie.Parameters.AddWithValue("@NrDomu", TextBox_KNT_Adres2.Text.Trim)
            Polecenie.Parameters.AddWithValue("@NrLokalu", TextBox_KNT_Adres3.Text.Trim)
            Polecenie.Parameters.AddWithValue("@KodPocztowy", TextBox_KNT_Adres4.Text.Trim)
            Polecenie.Parameters.AddWithValue("@Miasto", TextBox_KNT_Adres5.Text.Trim)
            ' The SQL looks up the payment form by exact name and takes the highest id on a tie.
            ' When no name matches, Knt_FplID is set to 0.
            Polecenie.Parameters.AddWithValue("@Forma", ComboBox_KNT_FormaPlatnosci.Text)
            Polecenie.Parameters.AddWithValue("@Termin", CInt(NumericUpDown_KNT_FormaPlatnosci.Value))
            Polaczenie.Open()
            ' If the insert throws, nothing below the Using block runs. The form then stays in add
            ' mode with its fields still editable.
            Polecenie.ExecuteNonQuery()
        End Using
        ' Returns the detail fields to read-only browse mode now that the row exists.
        TextBox_KNT_KOD.ReadOnly = True
        TextBox_KNT_Nazwa1.ReadOnly = True
        TextBox_KNT_Nazwa2.ReadOnly = True
        TextBox_KNT_Nazwa3.ReadOnly = True
        RadioButton_KNT_Firma.Enabled = False
        RadioButton_KNT_Osoba.Enabled = False
        TextBox_KNT_NIP.ReadOnly = True
        TextBox_KNT_Adres1.ReadOnly = True
        TextBox_KNT_Adres2.ReadOnly = True
        TextBox_KNT_Adres3.ReadOnly = True
        TextBox_KNT_Adres4.ReadOnly = True
        TextBox_KNT_Adres5.ReadOnly = True

        ' Clearing the flag before the reload matters. Filling the fields from the selected row
        ' fires TextChanged, and with the flag set that would enable saving again.
        _Nowy_Kontrahent = False

        Panel_Lista_Kontrahentow.Enabled = True
        DGV_KNT.ForeColor = Color.Black
        Button_KNT_Wybierz.Enabled = True

        ' Applies the same registry lock as the back button, since the add mode had unlocked these
        ' controls unconditionally.
        CheckBox_KNT_BlokadaPlatnosci.Visible = True
        If Rejestr_Odczytaj("Blokada zmiany formy płatności (operator nie może zmienić formy płatności) <Tak/Nie>", False).ToString.ToUpper = "TAK" Then
            CheckBox_KNT_BlokadaPlatnosci.Checked = True
            ComboBox_KNT_FormaPlatnosci.Enabled = False
            NumericUpDown_KNT_FormaPlatnosci.Enabled = False
            Button_KNT_FormaPlatnosci_WDol.Enabled = False
            Button_KNT_FormaPlatnosci_Plus.Enabled = False
            Button_KNT_FormaPlatnosci_Minus.Enabled = False
        Else
            CheckBox_KNT_BlokadaPlatnosci.Checked = False
            ComboBox_KNT_FormaPlatnosci.Enabled = True
            NumericUpDown_KNT_FormaPlatnosci.Enabled = True
            Button_KNT_FormaPlatnosci_WDol.Enabled = True
            Button_KNT_FormaPlatnosci_Plus.Enabled = True
            Button_KNT_FormaPlatnosci_Minus.Enabled = True
        End If


        Button_KNT_Zapisz.Enabled = False
        Button_KNT_Dodaj.Enabled = True
        Button_KNT_Anuluj.Enabled = False

        ' The list is read again with the new contractor selected.
        Dim _Kod As String = TextBox_KNT_KOD.Text.Trim
        ' The filter is cleared first so that the new contractor is sure to be in the reloaded
        ' list.
        TextBox_KNT_Filtr.Text = ""
        Wczytaj_Kontrahentow()
        For Each Wiersz As DataGridViewRow In DGV_KNT.Rows
            ' Selects the row whose trimmed code equals the saved code. If several rows match, the
            ' last one wins. If none matches, the current cell is left as the reload set it.
            If Wiersz.Cells("DGV_KNT_KOD").Value.ToString.Trim = _Kod Then DGV_KNT.CurrentCell = Wiersz.Cells("DGV_KNT_KOD")
        Next
    End Sub

    ''' <summary>
    ''' Enters add mode. The payment controls are enabled whatever the registry lock says, and the
    ''' list is greyed and disabled so that no other contractor can be picked meanwhile.
    ''' </summary>
    Private Sub Button_KNT_Dodaj_Click(sender As System.Object, e As System.EventArgs) Handles Button_KNT_Dodaj.Click

        CheckBox_KNT_BlokadaPlatnosci.Visible = False

        ComboBox_KNT_FormaPlatnosci.Enabled = True
        NumericUpDown_KNT_FormaPlatnosci.Enabled = True
        Button_KNT_FormaPlatnosci_WDol.Enabled = True
        Button_KNT_FormaPlatnosci_Plus.Enabled = True
        Button_KNT_FormaPlatnosci_Minus.Enabled = True

        Button_KNT_Dodaj.Enabled = False
        Button_KNT_Anuluj.Enabled = True

        Panel_Lista_Kontrahentow.Enabled = False
        DGV_KNT.ForeColor = Color.Gray
        DGV_KNT.ClearSelection()
        Button_KNT_Wybierz.Enabled = False

        TextBox_KNT_KOD.ReadOnly = False
        TextBox_KNT_Nazwa1.ReadOnly = False
        TextBox_KNT_Nazwa2.ReadOnly = False
        TextBox_KNT_Nazwa3.ReadOnly = False

        RadioButton_KNT_Firma.Enabled = True
        RadioButton_KNT_Osoba.Enabled = True
        TextBox_KNT_NIP.ReadOnly = False
        TextBox_KNT_Adres1.ReadOnly = False
        TextBox_KNT_Adres2.ReadOnly = False
        TextBox_KNT_Adres3.ReadOnly = False
        TextBox_KNT_Adres4.ReadOnly = False
        TextBox_KNT_Adres5.ReadOnly = False


        ' Clearing the fields fires their change handlers. The flag is still False at this point,
        ' so the save button stays disabled until the user types.
        TextBox_KNT_KOD.Text = ""
        TextBox_KNT_Nazwa1.Text = ""
        TextBox_KNT_Nazwa2.Text = ""
        TextBox_KNT_Nazwa3.Text = ""
        RadioButton_KNT_Firma.Checked = True
        RadioButton_KNT_Osoba.Checked = False
        TextBox_KNT_NIP.Text = ""
        TextBox_KNT_Adres1.Text = ""
        TextBox_KNT_Adres2.Text = ""
        TextBox_KNT_Adres3.Text = ""
        TextBox_KNT_Adres4.Text = ""
        TextBox_KNT_Adres5.Text = ""

        ' Presets the second payment form in the list. The combo must hold at least two items, or
        ' this assignment throws.
        ComboBox_KNT_FormaPlatnosci.SelectedIndex = 1
        NumericUpDown_KNT_FormaPlatnosci.Value = 0
        TextBox_KNT_KOD.Focus()

        ' Set last on purpose, so that none of the resets above counted as a user edit.
        _Nowy_Kontrahent = True
    End Sub

    ''' <summary>
    ''' This and the handlers below do the same job for every contractor field. An edit enables
    ''' saving only in add mode, and saving is disabled again after the insert.
    ''' </summary>
    Private Sub TextBox_KNT_KOD_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_KOD.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub TextBox_KNT_Nazwa1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_Nazwa1.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub TextBox_KNT_Nazwa2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_Nazwa2.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub TextBox_KNT_Nazwa3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_Nazwa3.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub RadioButton_KNT_Firma_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_KNT_Firma.CheckedChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub RadioButton_KNT_Osoba_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton_KNT_Osoba.CheckedChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub TextBox_KNT_NIP_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_NIP.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub TextBox_KNT_Adres1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_Adres1.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub TextBox_KNT_Adres2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_Adres2.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub TextBox_KNT_Adres3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_Adres3.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub TextBox_KNT_Adres4_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_Adres4.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    Private Sub TextBox_KNT_Adres5_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox_KNT_Adres5.TextChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Picking a payment form counts as an edit too, but only after the flag is set. The preset
    ''' made by the add button does not enable saving.
    ''' </summary>
    Private Sub ComboBox_KNT_FormaPlatnosci_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_KNT_FormaPlatnosci.SelectedIndexChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If

    End Sub

    Private Sub NumericUpDown_KNT_FormaPlatnosci_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown_KNT_FormaPlatnosci.ValueChanged
        If _Nowy_Kontrahent = True Then
            Button_KNT_Zapisz.Enabled = True
        End If

    End Sub
#End Region

#Region "Ekran Dokument"

    Private Sub Button_DOK_Filtruj_Click(sender As System.Object, e As System.EventArgs) Handles Button_DOK_Filtruj.Click
        Wczytaj_Towary()
    End Sub

    Private Sub DGV_Towary_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DGV_Towary.RowPrePaint
        ' Only even row indexes pass, because integer and real division agree only then. For row
        ' 4, 4\2 = 2 equals 4/2 = 2.0; for row 3, 1 differs from 1.5. The first, third, fifth rows
        ' and so on are shaded.
        If e.RowIndex \ 2 = e.RowIndex / 2 Then
            For Each komorka As DataGridViewCell In DGV_Towary.Rows(e.RowIndex).Cells
                komorka.Style.BackColor = Color.LightYellow
                komorka.Style.ApplyStyle(komorka.Style)
            Next
        End If

    End Sub

    Private Sub DGV_DOK_ELEM_RowPrePaint(sender As Object, e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles DGV_DOK_ELEM.RowPrePaint
        ' Uses the same even-row test as the goods grid, so the document element grid is striped
        ' the same way.
        If e.RowIndex \ 2 = e.RowIndex / 2 Then
            For Each komorka As DataGridViewCell In DGV_DOK_ELEM.Rows(e.RowIndex).Cells
                komorka.Style.BackColor = Color.LightYellow
                komorka.Style.ApplyStyle(komorka.Style)
            Next
        End If

    End Sub

    Private Sub Button_DOK_Filtruj_Kasuj_Click(sender As System.Object, e As System.EventArgs) Handles Button_DOK_Filtruj_Kasuj.Click
        TextBox_DOK_Filtr.Text = ""
        Wczytaj_Towary()
    End Sub

    Private Sub Wczytaj_Towary()
        Dim SQL_W As String = ""
        Dim pom As DataTable

        ' The filter matches anywhere in the code, EAN or name. Quotes are doubled so that
        ' "O'Neil" stays inside the SQL literal. The % and _ characters typed by the user still
        ' act as LIKE wildcards.
        If TextBox_DOK_Filtr.Text.Trim <> "" Then
            Dim Filtr As String = TextBox_DOK_Filtr.Text.Trim.Replace("'", "''")
            SQL_W = "(Twr_Kod like '%" & Filtr & "%' or Twr_EAN like '%" & Filtr & "%' or Twr_Nazwa like '%" & Filtr & "%')"
        End If


        ' The fixed conditions always apply. " and " is added only when a text filter was built,
        ' so an empty filter leaves no dangling operator.
        SQL_W = " Twr_NieAktywny = 0 and Twr_Typ = 1 and Twr_Produkt = 0 " & IIf(SQL_W <> "", " and ", "") & SQL_W

        ' Each row shows "[code] EAN", a carriage return, then the name in one column. Under the
        ' default SQL Server null handling, a NULL in any of the three parts makes the whole value
        ' NULL.
        pom = Tabela_Select("twr_twrid,  ('['+TwR_Kod+'] ' + TwR_Ean +  CHAR(13)  + TwR_Nazwa) as Towary", "cdn.towary", SQL_W, "", False, 0)

        ' Each load swaps in a new table, so any earlier selection or sort in the grid is lost.
        DGV_Towary.DataSource = pom
        DGV_Towary.Refresh()

    End Sub

#End Region

End Class
