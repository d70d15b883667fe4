' Handles the login and new-document steps of the main form. Small button handlers open combo
' lists or step a counter down, and two grids tint their even rows light yellow. Sprawdzenie_Hasla
' checks the chosen operator and password by logging into the CDNBase application and releasing it
' at once, then reports the outcome in the status strip. Button_Nowy stores the document kind,
' reserves the next buffer ID from JK_MAG3 and moves the user to customer selection. dodajopis
' writes a message to both the log file and the status form.
Imports JK_Bibliotekax_4.Office
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.JK_Excel
Imports JK_Bibliotekax_4.Module_Enum
Imports JK_Bibliotekax_4.Module_Tabela_Konfiguracyjna
Imports JK_Bibliotekax_4.Module_Raporty
Imports JK_Bibliotekax_4.JK_Rejestry
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    'zmienne globalne

    Private Sub Button_KNT_FormaPlatnosci_Minus_Click(sender As Object, e As EventArgs) Handles Button_KNT_FormaPlatnosci_Minus.Click

        ' Steps the counter down by one but never below zero; a fractional value under 1, such as
        ' 0.5, is set to 0 instead.
        If NumericUpDown_KNT_FormaPlatnosci.Value > 0 Then
            If NumericUpDown_KNT_FormaPlatnosci.Value - 1 < 0 Then
                NumericUpDown_KNT_FormaPlatnosci.Value = 0
            Else
                NumericUpDown_KNT_FormaPlatnosci.Value = NumericUpDown_KNT_FormaPlatnosci.Value - 1
            End If
        End If

    End Sub

    Private Sub Button_KNT_FormaPlatnosci_WDol_Click(sender As Object, e As EventArgs) Handles Button_KNT_FormaPlatnosci_WDol.Click
        ComboBox_KNT_FormaPlatnosci.DroppedDown = True
    End Sub

    Private Sub Button_Logowanie_Operator_WDol_Click(sender As Object, e As EventArgs) Handles Button_Logowanie_Operator_WDol.Click
        ComboBox_Logowanie_Operator.DroppedDown = True
    End Sub

    Private Sub ComboBox_Logowanie_Operator_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox_Logowanie_Operator.KeyDown

    End Sub

    Private Sub ComboBox_Logowanie_Operator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Logowanie_Operator.SelectedIndexChanged

    End Sub

    Private Sub TextBox_Logowanie_haslo_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_Logowanie_haslo.KeyDown

    End Sub

    Private Sub TextBox_Logowanie_haslo_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Logowanie_haslo.TextChanged

    End Sub

    Private Sub DGV_Cennik_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DGV_Cennik.RowPrePaint

        ' Integer and real division agree only for even indexes. For example, 4\2=2 and 4/2=2
        ' match, while 5\2=2 differs from 5/2=2.5, so rows 0, 2, 4 and so on are tinted.
        If e.RowIndex \ 2 = e.RowIndex / 2 Then
            For Each komorka As DataGridViewCell In DGV_Cennik.Rows(e.RowIndex).Cells
                komorka.Style.BackColor = Color.LightYellow
                komorka.Style.ApplyStyle(komorka.Style)
            Next
        End If

    End Sub

    Private Sub DGV_KNT_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DGV_KNT.RowPrePaint

        If e.RowIndex \ 2 = e.RowIndex / 2 Then
            For Each komorka As DataGridViewCell In DGV_KNT.Rows(e.RowIndex).Cells
                komorka.Style.BackColor = Color.LightYellow
                komorka.Style.ApplyStyle(komorka.Style)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when every login step succeeds; any exception leaves it False and puts the
    ''' exception's message in the status strip.
    ''' </summary>
    Function Sprawdzenie_Hasla() As Boolean

        Dim _Wynik As Boolean = False

        Try

            TSL_Status.Text = "Logowanie do Opt!my..."

            'próba uzyskania dostępu do optimy...

            Application = New CDNBase.ApplicationClass
            ' Switches the working directory to the installation path read from the registry
            ' before the application is locked and logged into.
            Environment.CurrentDirectory = Rejestr_Odczytaj_Sciezka_Optima()
            My.Computer.FileSystem.CurrentDirectory = Environment.CurrentDirectory

            Application.LockApp(513, 5000)

            'pobranie operatora
            Dim [OPERATOR] As String = Mid(ComboBox_Logowanie_Operator.Text.Trim, 2, InStr(ComboBox_Logowanie_Operator.Text, "]") - 2)

            ' The operator is the text between the leading bracket and the first "]": for "[ADMIN]
            ' Jan", InStr gives 7, so Mid takes 5 characters from position 2, giving "ADMIN". The
            ' database name from the registry has "CDN_" removed, so "CDN_Firma" becomes "Firma".
            Login = Application.Login([OPERATOR], TextBox_Logowanie_haslo.Text, Replace(Rejestr_Odczytaj("Serwer_Baza"), "CDN_", ""))

            ' The session only proves the credentials, so it is dropped and the application
            ' unlocked straight away.
            Login = Nothing
            Application.UnlockApp()
            Application = Nothing

            _Wynik = True

            TSL_Status.Text = "Logowanie do Opt!my poprawne."

        Catch ex As Exception

            Login = Nothing
            ' Application is still Nothing if its creation failed, so the unlock runs only on an
            ' existing object.
            If Application IsNot Nothing Then Application.UnlockApp()
            Application = Nothing

            TSL_Status.Text = "Błąd logowania do Optimy: " & ex.Message

        End Try

        Return _Wynik

    End Function


    Sub Button_Nowy(_rodzaj_Dok As String)
        'zainicjowanie nowego dokumentu

        Panel_Ekran_WyborDokumentu.Visible = False

        _rodzaj_dokumentu = _rodzaj_Dok

        ' ustal ID dla bufora dla nowego dokumentu..
        Dim _Tabela_Temp As DataTable = Tabela_Select("isnull(max(MAG3_TrnId),0) as MAG3_TrnId", "JK_MAG3", "")

        If _Tabela_Temp.Rows.Count > 0 Then

            ' The new ID is one above the highest MAG3_TrnId; isnull turns an empty table into 0,
            ' so the first document gets 1.
            _Nowy_Dokument_ID = _Tabela_Temp.Rows(0).Item("MAG3_TrnId") + 1

        Else

            _Nowy_Dokument_ID = 1

        End If

        'przerzuć na filrowanie z listy partnerów
        Ustaw_Tytul_Formatki("Wybór kontrahenta do " & _rodzaj_dokumentu)
        Panel_Wybor_Kontrahenta.Visible = True
        Button_KNT_Wybierz.Enabled = True
        TextBox_KNT_Filtr.Focus()


    End Sub

    Sub dodajopis(ByVal opis As String)
        'dodaj opis do logu
        GenerujDokumenty.writeFileLOG.WriteLine(Format(DateAndTime.Now, "yyyy-MM-dd HH:mm:ss") & " ; " & opis)
        Module_Form_Status.Form_Status_Dodaj_Opis(opis)

        If Mid(opis, 1, 2) = "#C" Or Mid(opis, 1, 2) = "#P" Then

            opis = Mid(opis, 3)

        End If

    End Sub

End Class
