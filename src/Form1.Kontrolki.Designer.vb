Partial Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    Friend WithEvents Panel_Ekran_WyborDokumentu As System.Windows.Forms.Panel
    Friend WithEvents Button_Nowy_RO As System.Windows.Forms.Button
    Friend WithEvents Button_Nowy_WZ As System.Windows.Forms.Button
    Friend WithEvents Button_Nowy_Faktura As System.Windows.Forms.Button
    Friend WithEvents Button_Nowy_Paragon As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Zmiana_Operatora As System.Windows.Forms.Button
    Friend WithEvents Panel_Logowanie As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Zaloguj As System.Windows.Forms.Button
    Friend WithEvents Button_Koniec1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Logowanie_Operator As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Logowanie_haslo As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel_Wybor_Kontrahenta As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_KNT_Wybierz As System.Windows.Forms.Button
    Friend WithEvents Button_KNT_Cofnij As System.Windows.Forms.Button
    Friend WithEvents Panel_Lista_Kontrahentow As System.Windows.Forms.Panel
    Friend WithEvents Button_KNT_Filtruj As System.Windows.Forms.Button
    Friend WithEvents TextBox_KNT_Filtr As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button_KNT_Filtruj_Kasuj As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TextBox_KNT_Adres1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_KNT_NIP As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_KNT_Nazwa2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_KNT_Nazwa1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_KNT_KOD As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown_KNT_FormaPlatnosci As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox_KNT_FormaPlatnosci As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_KNT_Adres3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_KNT_Adres2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_KNT_Adres5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_KNT_Adres4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_KNT_Nazwa3 As System.Windows.Forms.TextBox
    Friend WithEvents Button_KNT_Dodaj As System.Windows.Forms.Button

End Class
