Imports System.IO
Imports System.Reflection
Imports JK_Magazyn3

''' <summary>
''' What the tests share: the run's settings (the test database behind the SQL Server stand-in,
''' Optima's folder, the auto-login operator) and Form1's default instance on the screen.
''' </summary>
Public Module Wspolne
    Public ReadOnly Folder_Optima As String = Path.Combine(Path.GetTempPath(), "jkmag3_testy_optima")
    Public ReadOnly Folder_Log As String = Path.Combine(Path.GetTempPath(), "jkmag3_testy_log")

    Public Sub Ustawienia()
        JK_Rejestry.Rejestr_Program = "JKMagazyn3.Tests"
        Dim Serwer As String = "127.0.0.1," & If(Environment.GetEnvironmentVariable("PORT"), "14330")
        Directory.CreateDirectory(Folder_Optima)
        Directory.CreateDirectory(Folder_Log)
        File.WriteAllText(Path.Combine(Folder_Optima, "Serwer.txt"), Serwer)
        Dim Wartosci As New Dictionary(Of String, String) From {
            {"Serwer_Adres", Serwer}, {"Serwer_Baza", If(Environment.GetEnvironmentVariable("BAZA"), "CDN_Test")}, {"Serwer_Login", "sa"},
            {"Serwer_Haslo", Module_JK_Funkcje.JK_Kr("sa", True)}, {"Sciezka_Optima", Folder_Optima},
            {"Nakladka_Operator", "ADMIN"}, {"Nakladka_Haslo", Module_JK_Funkcje.JK_Kr("admin", True)},
            {"Folder plików LOG eksportu", Folder_Log}}
        For Each W In Wartosci
            JK_Rejestry.Rejestr_Zapisz(W.Key, W.Value, False)
        Next
    End Sub

    ' A setting of the test run; Nothing removes it, so that it reads as its default.
    Public Sub Ustaw(ByVal Nazwa As String, ByVal Wartosc As String)
        JK_Rejestry.Rejestr_Program = "JKMagazyn3.Tests"
        Using K = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\JK_Bibliotekax_4\" & JK_Rejestry.Rejestr_Program)
            If Wartosc Is Nothing Then K.DeleteValue(Nazwa, False) Else K.SetValue(Nazwa, Wartosc)
        End Using
    End Sub

    ' A new default instance of Form1, started and shown as the program starts it.
    Public Function Formatka() As Form1
        Ustawienia()
        Global.JK_Magazyn3.My.MyProject.Forms.Form1 = Nothing
        Dim F As Form1 = Global.JK_Magazyn3.My.MyProject.Forms.Form1
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ' Logged in as ADMIN, on the document choice screen.
    Public Function Zalogowana() As Form1
        Dim F = Formatka()
        F.ComboBox_Logowanie_Operator.SelectedIndex = F.ComboBox_Logowanie_Operator.FindStringExact("[ADMIN] Administrator")
        F.TextBox_Logowanie_haslo.Text = "admin"
        F.Button_Zaloguj.PerformClick()
        Return F
    End Function

    ' The title the screen shows in the band above the panels.
    Public Function Tytul(ByVal F As Form) As String
        Return F.Controls.Find("Label_Tytul", True)(0).Text
    End Function

    ' A key pressed in a control, through the control's own KeyDown.
    Public Sub Klawisz(ByVal C As Control, ByVal K As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(C, {New KeyEventArgs(K)})
        Application.DoEvents()
    End Sub

    ' The text of the last message that Odpowiedz answered.
    Public Komunikat As String

    ' Runs an action that opens JK_Komunikat, answers it with the button of that number and
    ' returns the message's text ("" when no message came).
    Public Function Odpowiedz(ByVal Przycisk As Integer, ByVal Akcja As Action) As String
        Komunikat = ""
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               If Module_Komunikat.JK_Komunikat_Formatka Is Nothing Then Exit Sub
                               T.Stop()
                               Komunikat = Module_Komunikat.JK_Komunikat_Formatka.Controls.Find("Label_Tekst", True)(0).Text
                               CType(Module_Komunikat.JK_Komunikat_Formatka.Controls.Find("Button" & Przycisk, True)(0), Button).PerformClick()
                           End Sub
        T.Start()
        Akcja()
        T.Stop()
        Return Komunikat
    End Function

    ' The text of the status strip.
    Public Function Status(ByVal F As Form) As String
        Return CType(F.Controls.Find("SS_Dolny", True)(0), StatusStrip).Items(0).Text
    End Function

    ' The buffer number of the document being made.
    Public Function Numer_Bufora(ByVal F As Form1) As Integer
        Return GetType(Form1).GetField("_Nowy_Dokument_ID", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
    End Function

    ' Selects the grid's row whose cell in that column holds the text, as a click on it does.
    Public Sub Wybierz_Wiersz(ByVal G As DataGridView, ByVal Kolumna As String, ByVal Tekst As String)
        G.CurrentCell = G.Rows.Cast(Of DataGridViewRow).First(Function(W) W.Cells(Kolumna).Value.ToString.Contains(Tekst)).Cells(Kolumna)
        Application.DoEvents()
    End Sub

    ' Logged in, a new document of that kind for the contractor with that code, on the document screen.
    Public Function Dokument(ByVal Rodzaj As String, ByVal Kontrahent As String) As Form1
        Dim F = Zalogowana()
        CType(F.Controls.Find("Button_Nowy_" & Rodzaj, True)(0), Button).PerformClick()
        Wybierz_Wiersz(F.DGV_KNT, "DGV_KNT_KOD", Kontrahent)
        F.Button_KNT_Wybierz.PerformClick()
        Return F
    End Function

    ' A line added on the document screen: the goods with that code, quantity and bonus.
    Public Sub Dodaj_Pozycje(ByVal F As Form1, ByVal Towar As String, ByVal Ilosc As Decimal, ByVal Bonus As Decimal)
        Wybierz_Wiersz(F.DGV_Towary, "DGV_Towary_Towar", "[" & Towar & "]")
        F.NumericUpDown_DOK_Ilosc.Value = Ilosc
        F.NumericUpDown_DOK_Bonus.Value = Bonus
        F.Button_DOK_Dodaj.PerformClick()
    End Sub

    ' Rows of the test database.
    Public Function Baza(ByVal Pola As String, ByVal Tabela As String, ByVal Warunek As String) As DataTable
        Return Module_JK_Tabele.Tabela_Select(Pola, Tabela, Warunek)
    End Function
End Module
