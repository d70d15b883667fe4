' Runs the document-entry, price-list and contractor screens of the form. It loads grids and combo
' boxes from SQL text passed to Tabela_Select, and switches buttons on and off as filters,
' selections and quantities change. Lines of the document being built are stored in JK_MAG3 under
' _Nowy_Dokument_ID. Adding or deleting a line writes there and then calls Wczytaj_Elementy, which
' rebinds the grid, recomputes the total and sets the save button. The shared flag
' _czy_nowy_dokument decides whether lines may be added or deleted. Navigation handlers hide one
' panel, retitle the form and show another.
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_Komunikat
Imports JK_Bibliotekax_4.JK_Rejestry

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Wczytuje cennik towarów
    ''' </summary>
    Private Sub Wczytaj_Cennik()
        ' The condition is built in three parts: an optional text search, a required price-type
        ' clause, and a fixed prefix that keeps only active goods.
        Dim Filtr As String = ""

        ' Blank or whitespace-only text adds no search clause, so every active product with the
        ' configured price is listed.
        If TextBox_Cennik_Filtruj.Text.Trim <> "" Then
            ' Doubling single quotes keeps the typed text inside the SQL string literal; for
            ' example O'Neil becomes O''Neil.
            Dim Szukaj As String = TextBox_Cennik_Filtruj.Text.Trim.Replace("'", "''")
            ' The same text is matched anywhere in code, EAN or name. The parentheses stop these
            ' ORs from binding to the ANDs added later.
            Filtr = "(Twr_Kod like '%" & Szukaj & "%' or Twr_EAN like '%" & Szukaj & "%' or Twr_Nazwa like '%" & Szukaj & "%')"
        End If

        ' Joins the search clause to the price clause appended next; with no search, the price
        ' clause stands alone.
        If Filtr <> "" Then Filtr &= " and "

        ' The price type name is read from the register and also labels the price column, so the
        ' header names the price being shown.
        Dim Cena As String = Rejestr_Odczytaj("Cena wyświetlana na liście towarów", False).ToString.Trim
        DGV_Cennik_Cena.HeaderText = "Cena " & Cena

        ' Keeps one price row per product: the CDN.TwrCeny entry whose price definition name
        ' equals the configured type.
        Filtr &= " (CDN.DefCeny.DfC_Nazwa = N'" & Cena.Replace("'", "''") & "') "

        ' Filtr is never empty at this point, so the IIf always inserts the joining and. For
        ' example, search abc gives: base and (search on abc) and (price clause).
        Filtr = " Twr_NieAktywny = 0 and Twr_Typ = 1 and Twr_Produkt = 0 " & IIf(Filtr <> "", " and ", "") & Filtr


        ' The warehouse id defaults to 1. It is replaced by the id of the warehouse whose
        ' upper-cased symbol is stored in the register; when no row matches, it stays 1.
        Dim Mag_Id As Integer = 1, dtMag As DataTable = Tabela_Select("Mag_MagId", "CDN.Magazyny", "(Mag_Symbol = '" & JK_Rejestry.Rejestr_Odczytaj("Symbol magazynu", False).ToString.Trim.ToUpper.Replace("'", "''") & "')", "", False, 0)
        If dtMag.Rows.Count > 0 Then
            Mag_Id = dtMag.Rows(0)("Mag_MagId")
        End If

        ' Available and on-hand quantities come from dbo.JK_Dostepne_MAG_TWR for that warehouse at
        ' the current time. isnull turns a missing result into 0, so goods without stock data show
        ' 0.
        Dim dtCennik As DataTable = Tabela_Select("isnull( (SELECT TwI_Dostepne FROM dbo.JK_Dostepne_MAG_TWR(GETDATE(), " & Mag_Id & ", cdn.towary.Twr_TwrId) AS Dostepne),0) " & _
                                                      " AS Dostepne , isnull( (SELECT TwI_Ilosc FROM dbo.JK_Dostepne_MAG_TWR(GETDATE(), " & Mag_Id & ", cdn.towary.Twr_TwrId) AS stan),0) " & _
                                                      " AS stan, CDN.Towary.*, CDN.TwrCeny.TwC_Wartosc", "CDN.TwrCeny INNER JOIN CDN.Towary ON CDN.TwrCeny.TwC_TwrID = CDN.Towary.Twr_TwrId INNER JOIN CDN.DefCeny ON CDN.TwrCeny.TwC_TwCNumer = CDN.DefCeny.DfC_Lp", Filtr, "", False, 0)
        ' Columns come from the designer, so auto-generation is off; otherwise every column of
        ' CDN.Towary.* would be added to the grid.
        Me.DGV_Cennik.AutoGenerateColumns = False
        Me.DGV_Cennik.DataSource = dtCennik
        Me.DGV_Cennik.Refresh()
    End Sub
    ''' <summary>
    ''' Wczytuje listę kontrahentów do tabelki
    ''' </summary>
    Private Sub Wczytaj_Kontrahentow()
        ' With no filter text, the condition passed to Tabela_Select stays empty.
        Dim Filtr As String = ""
        If TextBox_KNT_Filtr.Text.Trim <> "" Then
            ' Code and first name line use the trimmed text. For NIP, dashes and spaces are
            ' removed first, so typing 123-456-78-90 searches for 1234567890.
            Filtr = "Knt_Kod like '%" & TextBox_KNT_Filtr.Text.Trim.Replace("'", "''") & "%' or Knt_Nazwa1 like '%" & TextBox_KNT_Filtr.Text.Trim.Replace("'", "''") & "%' or Knt_NIP like '%" & TextBox_KNT_Filtr.Text.Replace("-", "").Replace(" ", "").Trim.Replace("'", "''") & "%'"
        End If

        Dim dt As DataTable = Tabela_Select(" * ", "cdn.Kontrahenci", Filtr, "", False, 0)

        Me.DGV_KNT.AutoGenerateColumns = False
        Me.DGV_KNT.DataSource = dt
        ' Mono sizes AllCells columns to their cells only on layout, not on a new DataSource.
        Me.DGV_KNT.PerformLayout()
        Me.DGV_KNT.Refresh()

    End Sub
    ''' <summary>
    ''' Wczytuje poszczególne pozycje dokumentu
    ''' </summary>
    Private Sub Wczytaj_Elementy()
        ' Chr(13) splits the header into two lines, matching the code-over-EAN cell value built in
        ' the query.
        Me.DGV_DOK_ELEM.Columns("DGV_DOK_ELEM_Kod").HeaderText = "Kod towaru" & Chr(13) & "EAN"
        Me.DGV_DOK_ELEM.AutoGenerateColumns = False

        ' Only a document being built reads its lines from JK_MAG3; otherwise the grid is unbound
        ' and left empty.
        If _czy_nowy_dokument = True Then
            ' CHAR(13) stacks two values in one cell: price over unit, quantity over +bonus, code
            ' over EAN. Wartosc is price times quantity plus the bonus. When the register answer
            ' is TAK, the bonus is charged at the product price, otherwise at 0.01 per unit. For
            ' example, price 10, quantity 3 and bonus 1 give 40 or 30.01.
            Dim Pola As String = "MAG3_ID, " &
                              "CAST(CDN.TwrCeny.TwC_Wartosc AS varchar(10)) + CHAR(13) + CDN.Towary.Twr_JM AS TrE_CenaW_JM, " &
                              "CAST(JK_MAG3.MAG3_Ilosc AS varchar(10)) + CHAR(13)  + '+' + CAST(JK_MAG3.MAG3_Ilosc_Bonus AS varchar(10)) AS TrE_IloscJM_Bonus, " &
                              "CDN.Towary.Twr_Kod + CHAR(13) + CDN.Towary.Twr_EAN AS TrE_TwrKod_Ean, " &
                              " CDN.Towary.Twr_Nazwa as TrE_TwrNazwa, " &
                              "(CDN.TwrCeny.TwC_Wartosc * JK_MAG3.MAG3_Ilosc) " &
                              IIf(JK_Rejestry.Rejestr_Odczytaj("TAK - Bonus liczony w cenie towaru / NIE - cena 0,01PLN", False).ToString.ToUpper.Trim = "TAK",
                                  " + (CDN.TwrCeny.TwC_Wartosc * JK_MAG3.MAG3_Ilosc_Bonus) ",
                                  " + (0.01 * JK_MAG3.MAG3_Ilosc_Bonus) ") &
                              " AS Wartosc"

            ' Joins stored lines to goods, prices and price definitions; each JK_MAG3 row yields
            ' one grid row per matching price row.
            Dim Tabela As String = "CDN.TwrCeny INNER JOIN CDN.Towary ON CDN.TwrCeny.TwC_TwrID = CDN.Towary.Twr_TwrId AND CDN.TwrCeny.TwC_TwrID = CDN.Towary.Twr_TwrId INNER JOIN CDN.DefCeny ON CDN.TwrCeny.TwC_TwCNumer = CDN.DefCeny.DfC_Lp INNER JOIN JK_MAG3 ON CDN.Towary.Twr_TwrId = JK_MAG3.MAG3_TwrId"
            ' Lines are always priced with the definition named detaliczna, whatever price type
            ' the price list shows. Only lines of the current document id are read.
            Dim Warunek As String = "(CDN.DefCeny.DfC_Nazwa = N'detaliczna') and (MAG3_TrnId=" & _Nowy_Dokument_ID & ")"

            Dim dtElem As DataTable = Tabela_Select(Pola, Tabela, Warunek, "", False, 0)
            ' AutoGenerateColumns was switched off above, before binding, so only the designer
            ' columns show these fields.
            Me.DGV_DOK_ELEM.DataSource = dtElem
            Me.DGV_DOK_ELEM.PerformLayout() ' sizes the AllCells columns under Mono
        Else
            Me.DGV_DOK_ELEM.DataSource = Nothing
        End If

        Me.DGV_DOK_ELEM.Refresh()


        ' Saving needs at least one line. After DataSource is set to Nothing the count is 0, so
        ' saving is off.
        If Me.DGV_DOK_ELEM.Rows.Count > 0 Then
            Me.Button_DOK_Zapisz.Enabled = True
        Else
            Me.Button_DOK_Zapisz.Enabled = False
        End If


        ' The total sums the Wartosc cell of every grid row; each cell value is converted
        ' implicitly to Double.
        Dim Wartosc As Double = 0

        For Each Wiersz As DataGridViewRow In DGV_DOK_ELEM.Rows
            Wartosc += Wiersz.Cells("DGV_DOK_ELEM_Wartosc").Value
        Next

        ' Shows the total with two decimal places and a space before the last three integer
        ' digits.
        Label_DOK_Wartosc.Text = "Do zapłaty: " & Format(Wartosc, "### ##0.00") & " brutto"


    End Sub
    ''' <summary>
    ''' Pobiera od Comarch operatorów i wstawia ich do comboboxa
    ''' </summary>
    Private Sub Wczytaj_Operatorow()
        ' The oper column shows the trimmed code in brackets followed by the surname, for example
        ' [ABC] Surname. Only active operators are listed, sorted by Ope_Kod.
        Dim dt As DataTable = Tabela_Select("Ope_OpeID, Ope_Kod, Ope_Nazwisko, '[' + RTRIM(Ope_Kod) + '] ' + Ope_Nazwisko as oper", "CDN.Operatorzy", _
                                            "Ope_Nieaktywny = 0", "Ope_Kod", True, 0)

        ' The list is bound first, then its display and value columns are named, so SelectedValue
        ' yields Ope_OpeID.
        Me.ComboBox_Logowanie_Operator.DataSource = dt
        Me.ComboBox_Logowanie_Operator.DisplayMember = "oper"
        Me.ComboBox_Logowanie_Operator.ValueMember = "Ope_OpeID"

    End Sub
    ''' <summary>
    ''' Obsługuje naciśnięcia klawiszy
    ''' </summary>
    Private Sub TextBox_DOK_Filtr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_DOK_Filtr.KeyDown

        ' Keys.Enter and Keys.Return are the same key code, so either test catches the Enter key.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' With several goods listed, Enter reruns the filter. With exactly one, focus jumps to
            ' the quantity so it can be typed at once. With none, only the filter text is
            ' reselected.
            If DGV_Towary.Rows.Count > 1 Then
                Me.Button_DOK_Filtruj.PerformClick()
            ElseIf DGV_Towary.Rows.Count = 1 Then
                Dim str As String = Format(NumericUpDown_DOK_Ilosc.Value, "0" & IIf(NumericUpDown_DOK_Ilosc.DecimalPlaces > 0, Space(NumericUpDown_DOK_Ilosc.DecimalPlaces) & " .", ""))
                ' Selecting from the start over the length of the formatted quantity lets the next
                ' keystrokes replace it.
                NumericUpDown_DOK_Ilosc.Select(0, str.Length)
                NumericUpDown_DOK_Ilosc.Focus()
            End If
            ' Selecting the filter text lets the next typed or scanned code overwrite it.
            Me.TextBox_DOK_Filtr.SelectAll()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape clears the filter by reusing the reset button's click handler.
            Me.Button_DOK_Filtruj_Kasuj.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Włącza lub wyłącza przyciski w zależności czy jest coś w TextBox-ie
    ''' </summary>
    Private Sub TextBox_DOK_Filtr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_DOK_Filtr.TextChanged
        ' Both filter buttons follow the text, and whitespace-only text counts as empty.
        If TextBox_DOK_Filtr.Text.Trim <> "" Then
            Me.Button_DOK_Filtruj.Enabled = True
            Me.Button_DOK_Filtruj_Kasuj.Enabled = True
        Else
            Me.Button_DOK_Filtruj.Enabled = False
            Me.Button_DOK_Filtruj_Kasuj.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Obsługuje naciśnięcia klawiszy
    ''' </summary>
    Private Sub NumericUpDown_DOK_Ilosc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NumericUpDown_DOK_Ilosc.KeyDown
        ' PerformClick raises Click only when the button can be selected, so Enter adds a line
        ' only while adding is enabled.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then Me.Button_DOK_Dodaj.PerformClick()
    End Sub
    ''' <summary>
    ''' Jeżeli ilość sztuk jest większa od zera, to pozwalam dodać pozycję do dokumentu
    ''' </summary>
    Private Sub NumericUpDown_DOK_Ilosc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_DOK_Ilosc.ValueChanged
        ' Any positive quantity enables the bonus and add controls, and Dodaj also needs
        ' _czy_nowy_dokument. At zero the bonus is reset too, which fires
        ' NumericUpDown_DOK_Bonus_ValueChanged and turns Minus2 off.
        If NumericUpDown_DOK_Ilosc.Value > 0 Then
            Me.Button_DOK_5.Enabled = True
            Me.Button_DOK_10.Enabled = True
            Me.NumericUpDown_DOK_Bonus.Enabled = True
            Me.Button_DOK_Dodaj.Enabled = _czy_nowy_dokument
            Me.Button_DOK_Minus.Enabled = True
            Me.Button_DOK_Plus2.Enabled = True
        Else
            Me.Button_DOK_5.Enabled = False
            Me.Button_DOK_10.Enabled = False
            Me.NumericUpDown_DOK_Bonus.Enabled = False
            Me.NumericUpDown_DOK_Bonus.Value = 0
            Me.Button_DOK_Dodaj.Enabled = False
            Me.Button_DOK_Minus.Enabled = False
            Me.Button_DOK_Plus2.Enabled = False
            Me.Button_DOK_Minus2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Jeżeli dodałem element do DGV to wtedy pozwalam na zapis
    ''' </summary>
    Private Sub DGV_DOK_ELEM_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGV_DOK_ELEM.RowsAdded
        ' Fires for every row that appears, including rows added by data binding, so saving opens
        ' as soon as a line exists.
        Me.Button_DOK_Zapisz.Enabled = True
    End Sub
    ''' <summary>
    ''' Jeżeli w dokumencie nie ma już pozycji, to nie pozwalam na zapisywanie pustego dokumentu
    ''' </summary>
    Private Sub DGV_DOK_ELEM_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DGV_DOK_ELEM.RowsRemoved
        ' Uses the same rule as Wczytaj_Elementy: saving is possible only while at least one line
        ' remains.
        If DGV_DOK_ELEM.Rows.Count > 0 Then
            Me.Button_DOK_Zapisz.Enabled = True
        Else
            Me.Button_DOK_Zapisz.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Reguluje pola edycyjne ilości towaru
    ''' </summary>
    Private Sub DGV_Towary_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Towary.SelectionChanged
        ' Each new product selection resets the quantity to 0. Through ValueChanged, this switches
        ' the add and bonus controls off until a quantity is entered.
        NumericUpDown_DOK_Ilosc.Value = 0
        If Me.DGV_Towary.SelectedCells.Count > 0 Then
            Me.Button_DOK_Plus.Enabled = True
            ' Minus starts disabled because the quantity was just set to 0.
            Me.Button_DOK_Minus.Enabled = False
            Me.NumericUpDown_DOK_Ilosc.Enabled = True
        Else
            Me.NumericUpDown_DOK_Ilosc.Enabled = False
            Me.NumericUpDown_DOK_Ilosc.Value = 0
            Me.Button_DOK_Plus.Enabled = False
            Me.Button_DOK_Minus.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Oblicza wartość bonusu z procentów
    ''' </summary>
    Private Sub Button_DOK_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_5.Click
        Try
            ' Bonus is the quantity times the first percentage from the register, rounded to four
            ' decimals; for example, quantity 20 and 5 give 1. A conversion or assignment error
            ' shows the warning instead.
            NumericUpDown_DOK_Bonus.Value = Math.Round(Convert.ToDouble(Me.NumericUpDown_DOK_Ilosc.Value) * (CDbl(JK_Rejestry.Rejestr_Odczytaj("Procent pierwszego bonusu", False)) / 100), 4)
        Catch ex As Exception
            JK_Komunikat(_Tlo.Tlo_Pomaranczowe, _Ikona.Warning_, "", "Źle ustawiony parametr: Procent pierwszego bonusu !", "", _Button_Ikona.Check, "", _Button_Ikona.Button_Nowy_Dokument, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.Button_Nowy_Dokument, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Oblicza wartość bonusu z procentów
    ''' </summary>
    Private Sub Button_DOK_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_10.Click
        Try
            ' Same calculation with the second percentage; for example, quantity 20 and 10 give 2.
            NumericUpDown_DOK_Bonus.Value = Math.Round(Convert.ToDouble(Me.NumericUpDown_DOK_Ilosc.Value) * (CDbl(JK_Rejestry.Rejestr_Odczytaj("Procent drugiego bonusu", False)) / 100), 4)
        Catch ex As Exception
            JK_Komunikat(_Tlo.Tlo_Pomaranczowe, _Ikona.Warning_, "Błąd", "Źle ustawiony parametr: Procent drugiego bonusu !", "", _Button_Ikona.Check, "", _Button_Ikona.Button_Nowy_Dokument, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.Button_Nowy_Dokument, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Obsługuje przycisk kasowania pozycji w dokumencie
    ''' </summary>
    Private Sub DGV_DOK_ELEM_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_DOK_ELEM.SelectionChanged
        ' Deleting lines is allowed only while a new document is being built. Losing the selection
        ' also zeroes quantity and bonus.
        If Me.DGV_DOK_ELEM.SelectedCells.Count > 0 Then
            Me.Button_DOK_KasujPozycje.Enabled = _czy_nowy_dokument
        Else
            Me.Button_DOK_KasujPozycje.Enabled = False
            Me.NumericUpDown_DOK_Ilosc.Value = 0
            Me.NumericUpDown_DOK_Bonus.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Zwiększam ilość
    ''' </summary>
    Private Sub Button_DOK_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_Plus.Click
        ' The resulting ValueChanged event enables the add and bonus controls once the quantity is
        ' above 0.
        NumericUpDown_DOK_Ilosc.Value = NumericUpDown_DOK_Ilosc.Value + 1
    End Sub
    ''' <summary>
    ''' Zmniejszam ilość
    ''' </summary>
    Private Sub Button_DOK_Minus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_Minus.Click
        ' The outer check stops at 0. The inner branch matters only for fractions below 1: for
        ' example, 0.5 becomes 0, not -0.5.
        If NumericUpDown_DOK_Ilosc.Value > 0 Then
            If NumericUpDown_DOK_Ilosc.Value - 1 < 0 Then
                NumericUpDown_DOK_Ilosc.Value = 0
            Else
                NumericUpDown_DOK_Ilosc.Value = NumericUpDown_DOK_Ilosc.Value - 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Zwiększam ilość bonusu
    ''' </summary>
    Private Sub Button_DOK_Plus2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_Plus2.Click
        ' Raising the bonus above 0 enables Minus2 through NumericUpDown_DOK_Bonus_ValueChanged.
        NumericUpDown_DOK_Bonus.Value = NumericUpDown_DOK_Bonus.Value + 1
    End Sub
    ''' <summary>
    ''' Zmniejszam ilość bonusu
    ''' </summary>
    Private Sub Button_DOK_Minus2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_Minus2.Click
        ' Same floor at 0 as for the quantity; for example, a bonus of 0.3 drops to 0.
        If NumericUpDown_DOK_Bonus.Value > 0 Then
            If NumericUpDown_DOK_Bonus.Value - 1 < 0 Then
                NumericUpDown_DOK_Bonus.Value = 0
            Else
                NumericUpDown_DOK_Bonus.Value = NumericUpDown_DOK_Bonus.Value - 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Włącza i wyłącza podstawowe przyciski w panelu dokumentu
    ''' </summary>
    Private Sub NumericUpDown_DOK_Bonus_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown_DOK_Bonus.ValueChanged
        ' Minus2 is usable only while there is bonus to subtract.
        If NumericUpDown_DOK_Bonus.Value > 0 Then
            Me.Button_DOK_Minus2.Enabled = True
        Else
            Me.Button_DOK_Minus2.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Cofam do wyboru kontrahenta
    ''' </summary>
    Private Sub Button_DOK_Cofnij_do_Kontrahent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_Cofnij_do_Kontrahent.Click
        Me.Panel_Dokument.Visible = False
        ' The title names the current document kind so the user sees what the contractor is chosen
        ' for.
        Ustaw_Tytul_Formatki("Wybór kontrahenta do " & _rodzaj_dokumentu)
        Me.Panel_Wybor_Kontrahenta.Visible = True
    End Sub
    ''' <summary>
    ''' Cofam od dokumentu do wyboru dokumentu
    ''' </summary>
    Private Sub Button_DOK_Cofnij_do_Dokumentu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_Cofnij_do_Dokumentu.Click
        Me.Panel_Dokument.Visible = False
        Ustaw_Tytul_Formatki("Wybór dokumentu do wystawienia")
        Me.Panel_Ekran_WyborDokumentu.Visible = True
    End Sub
    ''' <summary>
    ''' Dodaję element do dokumentu
    ''' </summary>
    Private Sub Button_DOK_Dodaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_Dodaj.Click
        ' Lines are written only for a new document, but the screen reset below runs in either
        ' case.
        If _czy_nowy_dokument Then
            ' The product id is taken from the row of the first selected cell, so a product must
            ' be selected in DGV_Towary.
            Dim twr_ID As Integer = DGV_Towary.Rows(DGV_Towary.SelectedCells.Item(0).RowIndex).Cells("DGV_Towary_TwrId").Value
            Dim ilosc As Double = Convert.ToDouble(NumericUpDown_DOK_Ilosc.Value)
            Dim bonus As Double = Convert.ToDouble(NumericUpDown_DOK_Bonus.Value)

            ' Values are joined as SQL text. Double.ToString follows the current culture, so a
            ' decimal comma is swapped for a dot; for example, 2,5 becomes 2.5.
            Dim Tabela As String = "JK_Mag3", Pola As String = "MAG3_TrnId, MAG3_TwrId, MAG3_Ilosc, MAG3_Ilosc_Bonus", _
            Wartosci As String = _Nowy_Dokument_ID & "," & twr_ID & "," & ilosc.ToString.Replace(",", ".") & "," & bonus.ToString.Replace(",", ".")

            ' After the insert, Wczytaj_Elementy rebinds the grid, so the total and the save
            ' button include the new line.
            Tabela_Insert(Tabela, Pola, Wartosci, "MAG3_ID", "MAG3_ID", False, 0)

            Wczytaj_Elementy()
        End If

        ' Clearing the filter, reloading the goods and zeroing the quantity gets the screen ready
        ' for the next product and turns adding off again.
        TextBox_DOK_Filtr.Text = ""
        Wczytaj_Towary()
        NumericUpDown_DOK_Ilosc.Value = 0
        NumericUpDown_DOK_Bonus.Value = 0
        ' Selecting and focusing the emptied filter leaves the screen ready for the next product
        ' code.
        TextBox_DOK_Filtr.SelectAll()
        TextBox_DOK_Filtr.Focus()
    End Sub
    ''' <summary>
    ''' Obsługuje przycisk zapisu dokumentu
    ''' </summary>
    Private Sub Button_DOK_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_Zapisz.Click
        ' The flag is raised before Generuj_Dokumenty receives the document kind and the id that
        ' groups the lines in JK_MAG3.
        _czy_nowy_dokument = True
        Call GenerujDokumenty.Generuj_Dokumenty(_rodzaj_dokumentu, _Nowy_Dokument_ID)
        Me.Panel_Dokument.Visible = False
        Call Ustaw_Tytul_Formatki("Wybór dokumentu do wystawienia")
        Me.Panel_Ekran_WyborDokumentu.Visible = True
    End Sub
    ''' <summary>
    ''' Usuwam pozycję z dokumentu
    ''' </summary>
    Private Sub Button_DOK_KasujPozycje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOK_KasujPozycje.Click
        ' The line is deleted only when the dialog returns OK, the result tied to the Tak button.
        If JK_Komunikat(_Tlo.Tlo_Pomaranczowe, _Ikona.Warning_, "", "Czy skasować podświetloną pozycję?", "Tak", _Button_Ikona.Check, "Nie", _Button_Ikona.Escape, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.Button_Nowy_Dokument, Nothing) = JK_Komunikat_DialogResult_Enum.OK Then
            ' The MAG3_ID of the row holding the first selected cell identifies the stored line.
            ' Reloading afterwards updates the total and the save button.
            Tabela_WykonajPolecenie("delete from JK_MAG3 where mag3_id=" & DGV_DOK_ELEM.Rows(DGV_DOK_ELEM.SelectedCells.Item(0).RowIndex).Cells("DGV_DOK_ELEM_MAG3_ID").Value, False, 0)
            Wczytaj_Elementy()
        End If
    End Sub
    ''' <summary>
    ''' Zmienia pola podświetlenia kontrahenta
    ''' </summary>
    Private Sub DGV_KNT_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_KNT.SelectionChanged
        If DGV_KNT.SelectedCells.Count > 0 Then
            ' Full details are read again by code, with quotes doubled as in the other filters.
            ' The first returned row fills the edit fields.
            Dim T As DataTable = Tabela_Select("*", "cdn.Kontrahenci", "KnT_Kod='" & DGV_KNT.Rows(DGV_KNT.SelectedCells.Item(0).RowIndex).Cells("DGV_KNT_KOD").Value.ToString.Trim.Replace("'", "''") & "'", "", False, 0)

            If T.Rows.Count > 0 Then
                Me.TextBox_KNT_KOD.Text = T.Rows(0)("Knt_Kod")
                Me.TextBox_KNT_Nazwa1.Text = T.Rows(0)("Knt_Nazwa1")
                Me.TextBox_KNT_Nazwa2.Text = T.Rows(0)("Knt_Nazwa2")
                Me.TextBox_KNT_Nazwa3.Text = T.Rows(0)("Knt_Nazwa3")
                ' The person option is always selected, whatever the record holds.
                Me.RadioButton_KNT_Firma.Checked = False
                Me.RadioButton_KNT_Osoba.Checked = True
                Me.TextBox_KNT_NIP.Text = T.Rows(0)("Knt_NipE")
                Me.TextBox_KNT_Adres1.Text = T.Rows(0)("Knt_Ulica")
                Me.TextBox_KNT_Adres2.Text = T.Rows(0)("Knt_NrDomu")
                Me.TextBox_KNT_Adres3.Text = T.Rows(0)("Knt_NrLokalu")
                Me.TextBox_KNT_Adres4.Text = T.Rows(0)("Knt_KodPocztowy")
                Me.TextBox_KNT_Adres5.Text = T.Rows(0)("Knt_Miasto")
                ' The payment form name is looked up by Knt_FplID; when no row matches, the combo
                ' text is cleared.
                Dim dtForma As DataTable = Tabela_Select("*", "cdn.FormyPlatnosci", "FPl_FPlId=" & T.Rows(0)("Knt_FplID"), "", False, 0)
                If dtForma.Rows.Count > 0 Then
                    Me.ComboBox_KNT_FormaPlatnosci.Text = dtForma.Rows(0)("FPl_Nazwa")
                Else
                    Me.ComboBox_KNT_FormaPlatnosci.Text = ""
                End If
                Me.NumericUpDown_KNT_FormaPlatnosci.Value = T.Rows(0)("Knt_Termin")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Wczytuje dostępne formy płatności
    ''' </summary>
    Public Sub Wczytaj_FormyPlatnosci()
        ' Loads the names only; the combo shows FPl_Nazwa and the contractor handler picks an
        ' entry by setting Text.
        Dim dt As DataTable = Tabela_Select("FPl_Nazwa", "cdn.FormyPlatnosci", "", "", False, 0)
        Me.ComboBox_KNT_FormaPlatnosci.DataSource = dt
        Me.ComboBox_KNT_FormaPlatnosci.DisplayMember = "FPl_Nazwa"
    End Sub
    ''' <summary>
    ''' Anuluje wybór kontrahenta
    ''' </summary>
    Private Sub Button_KNT_Anuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_KNT_Anuluj.Click
        ' Leaves new-contractor mode: the list is enabled again and the buttons return to
        ' browsing, with saving and cancel off.
        _Nowy_Kontrahent = False
        Me.Panel_Lista_Kontrahentow.Enabled = True
        Me.DGV_KNT.ForeColor = Color.Black
        Me.Button_KNT_Wybierz.Enabled = True
        Me.Button_KNT_Dodaj.Enabled = True
        Me.Button_KNT_Zapisz.Enabled = False
        Me.Button_KNT_Anuluj.Enabled = False
        ' The filter is reset through its button, and then the first row is selected so the detail
        ' fields refill.
        Me.Button_KNT_Filtruj_Kasuj.PerformClick()
        If DGV_KNT.Rows.Count > 0 Then DGV_KNT.Rows(0).Selected = True
        Me.CheckBox_KNT_BlokadaPlatnosci.Visible = True
        ' Payment-form controls are locked when the register value, upper-cased but not trimmed,
        ' equals TAK.
        If JK_Rejestry.Rejestr_Odczytaj("Blokada zmiany formy płatności (operator nie może zmienić formy płatności) <Tak/Nie>", False).ToString.ToUpper = "TAK" Then
            Me.CheckBox_KNT_BlokadaPlatnosci.Checked = True
            Me.ComboBox_KNT_FormaPlatnosci.Enabled = False
            Me.NumericUpDown_KNT_FormaPlatnosci.Enabled = False
            Me.Button_KNT_FormaPlatnosci_WDol.Enabled = False
            Me.Button_KNT_FormaPlatnosci_Plus.Enabled = False
            Me.Button_KNT_FormaPlatnosci_Minus.Enabled = False
        Else
            Me.CheckBox_KNT_BlokadaPlatnosci.Checked = False
            Me.ComboBox_KNT_FormaPlatnosci.Enabled = True
            Me.NumericUpDown_KNT_FormaPlatnosci.Enabled = True
            Me.Button_KNT_FormaPlatnosci_WDol.Enabled = True
            Me.Button_KNT_FormaPlatnosci_Plus.Enabled = True
            Me.Button_KNT_FormaPlatnosci_Minus.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Pokazuje listę Kontrahentów
    ''' </summary>
    Private Sub Button_Lista_KNT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Lista_KNT.Click
        Me.Panel_Ekran_WyborDokumentu.Visible = False
        ' An empty document kind marks plain browsing of the list, which is also why choosing a
        ' contractor is disabled.
        _rodzaj_dokumentu = ""

        Ustaw_Tytul_Formatki("Lista kontrahentów")

        Me.Panel_Wybor_Kontrahenta.Visible = True
        Me.Button_KNT_Wybierz.Enabled = False
        Me.TextBox_KNT_Filtr.Focus()

    End Sub
    ''' <summary>
    ''' Przechodzę do listy towarów
    ''' </summary>
    Private Sub Button_Lista_Towarow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Lista_Towarow.Click
        Me.Panel_Ekran_WyborDokumentu.Visible = False
        Ustaw_Tytul_Formatki("Lista towarów")
        Me.Panel_Cennik.Visible = True
    End Sub
    ''' <summary>
    ''' Filtruję notowania w cenniku
    ''' </summary>
    Private Sub Button_Cennik_Filtruj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cennik_Filtruj.Click
        Wczytaj_Cennik()
    End Sub
    ''' <summary>
    ''' Kasuję filtr i wczytuję cennik
    ''' </summary>
    Private Sub Button_Cennik_FiltrujKasuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cennik_FiltrujKasuj.Click
        TextBox_Cennik_Filtruj.Text = ""
        Wczytaj_Cennik()

    End Sub
    ''' <summary>
    ''' Obsługuje naciśnięcia klawiszy
    ''' </summary>
    Private Sub TextBox_Cennik_Filtruj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Cennik_Filtruj.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Unlike the document filter, Enter refilters only when more than one row is listed;
            ' otherwise it just reselects the text.
            If Me.DGV_Cennik.Rows.Count > 1 Then
                Me.Button_Cennik_Filtruj.PerformClick()
            End If
            Me.TextBox_Cennik_Filtruj.SelectAll()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Button_Cennik_FiltrujKasuj.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Włącza lub wyłącza przyciski w zależności czy jest coś w TextBox-ie
    ''' </summary>
    Private Sub TextBox_Cennik_Filtruj_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Cennik_Filtruj.TextChanged
        ' Whitespace-only text counts as empty, so both price-list filter buttons are then off.
        If TextBox_Cennik_Filtruj.Text.Trim <> "" Then
            Me.Button_Cennik_Filtruj.Enabled = True
            Me.Button_Cennik_FiltrujKasuj.Enabled = True
        Else
            Me.Button_Cennik_Filtruj.Enabled = False
            Me.Button_Cennik_FiltrujKasuj.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Cofam do wyboru dokumentu
    ''' </summary>
    Private Sub Button_Cennik_WyborDokumentu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cennik_WyborDokumentu.Click
        Me.Panel_Cennik.Visible = False
        Ustaw_Tytul_Formatki("Wybór dokumentu do wystawienia")
        Me.Panel_Ekran_WyborDokumentu.Visible = True
    End Sub
    ''' <summary>
    ''' Zwiększam termin płatności
    ''' </summary>
    Private Sub Button_KNT_FormaPlatnosci_Plus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_KNT_FormaPlatnosci_Plus.Click
        ' Adds one to the payment term shown for the contractor.
        NumericUpDown_KNT_FormaPlatnosci.Value = NumericUpDown_KNT_FormaPlatnosci.Value + 1
    End Sub
End Class
