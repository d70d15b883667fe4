Partial Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel_Ekran_WyborDokumentu = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Koniec0 = New System.Windows.Forms.Button()
        Me.Button_Nowy_Paragon = New System.Windows.Forms.Button()
        Me.Button_Nowy_WZ = New System.Windows.Forms.Button()
        Me.Button_Nowy_RO = New System.Windows.Forms.Button()
        Me.Button_Nowy_Faktura = New System.Windows.Forms.Button()
        Me.Button_Zmiana_Operatora = New System.Windows.Forms.Button()
        Me.Button_Lista_KNT = New System.Windows.Forms.Button()
        Me.Button_Lista_Towarow = New System.Windows.Forms.Button()
        Me.Panel_Logowanie = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_Logowanie_Operator_WDol = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Logowanie_Operator = New System.Windows.Forms.ComboBox()
        Me.Button_Koniec1 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Logowanie_haslo = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button_Zaloguj = New System.Windows.Forms.Button()
        Me.Panel_Wybor_Kontrahenta = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Lista_Kontrahentow = New System.Windows.Forms.Panel()
        Me.DGV_KNT = New System.Windows.Forms.DataGridView()
        Me.DGV_KNT_KntID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_KNT_KOD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_KNT_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_KNT_NIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button_KNT_Filtruj_Kasuj = New System.Windows.Forms.Button()
        Me.Button_KNT_Filtruj = New System.Windows.Forms.Button()
        Me.TextBox_KNT_Filtr = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button_KNT_Wybierz = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_KNT_FormaPlatnosci_WDol = New System.Windows.Forms.Button()
        Me.Button_KNT_FormaPlatnosci_Minus = New System.Windows.Forms.Button()
        Me.Button_KNT_FormaPlatnosci_Plus = New System.Windows.Forms.Button()
        Me.CheckBox_KNT_BlokadaPlatnosci = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button_KNT_Anuluj = New System.Windows.Forms.Button()
        Me.Button_KNT_Zapisz = New System.Windows.Forms.Button()
        Me.RadioButton_KNT_Osoba = New System.Windows.Forms.RadioButton()
        Me.RadioButton_KNT_Firma = New System.Windows.Forms.RadioButton()
        Me.Button_KNT_Dodaj = New System.Windows.Forms.Button()
        Me.TextBox_KNT_Nazwa3 = New System.Windows.Forms.TextBox()
        Me.TextBox_KNT_Adres3 = New System.Windows.Forms.TextBox()
        Me.TextBox_KNT_Adres2 = New System.Windows.Forms.TextBox()
        Me.TextBox_KNT_Adres5 = New System.Windows.Forms.TextBox()
        Me.TextBox_KNT_Adres4 = New System.Windows.Forms.TextBox()
        Me.NumericUpDown_KNT_FormaPlatnosci = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_KNT_FormaPlatnosci = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_KNT_Adres1 = New System.Windows.Forms.TextBox()
        Me.TextBox_KNT_NIP = New System.Windows.Forms.TextBox()
        Me.TextBox_KNT_Nazwa2 = New System.Windows.Forms.TextBox()
        Me.TextBox_KNT_Nazwa1 = New System.Windows.Forms.TextBox()
        Me.TextBox_KNT_KOD = New System.Windows.Forms.TextBox()
        Me.Button_KNT_Cofnij = New System.Windows.Forms.Button()
        Me.Panel_Dokument = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.DGV_Towary = New System.Windows.Forms.DataGridView()
        Me.DGV_Towary_Towar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Towary_TwrId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button_DOK_Filtruj_Kasuj = New System.Windows.Forms.Button()
        Me.Button_DOK_Filtruj = New System.Windows.Forms.Button()
        Me.TextBox_DOK_Filtr = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Button_DOK_Minus2 = New System.Windows.Forms.Button()
        Me.Button_DOK_Plus2 = New System.Windows.Forms.Button()
        Me.Button_DOK_Minus = New System.Windows.Forms.Button()
        Me.Button_DOK_Plus = New System.Windows.Forms.Button()
        Me.Label_DOK_kontrahent = New System.Windows.Forms.Label()
        Me.Button_DOK_10 = New System.Windows.Forms.Button()
        Me.Button_DOK_5 = New System.Windows.Forms.Button()
        Me.NumericUpDown_DOK_Bonus = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label_DOK_Wartosc = New System.Windows.Forms.Label()
        Me.Button_DOK_Dodaj = New System.Windows.Forms.Button()
        Me.DGV_DOK_ELEM = New System.Windows.Forms.DataGridView()
        Me.DGV_DOK_ELEM_MAG3_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ELEM_TwrID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ELEM_Kod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ELEM_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ELEM_Cena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ELEM_Ilosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DOK_ELEM_Wartosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_DOK_KasujPozycje = New System.Windows.Forms.Button()
        Me.NumericUpDown_DOK_Ilosc = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button_DOK_Zapisz = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_DOK_Cofnij_do_Kontrahent = New System.Windows.Forms.Button()
        Me.Button_DOK_Cofnij_do_Dokumentu = New System.Windows.Forms.Button()
        Me.Panel_Cennik = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Cennik_WyborDokumentu = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button_Cennik_FiltrujKasuj = New System.Windows.Forms.Button()
        Me.Button_Cennik_Filtruj = New System.Windows.Forms.Button()
        Me.TextBox_Cennik_Filtruj = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DGV_Cennik = New System.Windows.Forms.DataGridView()
        Me.DGV_Cennik_TwrId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Cennik_Kod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Cennik_EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Cennik_Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Cennik_Cena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Cennik_JM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Cennik_Stan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Cennik_Dostepne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Ekran_WyborDokumentu.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel_Logowanie.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Wybor_Kontrahenta.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel_Lista_Kontrahentow.SuspendLayout()
        CType(Me.DGV_KNT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.NumericUpDown_KNT_FormaPlatnosci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Dokument.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.DGV_Towary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.NumericUpDown_DOK_Bonus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_DOK_ELEM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_DOK_Ilosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel_Cennik.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DGV_Cennik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        _Form_Opcje.ClientSize = New System.Drawing.Size(0, 0)
        _Form_Opcje.Location = New System.Drawing.Point(-32000, -32000)
        _Form_Opcje.WindowState = System.Windows.Forms.FormWindowState.Minimized
        '
        'Panel_Ekran_WyborDokumentu
        '
        Me.Panel_Ekran_WyborDokumentu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_Ekran_WyborDokumentu.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Ekran_WyborDokumentu.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel_Ekran_WyborDokumentu.Location = New System.Drawing.Point(6, 41)
        Me.Panel_Ekran_WyborDokumentu.Name = "Panel_Ekran_WyborDokumentu"
        Me.Panel_Ekran_WyborDokumentu.Size = New System.Drawing.Size(1004, 589)
        Me.Panel_Ekran_WyborDokumentu.TabIndex = 16
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Koniec0, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Nowy_Paragon, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Nowy_WZ, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Nowy_RO, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Nowy_Faktura, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Zmiana_Operatora, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Lista_KNT, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Lista_Towarow, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1004, 589)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'Button_Koniec0
        '
        Me.Button_Koniec0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Koniec0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Koniec0.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Koniec0.Image = CType(resources.GetObject("Button_Koniec0.Image"), System.Drawing.Image)
        Me.Button_Koniec0.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Koniec0.Location = New System.Drawing.Point(3, 533)
        Me.Button_Koniec0.Name = "Button_Koniec0"
        Me.Button_Koniec0.Size = New System.Drawing.Size(496, 53)
        Me.Button_Koniec0.TabIndex = 6
        Me.Button_Koniec0.Text = "Koniec programu"
        Me.Button_Koniec0.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Koniec0.UseVisualStyleBackColor = True
        '
        'Button_Nowy_Paragon
        '
        Me.Button_Nowy_Paragon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Nowy_Paragon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Nowy_Paragon.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Nowy_Paragon.Location = New System.Drawing.Point(3, 3)
        Me.Button_Nowy_Paragon.Name = "Button_Nowy_Paragon"
        Me.Button_Nowy_Paragon.Size = New System.Drawing.Size(496, 230)
        Me.Button_Nowy_Paragon.TabIndex = 0
        Me.Button_Nowy_Paragon.Text = "Paragon" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(wraz z WZ)"
        Me.Button_Nowy_Paragon.UseVisualStyleBackColor = True
        '
        'Button_Nowy_WZ
        '
        Me.Button_Nowy_WZ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Nowy_WZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Nowy_WZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Nowy_WZ.Location = New System.Drawing.Point(3, 239)
        Me.Button_Nowy_WZ.Name = "Button_Nowy_WZ"
        Me.Button_Nowy_WZ.Size = New System.Drawing.Size(496, 230)
        Me.Button_Nowy_WZ.TabIndex = 2
        Me.Button_Nowy_WZ.Text = "WZ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wydznie zewnętrzne"
        Me.Button_Nowy_WZ.UseVisualStyleBackColor = True
        '
        'Button_Nowy_RO
        '
        Me.Button_Nowy_RO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Nowy_RO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Nowy_RO.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Nowy_RO.Location = New System.Drawing.Point(505, 239)
        Me.Button_Nowy_RO.Name = "Button_Nowy_RO"
        Me.Button_Nowy_RO.Size = New System.Drawing.Size(496, 230)
        Me.Button_Nowy_RO.TabIndex = 3
        Me.Button_Nowy_RO.Text = "RO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rezerwacja odbiorcy"
        Me.Button_Nowy_RO.UseVisualStyleBackColor = True
        '
        'Button_Nowy_Faktura
        '
        Me.Button_Nowy_Faktura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Nowy_Faktura.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Nowy_Faktura.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Nowy_Faktura.Location = New System.Drawing.Point(505, 3)
        Me.Button_Nowy_Faktura.Name = "Button_Nowy_Faktura"
        Me.Button_Nowy_Faktura.Size = New System.Drawing.Size(496, 230)
        Me.Button_Nowy_Faktura.TabIndex = 1
        Me.Button_Nowy_Faktura.Text = "Faktura sprzedaży" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(wraz z WZ)"
        Me.Button_Nowy_Faktura.UseVisualStyleBackColor = True
        '
        'Button_Zmiana_Operatora
        '
        Me.Button_Zmiana_Operatora.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Zmiana_Operatora.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zmiana_Operatora.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zmiana_Operatora.Image = My.Resources.Resources.LOGOWANIE
        Me.Button_Zmiana_Operatora.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Zmiana_Operatora.Location = New System.Drawing.Point(505, 533)
        Me.Button_Zmiana_Operatora.Name = "Button_Zmiana_Operatora"
        Me.Button_Zmiana_Operatora.Size = New System.Drawing.Size(496, 53)
        Me.Button_Zmiana_Operatora.TabIndex = 4
        Me.Button_Zmiana_Operatora.Text = "Zmiana operatora"
        Me.Button_Zmiana_Operatora.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zmiana_Operatora.UseVisualStyleBackColor = True
        '
        'Button_Lista_KNT
        '
        Me.Button_Lista_KNT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Lista_KNT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Lista_KNT.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Lista_KNT.Image = My.Resources.Resources.KONTRAHENCI
        Me.Button_Lista_KNT.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Lista_KNT.Location = New System.Drawing.Point(3, 475)
        Me.Button_Lista_KNT.Name = "Button_Lista_KNT"
        Me.Button_Lista_KNT.Size = New System.Drawing.Size(496, 52)
        Me.Button_Lista_KNT.TabIndex = 7
        Me.Button_Lista_KNT.Text = "Lista kontrahentów"
        Me.Button_Lista_KNT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Lista_KNT.UseVisualStyleBackColor = True
        '
        'Button_Lista_Towarow
        '
        Me.Button_Lista_Towarow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Lista_Towarow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Lista_Towarow.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Lista_Towarow.Image = My.Resources.Resources.ZASOBY
        Me.Button_Lista_Towarow.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Lista_Towarow.Location = New System.Drawing.Point(505, 475)
        Me.Button_Lista_Towarow.Name = "Button_Lista_Towarow"
        Me.Button_Lista_Towarow.Size = New System.Drawing.Size(496, 52)
        Me.Button_Lista_Towarow.TabIndex = 8
        Me.Button_Lista_Towarow.Text = "Lista towarów"
        Me.Button_Lista_Towarow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Lista_Towarow.UseVisualStyleBackColor = True
        '
        'Panel_Logowanie
        '
        Me.Panel_Logowanie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_Logowanie.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Logowanie.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel_Logowanie.Location = New System.Drawing.Point(6, 41)
        Me.Panel_Logowanie.Name = "Panel_Logowanie"
        Me.Panel_Logowanie.Size = New System.Drawing.Size(1004, 589)
        Me.Panel_Logowanie.TabIndex = 17
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button_Koniec1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button_Zaloguj, 1, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1004, 589)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Button_Logowanie_Operator_WDol)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ComboBox_Logowanie_Operator)
        Me.Panel2.Location = New System.Drawing.Point(505, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(496, 259)
        Me.Panel2.TabIndex = 6
        '
        'Button_Logowanie_Operator_WDol
        '
        Me.Button_Logowanie_Operator_WDol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Logowanie_Operator_WDol.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Logowanie_Operator_WDol.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Logowanie_Operator_WDol.Image = CType(resources.GetObject("Button_Logowanie_Operator_WDol.Image"), System.Drawing.Image)
        Me.Button_Logowanie_Operator_WDol.Location = New System.Drawing.Point(420, 60)
        Me.Button_Logowanie_Operator_WDol.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Button_Logowanie_Operator_WDol.Name = "Button_Logowanie_Operator_WDol"
        Me.Button_Logowanie_Operator_WDol.Size = New System.Drawing.Size(44, 39)
        Me.Button_Logowanie_Operator_WDol.TabIndex = 98
        Me.Button_Logowanie_Operator_WDol.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(32, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(432, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "( Wybierz operatora lub zeskanuj swój identyfikator )"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Operator"
        '
        'ComboBox_Logowanie_Operator
        '
        Me.ComboBox_Logowanie_Operator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Logowanie_Operator.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ComboBox_Logowanie_Operator.FormattingEnabled = True
        Me.ComboBox_Logowanie_Operator.Location = New System.Drawing.Point(35, 64)
        Me.ComboBox_Logowanie_Operator.Name = "ComboBox_Logowanie_Operator"
        Me.ComboBox_Logowanie_Operator.Size = New System.Drawing.Size(403, 33)
        Me.ComboBox_Logowanie_Operator.TabIndex = 0
        '
        'Button_Koniec1
        '
        Me.Button_Koniec1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Koniec1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Koniec1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Koniec1.Image = CType(resources.GetObject("Button_Koniec1.Image"), System.Drawing.Image)
        Me.Button_Koniec1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Koniec1.Location = New System.Drawing.Point(3, 533)
        Me.Button_Koniec1.Name = "Button_Koniec1"
        Me.Button_Koniec1.Size = New System.Drawing.Size(496, 53)
        Me.Button_Koniec1.TabIndex = 5
        Me.Button_Koniec1.Text = "Koniec programu"
        Me.Button_Koniec1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Koniec1.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.TextBox_Logowanie_haslo)
        Me.Panel3.Location = New System.Drawing.Point(505, 268)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(496, 259)
        Me.Panel3.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(32, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(432, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "( Wprowadź hasło operatora )"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Hasło"
        '
        'TextBox_Logowanie_haslo
        '
        Me.TextBox_Logowanie_haslo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Logowanie_haslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Logowanie_haslo.Location = New System.Drawing.Point(35, 64)
        Me.TextBox_Logowanie_haslo.Name = "TextBox_Logowanie_haslo"
        Me.TextBox_Logowanie_haslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox_Logowanie_haslo.Size = New System.Drawing.Size(429, 31)
        Me.TextBox_Logowanie_haslo.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.connected_data_big
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.TableLayoutPanel2.SetRowSpan(Me.PictureBox1, 2)
        Me.PictureBox1.Size = New System.Drawing.Size(496, 524)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Button_Zaloguj
        '
        Me.Button_Zaloguj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Zaloguj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zaloguj.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zaloguj.Image = My.Resources.Resources.LOGOWANIE
        Me.Button_Zaloguj.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Zaloguj.Location = New System.Drawing.Point(505, 533)
        Me.Button_Zaloguj.Name = "Button_Zaloguj"
        Me.Button_Zaloguj.Size = New System.Drawing.Size(496, 53)
        Me.Button_Zaloguj.TabIndex = 4
        Me.Button_Zaloguj.Text = "Zaloguj się"
        Me.Button_Zaloguj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Zaloguj.UseVisualStyleBackColor = True
        '
        'Panel_Wybor_Kontrahenta
        '
        Me.Panel_Wybor_Kontrahenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_Wybor_Kontrahenta.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Wybor_Kontrahenta.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel_Wybor_Kontrahenta.Location = New System.Drawing.Point(6, 41)
        Me.Panel_Wybor_Kontrahenta.Name = "Panel_Wybor_Kontrahenta"
        Me.Panel_Wybor_Kontrahenta.Size = New System.Drawing.Size(1004, 589)
        Me.Panel_Wybor_Kontrahenta.TabIndex = 18
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel_Lista_Kontrahentow, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_KNT_Wybierz, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel4, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_KNT_Cofnij, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1004, 589)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'Panel_Lista_Kontrahentow
        '
        Me.Panel_Lista_Kontrahentow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_Lista_Kontrahentow.Controls.Add(Me.DGV_KNT)
        Me.Panel_Lista_Kontrahentow.Controls.Add(Me.Label6)
        Me.Panel_Lista_Kontrahentow.Controls.Add(Me.Button_KNT_Filtruj_Kasuj)
        Me.Panel_Lista_Kontrahentow.Controls.Add(Me.Button_KNT_Filtruj)
        Me.Panel_Lista_Kontrahentow.Controls.Add(Me.TextBox_KNT_Filtr)
        Me.Panel_Lista_Kontrahentow.Controls.Add(Me.Label5)
        Me.Panel_Lista_Kontrahentow.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Lista_Kontrahentow.Name = "Panel_Lista_Kontrahentow"
        Me.TableLayoutPanel3.SetRowSpan(Me.Panel_Lista_Kontrahentow, 2)
        Me.Panel_Lista_Kontrahentow.Size = New System.Drawing.Size(496, 524)
        Me.Panel_Lista_Kontrahentow.TabIndex = 6
        '
        'DGV_KNT
        '
        Me.DGV_KNT.AccessibleName = ""
        Me.DGV_KNT.AllowUserToAddRows = False
        Me.DGV_KNT.AllowUserToDeleteRows = False
        Me.DGV_KNT.AllowUserToResizeRows = False
        Me.DGV_KNT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_KNT.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_KNT.BackgroundColor = System.Drawing.Color.White
        Me.DGV_KNT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_KNT.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_KNT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.DGV_KNT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_KNT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_KNT_KntID, Me.DGV_KNT_KOD, Me.DGV_KNT_Nazwa, Me.DGV_KNT_NIP})
        Me.DGV_KNT.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_KNT.EnableHeadersVisualStyles = False
        Me.DGV_KNT.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_KNT.Location = New System.Drawing.Point(16, 28)
        Me.DGV_KNT.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.DGV_KNT.MultiSelect = False
        Me.DGV_KNT.Name = "DGV_KNT"
        Me.DGV_KNT.ReadOnly = True
        Me.DGV_KNT.RowHeadersVisible = False
        Me.DGV_KNT.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV_KNT.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DGV_KNT.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.SandyBrown
        Me.DGV_KNT.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_KNT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_KNT.Size = New System.Drawing.Size(461, 435)
        Me.DGV_KNT.TabIndex = 87
        '
        'DGV_KNT_KntID
        '
        Me.DGV_KNT_KntID.DataPropertyName = "Knt_KntId"
        Me.DGV_KNT_KntID.HeaderText = "KNTID"
        Me.DGV_KNT_KntID.Name = "DGV_KNT_KntID"
        Me.DGV_KNT_KntID.ReadOnly = True
        Me.DGV_KNT_KntID.Visible = False
        '
        'DGV_KNT_KOD
        '
        Me.DGV_KNT_KOD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_KNT_KOD.DataPropertyName = "Knt_Kod"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_KNT_KOD.DefaultCellStyle = DataGridViewCellStyle29
        Me.DGV_KNT_KOD.FillWeight = 80.0!
        Me.DGV_KNT_KOD.HeaderText = "Kod kontrahenta"
        Me.DGV_KNT_KOD.Name = "DGV_KNT_KOD"
        Me.DGV_KNT_KOD.ReadOnly = True
        Me.DGV_KNT_KOD.Width = 101
        '
        'DGV_KNT_Nazwa
        '
        Me.DGV_KNT_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_KNT_Nazwa.DataPropertyName = "Knt_Nazwa1"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_KNT_Nazwa.DefaultCellStyle = DataGridViewCellStyle30
        Me.DGV_KNT_Nazwa.HeaderText = "Nazwa"
        Me.DGV_KNT_Nazwa.Name = "DGV_KNT_Nazwa"
        Me.DGV_KNT_Nazwa.ReadOnly = True
        '
        'DGV_KNT_NIP
        '
        Me.DGV_KNT_NIP.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_KNT_NIP.DefaultCellStyle = DataGridViewCellStyle31
        Me.DGV_KNT_NIP.HeaderText = "NIP"
        Me.DGV_KNT_NIP.Name = "DGV_KNT_NIP"
        Me.DGV_KNT_NIP.ReadOnly = True
        Me.DGV_KNT_NIP.Visible = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 469)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(197, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Filtruj kontrahentów (kod, nazwa lub nip)"
        '
        'Button_KNT_Filtruj_Kasuj
        '
        Me.Button_KNT_Filtruj_Kasuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_Filtruj_Kasuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_Filtruj_Kasuj.Enabled = False
        Me.Button_KNT_Filtruj_Kasuj.Image = CType(resources.GetObject("Button_KNT_Filtruj_Kasuj.Image"), System.Drawing.Image)
        Me.Button_KNT_Filtruj_Kasuj.Location = New System.Drawing.Point(432, 471)
        Me.Button_KNT_Filtruj_Kasuj.Name = "Button_KNT_Filtruj_Kasuj"
        Me.Button_KNT_Filtruj_Kasuj.Size = New System.Drawing.Size(45, 45)
        Me.Button_KNT_Filtruj_Kasuj.TabIndex = 4
        Me.Button_KNT_Filtruj_Kasuj.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_KNT_Filtruj_Kasuj.UseVisualStyleBackColor = True
        '
        'Button_KNT_Filtruj
        '
        Me.Button_KNT_Filtruj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_Filtruj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_Filtruj.Enabled = False
        Me.Button_KNT_Filtruj.Image = CType(resources.GetObject("Button_KNT_Filtruj.Image"), System.Drawing.Image)
        Me.Button_KNT_Filtruj.Location = New System.Drawing.Point(381, 471)
        Me.Button_KNT_Filtruj.Name = "Button_KNT_Filtruj"
        Me.Button_KNT_Filtruj.Size = New System.Drawing.Size(45, 45)
        Me.Button_KNT_Filtruj.TabIndex = 3
        Me.Button_KNT_Filtruj.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_KNT_Filtruj.UseVisualStyleBackColor = True
        '
        'TextBox_KNT_Filtr
        '
        Me.TextBox_KNT_Filtr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_Filtr.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_Filtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_Filtr.Location = New System.Drawing.Point(16, 485)
        Me.TextBox_KNT_Filtr.Name = "TextBox_KNT_Filtr"
        Me.TextBox_KNT_Filtr.Size = New System.Drawing.Size(359, 31)
        Me.TextBox_KNT_Filtr.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Lista kontrahentów"
        '
        'Button_KNT_Wybierz
        '
        Me.Button_KNT_Wybierz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_Wybierz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_Wybierz.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_KNT_Wybierz.Image = CType(resources.GetObject("Button_KNT_Wybierz.Image"), System.Drawing.Image)
        Me.Button_KNT_Wybierz.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_KNT_Wybierz.Location = New System.Drawing.Point(505, 533)
        Me.Button_KNT_Wybierz.Name = "Button_KNT_Wybierz"
        Me.Button_KNT_Wybierz.Size = New System.Drawing.Size(496, 53)
        Me.Button_KNT_Wybierz.TabIndex = 4
        Me.Button_KNT_Wybierz.Text = "Wybierz"
        Me.Button_KNT_Wybierz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_KNT_Wybierz.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.Button_KNT_FormaPlatnosci_WDol)
        Me.Panel4.Controls.Add(Me.Button_KNT_FormaPlatnosci_Minus)
        Me.Panel4.Controls.Add(Me.Button_KNT_FormaPlatnosci_Plus)
        Me.Panel4.Controls.Add(Me.CheckBox_KNT_BlokadaPlatnosci)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Controls.Add(Me.Button_KNT_Anuluj)
        Me.Panel4.Controls.Add(Me.Button_KNT_Zapisz)
        Me.Panel4.Controls.Add(Me.RadioButton_KNT_Osoba)
        Me.Panel4.Controls.Add(Me.RadioButton_KNT_Firma)
        Me.Panel4.Controls.Add(Me.Button_KNT_Dodaj)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_Nazwa3)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_Adres3)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_Adres2)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_Adres5)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_Adres4)
        Me.Panel4.Controls.Add(Me.NumericUpDown_KNT_FormaPlatnosci)
        Me.Panel4.Controls.Add(Me.ComboBox_KNT_FormaPlatnosci)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_Adres1)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_NIP)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_Nazwa2)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_Nazwa1)
        Me.Panel4.Controls.Add(Me.TextBox_KNT_KOD)
        Me.Panel4.Location = New System.Drawing.Point(505, 3)
        Me.Panel4.Name = "Panel4"
        Me.TableLayoutPanel3.SetRowSpan(Me.Panel4, 2)
        Me.Panel4.Size = New System.Drawing.Size(496, 524)
        Me.Panel4.TabIndex = 7
        '
        'Button_KNT_FormaPlatnosci_WDol
        '
        Me.Button_KNT_FormaPlatnosci_WDol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_FormaPlatnosci_WDol.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_FormaPlatnosci_WDol.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_KNT_FormaPlatnosci_WDol.Image = CType(resources.GetObject("Button_KNT_FormaPlatnosci_WDol.Image"), System.Drawing.Image)
        Me.Button_KNT_FormaPlatnosci_WDol.Location = New System.Drawing.Point(290, 387)
        Me.Button_KNT_FormaPlatnosci_WDol.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Button_KNT_FormaPlatnosci_WDol.Name = "Button_KNT_FormaPlatnosci_WDol"
        Me.Button_KNT_FormaPlatnosci_WDol.Size = New System.Drawing.Size(44, 39)
        Me.Button_KNT_FormaPlatnosci_WDol.TabIndex = 97
        Me.Button_KNT_FormaPlatnosci_WDol.UseVisualStyleBackColor = True
        '
        'Button_KNT_FormaPlatnosci_Minus
        '
        Me.Button_KNT_FormaPlatnosci_Minus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_FormaPlatnosci_Minus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_FormaPlatnosci_Minus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_KNT_FormaPlatnosci_Minus.Location = New System.Drawing.Point(436, 387)
        Me.Button_KNT_FormaPlatnosci_Minus.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_KNT_FormaPlatnosci_Minus.Name = "Button_KNT_FormaPlatnosci_Minus"
        Me.Button_KNT_FormaPlatnosci_Minus.Size = New System.Drawing.Size(44, 39)
        Me.Button_KNT_FormaPlatnosci_Minus.TabIndex = 96
        Me.Button_KNT_FormaPlatnosci_Minus.Text = "-"
        Me.Button_KNT_FormaPlatnosci_Minus.UseVisualStyleBackColor = True
        '
        'Button_KNT_FormaPlatnosci_Plus
        '
        Me.Button_KNT_FormaPlatnosci_Plus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_FormaPlatnosci_Plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_FormaPlatnosci_Plus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_KNT_FormaPlatnosci_Plus.Location = New System.Drawing.Point(392, 387)
        Me.Button_KNT_FormaPlatnosci_Plus.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Button_KNT_FormaPlatnosci_Plus.Name = "Button_KNT_FormaPlatnosci_Plus"
        Me.Button_KNT_FormaPlatnosci_Plus.Size = New System.Drawing.Size(44, 39)
        Me.Button_KNT_FormaPlatnosci_Plus.TabIndex = 95
        Me.Button_KNT_FormaPlatnosci_Plus.Text = "+"
        Me.Button_KNT_FormaPlatnosci_Plus.UseVisualStyleBackColor = True
        '
        'CheckBox_KNT_BlokadaPlatnosci
        '
        Me.CheckBox_KNT_BlokadaPlatnosci.AutoSize = True
        Me.CheckBox_KNT_BlokadaPlatnosci.Enabled = False
        Me.CheckBox_KNT_BlokadaPlatnosci.Location = New System.Drawing.Point(21, 428)
        Me.CheckBox_KNT_BlokadaPlatnosci.Name = "CheckBox_KNT_BlokadaPlatnosci"
        Me.CheckBox_KNT_BlokadaPlatnosci.Size = New System.Drawing.Size(381, 17)
        Me.CheckBox_KNT_BlokadaPlatnosci.TabIndex = 29
        Me.CheckBox_KNT_BlokadaPlatnosci.Text = "Blokada zmiany formy płatności (operator nie może zmienić formy płatności)"
        Me.CheckBox_KNT_BlokadaPlatnosci.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(417, 288)
        Me.Label16.Margin = New System.Windows.Forms.Padding(0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(18, 25)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "/"
        '
        'Button_KNT_Anuluj
        '
        Me.Button_KNT_Anuluj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_Anuluj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_Anuluj.Enabled = False
        Me.Button_KNT_Anuluj.Image = CType(resources.GetObject("Button_KNT_Anuluj.Image"), System.Drawing.Image)
        Me.Button_KNT_Anuluj.Location = New System.Drawing.Point(333, 471)
        Me.Button_KNT_Anuluj.Name = "Button_KNT_Anuluj"
        Me.Button_KNT_Anuluj.Size = New System.Drawing.Size(45, 45)
        Me.Button_KNT_Anuluj.TabIndex = 27
        Me.Button_KNT_Anuluj.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_KNT_Anuluj.UseVisualStyleBackColor = True
        '
        'Button_KNT_Zapisz
        '
        Me.Button_KNT_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_Zapisz.Enabled = False
        Me.Button_KNT_Zapisz.Image = CType(resources.GetObject("Button_KNT_Zapisz.Image"), System.Drawing.Image)
        Me.Button_KNT_Zapisz.Location = New System.Drawing.Point(384, 471)
        Me.Button_KNT_Zapisz.Name = "Button_KNT_Zapisz"
        Me.Button_KNT_Zapisz.Size = New System.Drawing.Size(45, 45)
        Me.Button_KNT_Zapisz.TabIndex = 26
        Me.Button_KNT_Zapisz.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_KNT_Zapisz.UseVisualStyleBackColor = True
        '
        'RadioButton_KNT_Osoba
        '
        Me.RadioButton_KNT_Osoba.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadioButton_KNT_Osoba.AutoSize = True
        Me.RadioButton_KNT_Osoba.Enabled = False
        Me.RadioButton_KNT_Osoba.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton_KNT_Osoba.Location = New System.Drawing.Point(278, 193)
        Me.RadioButton_KNT_Osoba.Name = "RadioButton_KNT_Osoba"
        Me.RadioButton_KNT_Osoba.Size = New System.Drawing.Size(186, 29)
        Me.RadioButton_KNT_Osoba.TabIndex = 25
        Me.RadioButton_KNT_Osoba.Text = "Osoba prywatna"
        Me.RadioButton_KNT_Osoba.UseVisualStyleBackColor = True
        '
        'RadioButton_KNT_Firma
        '
        Me.RadioButton_KNT_Firma.AutoSize = True
        Me.RadioButton_KNT_Firma.Checked = True
        Me.RadioButton_KNT_Firma.Enabled = False
        Me.RadioButton_KNT_Firma.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.RadioButton_KNT_Firma.Location = New System.Drawing.Point(114, 193)
        Me.RadioButton_KNT_Firma.Name = "RadioButton_KNT_Firma"
        Me.RadioButton_KNT_Firma.Size = New System.Drawing.Size(84, 29)
        Me.RadioButton_KNT_Firma.TabIndex = 24
        Me.RadioButton_KNT_Firma.TabStop = True
        Me.RadioButton_KNT_Firma.Text = "Firma"
        Me.RadioButton_KNT_Firma.UseVisualStyleBackColor = True
        '
        'Button_KNT_Dodaj
        '
        Me.Button_KNT_Dodaj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_Dodaj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_Dodaj.Image = CType(resources.GetObject("Button_KNT_Dodaj.Image"), System.Drawing.Image)
        Me.Button_KNT_Dodaj.Location = New System.Drawing.Point(435, 471)
        Me.Button_KNT_Dodaj.Name = "Button_KNT_Dodaj"
        Me.Button_KNT_Dodaj.Size = New System.Drawing.Size(45, 45)
        Me.Button_KNT_Dodaj.TabIndex = 23
        Me.Button_KNT_Dodaj.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_KNT_Dodaj.UseVisualStyleBackColor = True
        '
        'TextBox_KNT_Nazwa3
        '
        Me.TextBox_KNT_Nazwa3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_Nazwa3.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_Nazwa3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_Nazwa3.Location = New System.Drawing.Point(79, 152)
        Me.TextBox_KNT_Nazwa3.Name = "TextBox_KNT_Nazwa3"
        Me.TextBox_KNT_Nazwa3.ReadOnly = True
        Me.TextBox_KNT_Nazwa3.Size = New System.Drawing.Size(401, 31)
        Me.TextBox_KNT_Nazwa3.TabIndex = 22
        '
        'TextBox_KNT_Adres3
        '
        Me.TextBox_KNT_Adres3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_Adres3.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_Adres3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_Adres3.Location = New System.Drawing.Point(436, 285)
        Me.TextBox_KNT_Adres3.Name = "TextBox_KNT_Adres3"
        Me.TextBox_KNT_Adres3.ReadOnly = True
        Me.TextBox_KNT_Adres3.Size = New System.Drawing.Size(44, 31)
        Me.TextBox_KNT_Adres3.TabIndex = 21
        '
        'TextBox_KNT_Adres2
        '
        Me.TextBox_KNT_Adres2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_Adres2.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_Adres2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_Adres2.Location = New System.Drawing.Point(370, 285)
        Me.TextBox_KNT_Adres2.Name = "TextBox_KNT_Adres2"
        Me.TextBox_KNT_Adres2.ReadOnly = True
        Me.TextBox_KNT_Adres2.Size = New System.Drawing.Size(44, 31)
        Me.TextBox_KNT_Adres2.TabIndex = 20
        '
        'TextBox_KNT_Adres5
        '
        Me.TextBox_KNT_Adres5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_Adres5.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_Adres5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_Adres5.Location = New System.Drawing.Point(180, 322)
        Me.TextBox_KNT_Adres5.Name = "TextBox_KNT_Adres5"
        Me.TextBox_KNT_Adres5.ReadOnly = True
        Me.TextBox_KNT_Adres5.Size = New System.Drawing.Size(300, 31)
        Me.TextBox_KNT_Adres5.TabIndex = 19
        '
        'TextBox_KNT_Adres4
        '
        Me.TextBox_KNT_Adres4.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_Adres4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_Adres4.Location = New System.Drawing.Point(79, 322)
        Me.TextBox_KNT_Adres4.Name = "TextBox_KNT_Adres4"
        Me.TextBox_KNT_Adres4.ReadOnly = True
        Me.TextBox_KNT_Adres4.Size = New System.Drawing.Size(95, 31)
        Me.TextBox_KNT_Adres4.TabIndex = 18
        Me.TextBox_KNT_Adres4.Text = "00-000"
        '
        'NumericUpDown_KNT_FormaPlatnosci
        '
        Me.NumericUpDown_KNT_FormaPlatnosci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_KNT_FormaPlatnosci.BackColor = System.Drawing.Color.White
        Me.NumericUpDown_KNT_FormaPlatnosci.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_KNT_FormaPlatnosci.Location = New System.Drawing.Point(337, 392)
        Me.NumericUpDown_KNT_FormaPlatnosci.Name = "NumericUpDown_KNT_FormaPlatnosci"
        Me.NumericUpDown_KNT_FormaPlatnosci.Size = New System.Drawing.Size(73, 31)
        Me.NumericUpDown_KNT_FormaPlatnosci.TabIndex = 17
        Me.NumericUpDown_KNT_FormaPlatnosci.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox_KNT_FormaPlatnosci
        '
        Me.ComboBox_KNT_FormaPlatnosci.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_KNT_FormaPlatnosci.BackColor = System.Drawing.Color.White
        Me.ComboBox_KNT_FormaPlatnosci.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_KNT_FormaPlatnosci.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ComboBox_KNT_FormaPlatnosci.FormattingEnabled = True
        Me.ComboBox_KNT_FormaPlatnosci.Location = New System.Drawing.Point(132, 391)
        Me.ComboBox_KNT_FormaPlatnosci.Name = "ComboBox_KNT_FormaPlatnosci"
        Me.ComboBox_KNT_FormaPlatnosci.Size = New System.Drawing.Size(176, 33)
        Me.ComboBox_KNT_FormaPlatnosci.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 297)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Adres"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(18, 388)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 33)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Forma płatności" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "do tego dokumentu"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 248)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "NIP"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Nazwa"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Kod"
        '
        'TextBox_KNT_Adres1
        '
        Me.TextBox_KNT_Adres1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_Adres1.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_Adres1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_Adres1.Location = New System.Drawing.Point(79, 285)
        Me.TextBox_KNT_Adres1.Name = "TextBox_KNT_Adres1"
        Me.TextBox_KNT_Adres1.ReadOnly = True
        Me.TextBox_KNT_Adres1.Size = New System.Drawing.Size(285, 31)
        Me.TextBox_KNT_Adres1.TabIndex = 7
        '
        'TextBox_KNT_NIP
        '
        Me.TextBox_KNT_NIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_NIP.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_NIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_NIP.Location = New System.Drawing.Point(79, 236)
        Me.TextBox_KNT_NIP.Name = "TextBox_KNT_NIP"
        Me.TextBox_KNT_NIP.ReadOnly = True
        Me.TextBox_KNT_NIP.Size = New System.Drawing.Size(401, 31)
        Me.TextBox_KNT_NIP.TabIndex = 6
        '
        'TextBox_KNT_Nazwa2
        '
        Me.TextBox_KNT_Nazwa2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_Nazwa2.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_Nazwa2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_Nazwa2.Location = New System.Drawing.Point(79, 115)
        Me.TextBox_KNT_Nazwa2.Name = "TextBox_KNT_Nazwa2"
        Me.TextBox_KNT_Nazwa2.ReadOnly = True
        Me.TextBox_KNT_Nazwa2.Size = New System.Drawing.Size(401, 31)
        Me.TextBox_KNT_Nazwa2.TabIndex = 5
        '
        'TextBox_KNT_Nazwa1
        '
        Me.TextBox_KNT_Nazwa1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_Nazwa1.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_Nazwa1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_Nazwa1.Location = New System.Drawing.Point(79, 78)
        Me.TextBox_KNT_Nazwa1.Name = "TextBox_KNT_Nazwa1"
        Me.TextBox_KNT_Nazwa1.ReadOnly = True
        Me.TextBox_KNT_Nazwa1.Size = New System.Drawing.Size(401, 31)
        Me.TextBox_KNT_Nazwa1.TabIndex = 4
        '
        'TextBox_KNT_KOD
        '
        Me.TextBox_KNT_KOD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KNT_KOD.BackColor = System.Drawing.Color.White
        Me.TextBox_KNT_KOD.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_KNT_KOD.Location = New System.Drawing.Point(79, 30)
        Me.TextBox_KNT_KOD.Name = "TextBox_KNT_KOD"
        Me.TextBox_KNT_KOD.ReadOnly = True
        Me.TextBox_KNT_KOD.Size = New System.Drawing.Size(401, 31)
        Me.TextBox_KNT_KOD.TabIndex = 3
        '
        'Button_KNT_Cofnij
        '
        Me.Button_KNT_Cofnij.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_KNT_Cofnij.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_KNT_Cofnij.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_KNT_Cofnij.Image = CType(resources.GetObject("Button_KNT_Cofnij.Image"), System.Drawing.Image)
        Me.Button_KNT_Cofnij.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_KNT_Cofnij.Location = New System.Drawing.Point(3, 533)
        Me.Button_KNT_Cofnij.Name = "Button_KNT_Cofnij"
        Me.Button_KNT_Cofnij.Size = New System.Drawing.Size(496, 53)
        Me.Button_KNT_Cofnij.TabIndex = 5
        Me.Button_KNT_Cofnij.Text = "Wybór dokumentu"
        Me.Button_KNT_Cofnij.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_KNT_Cofnij.UseVisualStyleBackColor = True
        '
        'Panel_Dokument
        '
        Me.Panel_Dokument.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_Dokument.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Dokument.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel_Dokument.Location = New System.Drawing.Point(6, 41)
        Me.Panel_Dokument.Name = "Panel_Dokument"
        Me.Panel_Dokument.Size = New System.Drawing.Size(1004, 589)
        Me.Panel_Dokument.TabIndex = 19
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.86026!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.13974!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel7, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button_DOK_Zapisz, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1004, 589)
        Me.TableLayoutPanel4.TabIndex = 4
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.DGV_Towary)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Button_DOK_Filtruj_Kasuj)
        Me.Panel6.Controls.Add(Me.Button_DOK_Filtruj)
        Me.Panel6.Controls.Add(Me.TextBox_DOK_Filtr)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.TableLayoutPanel4.SetRowSpan(Me.Panel6, 2)
        Me.Panel6.Size = New System.Drawing.Size(323, 524)
        Me.Panel6.TabIndex = 6
        '
        'DGV_Towary
        '
        Me.DGV_Towary.AccessibleName = ""
        Me.DGV_Towary.AllowUserToAddRows = False
        Me.DGV_Towary.AllowUserToDeleteRows = False
        Me.DGV_Towary.AllowUserToResizeColumns = False
        Me.DGV_Towary.AllowUserToResizeRows = False
        Me.DGV_Towary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_Towary.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_Towary.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Towary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Towary.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DGV_Towary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Towary.ColumnHeadersVisible = False
        Me.DGV_Towary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Towary_Towar, Me.DGV_Towary_TwrId})
        Me.DGV_Towary.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Towary.EnableHeadersVisualStyles = False
        Me.DGV_Towary.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Towary.Location = New System.Drawing.Point(0, 28)
        Me.DGV_Towary.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.DGV_Towary.MultiSelect = False
        Me.DGV_Towary.Name = "DGV_Towary"
        Me.DGV_Towary.ReadOnly = True
        Me.DGV_Towary.RowHeadersVisible = False
        Me.DGV_Towary.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV_Towary.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DGV_Towary.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.SandyBrown
        Me.DGV_Towary.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Towary.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Towary.Size = New System.Drawing.Size(323, 427)
        Me.DGV_Towary.TabIndex = 87
        '
        'DGV_Towary_Towar
        '
        Me.DGV_Towary_Towar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Towary_Towar.DataPropertyName = "Towary"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Towary_Towar.DefaultCellStyle = DataGridViewCellStyle33
        Me.DGV_Towary_Towar.HeaderText = "Towar"
        Me.DGV_Towary_Towar.Name = "DGV_Towary_Towar"
        Me.DGV_Towary_Towar.ReadOnly = True
        '
        'DGV_Towary_TwrId
        '
        Me.DGV_Towary_TwrId.DataPropertyName = "Twr_TwrId"
        Me.DGV_Towary_TwrId.HeaderText = "TwrId"
        Me.DGV_Towary_TwrId.Name = "DGV_Towary_TwrId"
        Me.DGV_Towary_TwrId.ReadOnly = True
        Me.DGV_Towary_TwrId.Visible = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 460)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(171, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Filtruj towary (EAN, kod lub nazwa)"
        '
        'Button_DOK_Filtruj_Kasuj
        '
        Me.Button_DOK_Filtruj_Kasuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Filtruj_Kasuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Filtruj_Kasuj.Enabled = False
        Me.Button_DOK_Filtruj_Kasuj.Image = CType(resources.GetObject("Button_DOK_Filtruj_Kasuj.Image"), System.Drawing.Image)
        Me.Button_DOK_Filtruj_Kasuj.Location = New System.Drawing.Point(275, 471)
        Me.Button_DOK_Filtruj_Kasuj.Name = "Button_DOK_Filtruj_Kasuj"
        Me.Button_DOK_Filtruj_Kasuj.Size = New System.Drawing.Size(45, 45)
        Me.Button_DOK_Filtruj_Kasuj.TabIndex = 4
        Me.Button_DOK_Filtruj_Kasuj.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_DOK_Filtruj_Kasuj.UseVisualStyleBackColor = True
        '
        'Button_DOK_Filtruj
        '
        Me.Button_DOK_Filtruj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Filtruj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Filtruj.Enabled = False
        Me.Button_DOK_Filtruj.Image = CType(resources.GetObject("Button_DOK_Filtruj.Image"), System.Drawing.Image)
        Me.Button_DOK_Filtruj.Location = New System.Drawing.Point(224, 471)
        Me.Button_DOK_Filtruj.Name = "Button_DOK_Filtruj"
        Me.Button_DOK_Filtruj.Size = New System.Drawing.Size(45, 45)
        Me.Button_DOK_Filtruj.TabIndex = 3
        Me.Button_DOK_Filtruj.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_DOK_Filtruj.UseVisualStyleBackColor = True
        '
        'TextBox_DOK_Filtr
        '
        Me.TextBox_DOK_Filtr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_DOK_Filtr.BackColor = System.Drawing.Color.White
        Me.TextBox_DOK_Filtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_DOK_Filtr.Location = New System.Drawing.Point(3, 476)
        Me.TextBox_DOK_Filtr.Name = "TextBox_DOK_Filtr"
        Me.TextBox_DOK_Filtr.Size = New System.Drawing.Size(215, 31)
        Me.TextBox_DOK_Filtr.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Lista towarów"
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Button_DOK_Minus2)
        Me.Panel7.Controls.Add(Me.Button_DOK_Plus2)
        Me.Panel7.Controls.Add(Me.Button_DOK_Minus)
        Me.Panel7.Controls.Add(Me.Button_DOK_Plus)
        Me.Panel7.Controls.Add(Me.Label_DOK_kontrahent)
        Me.Panel7.Controls.Add(Me.Button_DOK_10)
        Me.Panel7.Controls.Add(Me.Button_DOK_5)
        Me.Panel7.Controls.Add(Me.NumericUpDown_DOK_Bonus)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.Label_DOK_Wartosc)
        Me.Panel7.Controls.Add(Me.Button_DOK_Dodaj)
        Me.Panel7.Controls.Add(Me.DGV_DOK_ELEM)
        Me.Panel7.Controls.Add(Me.Button_DOK_KasujPozycje)
        Me.Panel7.Controls.Add(Me.NumericUpDown_DOK_Ilosc)
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Location = New System.Drawing.Point(332, 3)
        Me.Panel7.Name = "Panel7"
        Me.TableLayoutPanel4.SetRowSpan(Me.Panel7, 2)
        Me.Panel7.Size = New System.Drawing.Size(669, 524)
        Me.Panel7.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 13)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "Kontrahent:"
        '
        'Button_DOK_Minus2
        '
        Me.Button_DOK_Minus2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Minus2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Minus2.Enabled = False
        Me.Button_DOK_Minus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_Minus2.Location = New System.Drawing.Point(622, 419)
        Me.Button_DOK_Minus2.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_DOK_Minus2.Name = "Button_DOK_Minus2"
        Me.Button_DOK_Minus2.Size = New System.Drawing.Size(44, 39)
        Me.Button_DOK_Minus2.TabIndex = 96
        Me.Button_DOK_Minus2.Text = "-"
        Me.Button_DOK_Minus2.UseVisualStyleBackColor = True
        '
        'Button_DOK_Plus2
        '
        Me.Button_DOK_Plus2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Plus2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Plus2.Enabled = False
        Me.Button_DOK_Plus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_Plus2.Location = New System.Drawing.Point(578, 419)
        Me.Button_DOK_Plus2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Button_DOK_Plus2.Name = "Button_DOK_Plus2"
        Me.Button_DOK_Plus2.Size = New System.Drawing.Size(44, 39)
        Me.Button_DOK_Plus2.TabIndex = 95
        Me.Button_DOK_Plus2.Text = "+"
        Me.Button_DOK_Plus2.UseVisualStyleBackColor = True
        '
        'Button_DOK_Minus
        '
        Me.Button_DOK_Minus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Minus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Minus.Enabled = False
        Me.Button_DOK_Minus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_Minus.Location = New System.Drawing.Point(212, 419)
        Me.Button_DOK_Minus.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_DOK_Minus.Name = "Button_DOK_Minus"
        Me.Button_DOK_Minus.Size = New System.Drawing.Size(44, 39)
        Me.Button_DOK_Minus.TabIndex = 94
        Me.Button_DOK_Minus.Text = "-"
        Me.Button_DOK_Minus.UseVisualStyleBackColor = True
        '
        'Button_DOK_Plus
        '
        Me.Button_DOK_Plus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Plus.Enabled = False
        Me.Button_DOK_Plus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_Plus.Location = New System.Drawing.Point(168, 419)
        Me.Button_DOK_Plus.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Button_DOK_Plus.Name = "Button_DOK_Plus"
        Me.Button_DOK_Plus.Size = New System.Drawing.Size(44, 39)
        Me.Button_DOK_Plus.TabIndex = 93
        Me.Button_DOK_Plus.Text = "+"
        Me.Button_DOK_Plus.UseVisualStyleBackColor = True
        '
        'Label_DOK_kontrahent
        '
        Me.Label_DOK_kontrahent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_DOK_kontrahent.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_DOK_kontrahent.Location = New System.Drawing.Point(71, 3)
        Me.Label_DOK_kontrahent.Name = "Label_DOK_kontrahent"
        Me.Label_DOK_kontrahent.Size = New System.Drawing.Size(283, 25)
        Me.Label_DOK_kontrahent.TabIndex = 92
        Me.Label_DOK_kontrahent.Text = "KNT"
        Me.Label_DOK_kontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_DOK_10
        '
        Me.Button_DOK_10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_10.Enabled = False
        Me.Button_DOK_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_10.Location = New System.Drawing.Point(360, 419)
        Me.Button_DOK_10.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_DOK_10.Name = "Button_DOK_10"
        Me.Button_DOK_10.Size = New System.Drawing.Size(81, 39)
        Me.Button_DOK_10.TabIndex = 91
        Me.Button_DOK_10.Text = "+ 10"
        Me.Button_DOK_10.UseVisualStyleBackColor = True
        '
        'Button_DOK_5
        '
        Me.Button_DOK_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_5.Enabled = False
        Me.Button_DOK_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_5.Location = New System.Drawing.Point(279, 419)
        Me.Button_DOK_5.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Button_DOK_5.Name = "Button_DOK_5"
        Me.Button_DOK_5.Size = New System.Drawing.Size(81, 39)
        Me.Button_DOK_5.TabIndex = 90
        Me.Button_DOK_5.Text = "+ 5"
        Me.Button_DOK_5.UseVisualStyleBackColor = True
        '
        'NumericUpDown_DOK_Bonus
        '
        Me.NumericUpDown_DOK_Bonus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_DOK_Bonus.BackColor = System.Drawing.Color.White
        Me.NumericUpDown_DOK_Bonus.DecimalPlaces = 4
        Me.NumericUpDown_DOK_Bonus.Enabled = False
        Me.NumericUpDown_DOK_Bonus.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_DOK_Bonus.Location = New System.Drawing.Point(445, 419)
        Me.NumericUpDown_DOK_Bonus.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.NumericUpDown_DOK_Bonus.Name = "NumericUpDown_DOK_Bonus"
        Me.NumericUpDown_DOK_Bonus.Size = New System.Drawing.Size(153, 38)
        Me.NumericUpDown_DOK_Bonus.TabIndex = 89
        Me.NumericUpDown_DOK_Bonus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(295, 403)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(181, 13)
        Me.Label17.TabIndex = 88
        Me.Label17.Text = "Bonus dodawany do wagi towaru [%]"
        '
        'Label_DOK_Wartosc
        '
        Me.Label_DOK_Wartosc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_DOK_Wartosc.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label_DOK_Wartosc.Location = New System.Drawing.Point(360, 3)
        Me.Label_DOK_Wartosc.Name = "Label_DOK_Wartosc"
        Me.Label_DOK_Wartosc.Size = New System.Drawing.Size(306, 25)
        Me.Label_DOK_Wartosc.TabIndex = 87
        Me.Label_DOK_Wartosc.Text = "Do zapłaty: 123,45 brutto"
        Me.Label_DOK_Wartosc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_DOK_Dodaj
        '
        Me.Button_DOK_Dodaj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Dodaj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Dodaj.Enabled = False
        Me.Button_DOK_Dodaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_Dodaj.Image = CType(resources.GetObject("Button_DOK_Dodaj.Image"), System.Drawing.Image)
        Me.Button_DOK_Dodaj.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_DOK_Dodaj.Location = New System.Drawing.Point(3, 471)
        Me.Button_DOK_Dodaj.Name = "Button_DOK_Dodaj"
        Me.Button_DOK_Dodaj.Size = New System.Drawing.Size(612, 45)
        Me.Button_DOK_Dodaj.TabIndex = 27
        Me.Button_DOK_Dodaj.Text = "Dodaj pozycję do dokumentu"
        Me.Button_DOK_Dodaj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_DOK_Dodaj.UseVisualStyleBackColor = True
        '
        'DGV_DOK_ELEM
        '
        Me.DGV_DOK_ELEM.AccessibleName = ""
        Me.DGV_DOK_ELEM.AllowUserToAddRows = False
        Me.DGV_DOK_ELEM.AllowUserToDeleteRows = False
        Me.DGV_DOK_ELEM.AllowUserToResizeRows = False
        Me.DGV_DOK_ELEM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_DOK_ELEM.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_DOK_ELEM.BackgroundColor = System.Drawing.Color.White
        Me.DGV_DOK_ELEM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_DOK_ELEM.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_ELEM.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.DGV_DOK_ELEM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_DOK_ELEM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_DOK_ELEM_MAG3_ID, Me.DGV_DOK_ELEM_TwrID, Me.DGV_DOK_ELEM_Kod, Me.DGV_DOK_ELEM_Nazwa, Me.DGV_DOK_ELEM_Cena, Me.DGV_DOK_ELEM_Ilosc, Me.DGV_DOK_ELEM_Wartosc})
        Me.DGV_DOK_ELEM.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_DOK_ELEM.EnableHeadersVisualStyles = False
        Me.DGV_DOK_ELEM.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_DOK_ELEM.Location = New System.Drawing.Point(0, 30)
        Me.DGV_DOK_ELEM.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.DGV_DOK_ELEM.MultiSelect = False
        Me.DGV_DOK_ELEM.Name = "DGV_DOK_ELEM"
        Me.DGV_DOK_ELEM.ReadOnly = True
        Me.DGV_DOK_ELEM.RowHeadersVisible = False
        Me.DGV_DOK_ELEM.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV_DOK_ELEM.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DGV_DOK_ELEM.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.SandyBrown
        Me.DGV_DOK_ELEM.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_DOK_ELEM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_DOK_ELEM.Size = New System.Drawing.Size(669, 366)
        Me.DGV_DOK_ELEM.TabIndex = 86
        '
        'DGV_DOK_ELEM_MAG3_ID
        '
        Me.DGV_DOK_ELEM_MAG3_ID.DataPropertyName = "MAG3_ID"
        Me.DGV_DOK_ELEM_MAG3_ID.HeaderText = "Column1"
        Me.DGV_DOK_ELEM_MAG3_ID.Name = "DGV_DOK_ELEM_MAG3_ID"
        Me.DGV_DOK_ELEM_MAG3_ID.ReadOnly = True
        Me.DGV_DOK_ELEM_MAG3_ID.Visible = False
        '
        'DGV_DOK_ELEM_TwrID
        '
        Me.DGV_DOK_ELEM_TwrID.DataPropertyName = "TrE_TwrId"
        Me.DGV_DOK_ELEM_TwrID.HeaderText = "TwrID"
        Me.DGV_DOK_ELEM_TwrID.Name = "DGV_DOK_ELEM_TwrID"
        Me.DGV_DOK_ELEM_TwrID.ReadOnly = True
        Me.DGV_DOK_ELEM_TwrID.Visible = False
        '
        'DGV_DOK_ELEM_Kod
        '
        Me.DGV_DOK_ELEM_Kod.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_ELEM_Kod.DataPropertyName = "TrE_TwrKod_Ean"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_ELEM_Kod.DefaultCellStyle = DataGridViewCellStyle38
        Me.DGV_DOK_ELEM_Kod.HeaderText = "Kod towaru  EAN"
        Me.DGV_DOK_ELEM_Kod.Name = "DGV_DOK_ELEM_Kod"
        Me.DGV_DOK_ELEM_Kod.ReadOnly = True
        Me.DGV_DOK_ELEM_Kod.Width = 104
        '
        'DGV_DOK_ELEM_Nazwa
        '
        Me.DGV_DOK_ELEM_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_DOK_ELEM_Nazwa.DataPropertyName = "TrE_TwrNazwa"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_ELEM_Nazwa.DefaultCellStyle = DataGridViewCellStyle39
        Me.DGV_DOK_ELEM_Nazwa.HeaderText = "Nazwa"
        Me.DGV_DOK_ELEM_Nazwa.Name = "DGV_DOK_ELEM_Nazwa"
        Me.DGV_DOK_ELEM_Nazwa.ReadOnly = True
        '
        'DGV_DOK_ELEM_Cena
        '
        Me.DGV_DOK_ELEM_Cena.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_ELEM_Cena.DataPropertyName = "TrE_CenaW_JM"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.NullValue = "0"
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_ELEM_Cena.DefaultCellStyle = DataGridViewCellStyle40
        Me.DGV_DOK_ELEM_Cena.HeaderText = "Cena JM"
        Me.DGV_DOK_ELEM_Cena.Name = "DGV_DOK_ELEM_Cena"
        Me.DGV_DOK_ELEM_Cena.ReadOnly = True
        Me.DGV_DOK_ELEM_Cena.Width = 68
        '
        'DGV_DOK_ELEM_Ilosc
        '
        Me.DGV_DOK_ELEM_Ilosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_ELEM_Ilosc.DataPropertyName = "TrE_IloscJM_Bonus"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.NullValue = "0"
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_DOK_ELEM_Ilosc.DefaultCellStyle = DataGridViewCellStyle35
        Me.DGV_DOK_ELEM_Ilosc.HeaderText = "Ilość / Waga Bonus"
        Me.DGV_DOK_ELEM_Ilosc.Name = "DGV_DOK_ELEM_Ilosc"
        Me.DGV_DOK_ELEM_Ilosc.ReadOnly = True
        Me.DGV_DOK_ELEM_Ilosc.Width = 115
        '
        'DGV_DOK_ELEM_Wartosc
        '
        Me.DGV_DOK_ELEM_Wartosc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DOK_ELEM_Wartosc.DataPropertyName = "Wartosc"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "N2"
        DataGridViewCellStyle36.NullValue = "0,00"
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_DOK_ELEM_Wartosc.DefaultCellStyle = DataGridViewCellStyle36
        Me.DGV_DOK_ELEM_Wartosc.HeaderText = "Wartość"
        Me.DGV_DOK_ELEM_Wartosc.Name = "DGV_DOK_ELEM_Wartosc"
        Me.DGV_DOK_ELEM_Wartosc.ReadOnly = True
        Me.DGV_DOK_ELEM_Wartosc.Width = 71
        '
        'Button_DOK_KasujPozycje
        '
        Me.Button_DOK_KasujPozycje.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_KasujPozycje.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_KasujPozycje.Image = CType(resources.GetObject("Button_DOK_KasujPozycje.Image"), System.Drawing.Image)
        Me.Button_DOK_KasujPozycje.Location = New System.Drawing.Point(621, 470)
        Me.Button_DOK_KasujPozycje.Name = "Button_DOK_KasujPozycje"
        Me.Button_DOK_KasujPozycje.Size = New System.Drawing.Size(45, 45)
        Me.Button_DOK_KasujPozycje.TabIndex = 23
        Me.Button_DOK_KasujPozycje.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_DOK_KasujPozycje.UseVisualStyleBackColor = True
        '
        'NumericUpDown_DOK_Ilosc
        '
        Me.NumericUpDown_DOK_Ilosc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_DOK_Ilosc.BackColor = System.Drawing.Color.White
        Me.NumericUpDown_DOK_Ilosc.DecimalPlaces = 4
        Me.NumericUpDown_DOK_Ilosc.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NumericUpDown_DOK_Ilosc.Location = New System.Drawing.Point(3, 419)
        Me.NumericUpDown_DOK_Ilosc.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.NumericUpDown_DOK_Ilosc.Name = "NumericUpDown_DOK_Ilosc"
        Me.NumericUpDown_DOK_Ilosc.Size = New System.Drawing.Size(184, 38)
        Me.NumericUpDown_DOK_Ilosc.TabIndex = 17
        Me.NumericUpDown_DOK_Ilosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 403)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Ilość / Waga towaru"
        '
        'Button_DOK_Zapisz
        '
        Me.Button_DOK_Zapisz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Zapisz.Enabled = False
        Me.Button_DOK_Zapisz.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_Zapisz.Image = CType(resources.GetObject("Button_DOK_Zapisz.Image"), System.Drawing.Image)
        Me.Button_DOK_Zapisz.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_DOK_Zapisz.Location = New System.Drawing.Point(332, 533)
        Me.Button_DOK_Zapisz.Name = "Button_DOK_Zapisz"
        Me.Button_DOK_Zapisz.Size = New System.Drawing.Size(669, 53)
        Me.Button_DOK_Zapisz.TabIndex = 4
        Me.Button_DOK_Zapisz.Text = "Zapisz dokument"
        Me.Button_DOK_Zapisz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_DOK_Zapisz.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Button_DOK_Cofnij_do_Kontrahent, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Button_DOK_Cofnij_do_Dokumentu, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 530)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(329, 59)
        Me.TableLayoutPanel5.TabIndex = 8
        '
        'Button_DOK_Cofnij_do_Kontrahent
        '
        Me.Button_DOK_Cofnij_do_Kontrahent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Cofnij_do_Kontrahent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Cofnij_do_Kontrahent.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_Cofnij_do_Kontrahent.Image = CType(resources.GetObject("Button_DOK_Cofnij_do_Kontrahent.Image"), System.Drawing.Image)
        Me.Button_DOK_Cofnij_do_Kontrahent.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_DOK_Cofnij_do_Kontrahent.Location = New System.Drawing.Point(167, 3)
        Me.Button_DOK_Cofnij_do_Kontrahent.Name = "Button_DOK_Cofnij_do_Kontrahent"
        Me.Button_DOK_Cofnij_do_Kontrahent.Size = New System.Drawing.Size(159, 53)
        Me.Button_DOK_Cofnij_do_Kontrahent.TabIndex = 8
        Me.Button_DOK_Cofnij_do_Kontrahent.Text = "Wybór kontrahenta"
        Me.Button_DOK_Cofnij_do_Kontrahent.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_DOK_Cofnij_do_Kontrahent.UseVisualStyleBackColor = True
        '
        'Button_DOK_Cofnij_do_Dokumentu
        '
        Me.Button_DOK_Cofnij_do_Dokumentu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_DOK_Cofnij_do_Dokumentu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_DOK_Cofnij_do_Dokumentu.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_DOK_Cofnij_do_Dokumentu.Image = CType(resources.GetObject("Button_DOK_Cofnij_do_Dokumentu.Image"), System.Drawing.Image)
        Me.Button_DOK_Cofnij_do_Dokumentu.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_DOK_Cofnij_do_Dokumentu.Location = New System.Drawing.Point(3, 3)
        Me.Button_DOK_Cofnij_do_Dokumentu.Name = "Button_DOK_Cofnij_do_Dokumentu"
        Me.Button_DOK_Cofnij_do_Dokumentu.Size = New System.Drawing.Size(158, 53)
        Me.Button_DOK_Cofnij_do_Dokumentu.TabIndex = 7
        Me.Button_DOK_Cofnij_do_Dokumentu.Text = "Wybór dokumentu"
        Me.Button_DOK_Cofnij_do_Dokumentu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_DOK_Cofnij_do_Dokumentu.UseVisualStyleBackColor = True
        '
        'Panel_Cennik
        '
        Me.Panel_Cennik.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_Cennik.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Cennik.Controls.Add(Me.TableLayoutPanel6)
        Me.Panel_Cennik.Location = New System.Drawing.Point(6, 41)
        Me.Panel_Cennik.Name = "Panel_Cennik"
        Me.Panel_Cennik.Size = New System.Drawing.Size(1004, 589)
        Me.Panel_Cennik.TabIndex = 20
        Me.Panel_Cennik.Visible = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.86026!))
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel7, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1004, 589)
        Me.TableLayoutPanel6.TabIndex = 4
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Button_Cennik_WyborDokumentu, 0, 0)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 533)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(998, 53)
        Me.TableLayoutPanel7.TabIndex = 8
        '
        'Button_Cennik_WyborDokumentu
        '
        Me.Button_Cennik_WyborDokumentu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Button_Cennik_WyborDokumentu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Cennik_WyborDokumentu.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Cennik_WyborDokumentu.Image = CType(resources.GetObject("Button_Cennik_WyborDokumentu.Image"), System.Drawing.Image)
        Me.Button_Cennik_WyborDokumentu.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Cennik_WyborDokumentu.Location = New System.Drawing.Point(3, 3)
        Me.Button_Cennik_WyborDokumentu.Name = "Button_Cennik_WyborDokumentu"
        Me.Button_Cennik_WyborDokumentu.Size = New System.Drawing.Size(992, 47)
        Me.Button_Cennik_WyborDokumentu.TabIndex = 7
        Me.Button_Cennik_WyborDokumentu.Text = "Wybór dokumentu"
        Me.Button_Cennik_WyborDokumentu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Cennik_WyborDokumentu.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.Button_Cennik_FiltrujKasuj)
        Me.Panel5.Controls.Add(Me.Button_Cennik_Filtruj)
        Me.Panel5.Controls.Add(Me.TextBox_Cennik_Filtruj)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Controls.Add(Me.DGV_Cennik)
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.TableLayoutPanel6.SetRowSpan(Me.Panel5, 2)
        Me.Panel5.Size = New System.Drawing.Size(998, 524)
        Me.Panel5.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 460)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(171, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Filtruj towary (EAN, kod lub nazwa)"
        '
        'Button_Cennik_FiltrujKasuj
        '
        Me.Button_Cennik_FiltrujKasuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Cennik_FiltrujKasuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Cennik_FiltrujKasuj.Enabled = False
        Me.Button_Cennik_FiltrujKasuj.Image = CType(resources.GetObject("Button_Cennik_FiltrujKasuj.Image"), System.Drawing.Image)
        Me.Button_Cennik_FiltrujKasuj.Location = New System.Drawing.Point(950, 471)
        Me.Button_Cennik_FiltrujKasuj.Name = "Button_Cennik_FiltrujKasuj"
        Me.Button_Cennik_FiltrujKasuj.Size = New System.Drawing.Size(45, 45)
        Me.Button_Cennik_FiltrujKasuj.TabIndex = 4
        Me.Button_Cennik_FiltrujKasuj.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_Cennik_FiltrujKasuj.UseVisualStyleBackColor = True
        '
        'Button_Cennik_Filtruj
        '
        Me.Button_Cennik_Filtruj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Cennik_Filtruj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Cennik_Filtruj.Enabled = False
        Me.Button_Cennik_Filtruj.Image = CType(resources.GetObject("Button_Cennik_Filtruj.Image"), System.Drawing.Image)
        Me.Button_Cennik_Filtruj.Location = New System.Drawing.Point(899, 471)
        Me.Button_Cennik_Filtruj.Name = "Button_Cennik_Filtruj"
        Me.Button_Cennik_Filtruj.Size = New System.Drawing.Size(45, 45)
        Me.Button_Cennik_Filtruj.TabIndex = 3
        Me.Button_Cennik_Filtruj.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Button_Cennik_Filtruj.UseVisualStyleBackColor = True
        '
        'TextBox_Cennik_Filtruj
        '
        Me.TextBox_Cennik_Filtruj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Cennik_Filtruj.BackColor = System.Drawing.Color.White
        Me.TextBox_Cennik_Filtruj.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TextBox_Cennik_Filtruj.Location = New System.Drawing.Point(3, 476)
        Me.TextBox_Cennik_Filtruj.Name = "TextBox_Cennik_Filtruj"
        Me.TextBox_Cennik_Filtruj.Size = New System.Drawing.Size(890, 31)
        Me.TextBox_Cennik_Filtruj.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(13, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Lista towarów"
        '
        'DGV_Cennik
        '
        Me.DGV_Cennik.AccessibleName = ""
        Me.DGV_Cennik.AllowUserToAddRows = False
        Me.DGV_Cennik.AllowUserToDeleteRows = False
        Me.DGV_Cennik.AllowUserToResizeRows = False
        Me.DGV_Cennik.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV_Cennik.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.DGV_Cennik.BackgroundColor = System.Drawing.Color.White
        Me.DGV_Cennik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Cennik.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Cennik.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.DGV_Cennik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Cennik.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Cennik_TwrId, Me.DGV_Cennik_Kod, Me.DGV_Cennik_EAN, Me.DGV_Cennik_Nazwa, Me.DGV_Cennik_Cena, Me.DGV_Cennik_JM, Me.DGV_Cennik_Stan, Me.DGV_Cennik_Dostepne})
        Me.DGV_Cennik.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV_Cennik.EnableHeadersVisualStyles = False
        Me.DGV_Cennik.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Cennik.Location = New System.Drawing.Point(3, 30)
        Me.DGV_Cennik.Margin = New System.Windows.Forms.Padding(15, 5, 15, 5)
        Me.DGV_Cennik.MultiSelect = False
        Me.DGV_Cennik.Name = "DGV_Cennik"
        Me.DGV_Cennik.ReadOnly = True
        Me.DGV_Cennik.RowHeadersVisible = False
        Me.DGV_Cennik.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV_Cennik.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.DGV_Cennik.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.SandyBrown
        Me.DGV_Cennik.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Cennik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Cennik.Size = New System.Drawing.Size(992, 425)
        Me.DGV_Cennik.TabIndex = 86
        '
        'DGV_Cennik_TwrId
        '
        Me.DGV_Cennik_TwrId.DataPropertyName = "TrE_TwrId"
        Me.DGV_Cennik_TwrId.HeaderText = "TwrID"
        Me.DGV_Cennik_TwrId.Name = "DGV_Cennik_TwrId"
        Me.DGV_Cennik_TwrId.ReadOnly = True
        Me.DGV_Cennik_TwrId.Visible = False
        '
        'DGV_Cennik_Kod
        '
        Me.DGV_Cennik_Kod.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Cennik_Kod.DataPropertyName = "Twr_Kod"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Cennik_Kod.DefaultCellStyle = DataGridViewCellStyle19
        Me.DGV_Cennik_Kod.HeaderText = "Kod towaru"
        Me.DGV_Cennik_Kod.Name = "DGV_Cennik_Kod"
        Me.DGV_Cennik_Kod.ReadOnly = True
        Me.DGV_Cennik_Kod.Width = 85
        '
        'DGV_Cennik_EAN
        '
        Me.DGV_Cennik_EAN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Cennik_EAN.DataPropertyName = "Twr_EAN"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Cennik_EAN.DefaultCellStyle = DataGridViewCellStyle26
        Me.DGV_Cennik_EAN.HeaderText = "EAN"
        Me.DGV_Cennik_EAN.Name = "DGV_Cennik_EAN"
        Me.DGV_Cennik_EAN.ReadOnly = True
        Me.DGV_Cennik_EAN.Width = 53
        '
        'DGV_Cennik_Nazwa
        '
        Me.DGV_Cennik_Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Cennik_Nazwa.DataPropertyName = "Twr_Nazwa"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Cennik_Nazwa.DefaultCellStyle = DataGridViewCellStyle15
        Me.DGV_Cennik_Nazwa.HeaderText = "Nazwa"
        Me.DGV_Cennik_Nazwa.Name = "DGV_Cennik_Nazwa"
        Me.DGV_Cennik_Nazwa.ReadOnly = True
        '
        'DGV_Cennik_Cena
        '
        Me.DGV_Cennik_Cena.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Cennik_Cena.DataPropertyName = "TwC_Wartosc"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Cennik_Cena.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV_Cennik_Cena.HeaderText = "Cena"
        Me.DGV_Cennik_Cena.Name = "DGV_Cennik_Cena"
        Me.DGV_Cennik_Cena.ReadOnly = True
        Me.DGV_Cennik_Cena.Width = 56
        '
        'DGV_Cennik_JM
        '
        Me.DGV_Cennik_JM.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Cennik_JM.DataPropertyName = "Twr_JM"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Cennik_JM.DefaultCellStyle = DataGridViewCellStyle20
        Me.DGV_Cennik_JM.HeaderText = "JM"
        Me.DGV_Cennik_JM.Name = "DGV_Cennik_JM"
        Me.DGV_Cennik_JM.ReadOnly = True
        Me.DGV_Cennik_JM.Width = 45
        '
        'DGV_Cennik_Stan
        '
        Me.DGV_Cennik_Stan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Cennik_Stan.DataPropertyName = "stan"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Cennik_Stan.DefaultCellStyle = DataGridViewCellStyle11
        Me.DGV_Cennik_Stan.HeaderText = "Stan"
        Me.DGV_Cennik_Stan.Name = "DGV_Cennik_Stan"
        Me.DGV_Cennik_Stan.ReadOnly = True
        Me.DGV_Cennik_Stan.Width = 53
        '
        'DGV_Cennik_Dostepne
        '
        Me.DGV_Cennik_Dostepne.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_Cennik_Dostepne.DataPropertyName = "dostepne"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Cennik_Dostepne.DefaultCellStyle = DataGridViewCellStyle12
        Me.DGV_Cennik_Dostepne.HeaderText = "Dostępne"
        Me.DGV_Cennik_Dostepne.Name = "DGV_Cennik_Dostepne"
        Me.DGV_Cennik_Dostepne.ReadOnly = True
        Me.DGV_Cennik_Dostepne.Width = 77
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 667)
        Me.Controls.Add(Me.Panel_Dokument)
        Me.Controls.Add(Me.Panel_Logowanie)
        Me.Controls.Add(Me.Panel_Ekran_WyborDokumentu)
        Me.Controls.Add(Me.Panel_Wybor_Kontrahenta)
        Me.Controls.Add(Me.Panel_Cennik)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "SOLLAZO Magazyn 3"
        Me.Controls.SetChildIndex(Me.Panel_Cennik, 0)
        Me.Controls.SetChildIndex(Me.Panel_Wybor_Kontrahenta, 0)
        Me.Controls.SetChildIndex(Me.Panel_Ekran_WyborDokumentu, 0)
        Me.Controls.SetChildIndex(Me.Panel_Logowanie, 0)
        Me.Controls.SetChildIndex(Me.Panel_Dokument, 0)
        Me.Panel_Ekran_WyborDokumentu.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel_Logowanie.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Wybor_Kontrahenta.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel_Lista_Kontrahentow.ResumeLayout(False)
        Me.Panel_Lista_Kontrahentow.PerformLayout()
        CType(Me.DGV_KNT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.NumericUpDown_KNT_FormaPlatnosci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Dokument.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.DGV_Towary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.NumericUpDown_DOK_Bonus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_DOK_ELEM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_DOK_Ilosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel_Cennik.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DGV_Cennik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
