' Sets up the main window at startup. The constructor registers the program's additional
' parameters with their defaults, connects to the database, ends the program if connecting fails,
' and makes sure table JK_MAG3 exists. The Load handler sizes the window, shows only the login
' panel, sets the bonus buttons and the payment-form lock from stored parameters, and then reads
' operators, goods, price list, payment forms, contractors and elements in that order. Parameters
' are found by their full key text, so the constructor and the Load handler must spell each key
' identically.
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.JK_Wersja_Bazy_Danych
Imports JK_Bibliotekax_4.JK_Struktury
Imports JK_Bibliotekax_4

Partial Public Class Form1
    Inherits Form_Pusta

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Width = 1024
        Me.Height = 768

        SS_Dolny.Visible = True
        TSL_Status.Visible = True
        TSL_Status.Text = ""

        demo = JK_Czy_Demo()

        ' Login comes first: the document-choice, contractor and document panels stay hidden until
        ' later code shows them.
        Panel_Logowanie.Visible = True
        Ustaw_Tytul_Formatki("")

        Panel_Ekran_WyborDokumentu.Visible = False
        Panel_Wybor_Kontrahenta.Visible = False
        Panel_Dokument.Visible = False


        ' Stores under "Parametry2" a value built from the current time with 12345 appended,
        ' passed twice through JK_Kr.
        Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True, ""), True, ""), False)

        ' The demo flag read above adds the "wersja demo" suffix to the title.
        Me.Text = "Magazyn 3 [ver." & My.Application.Info.Version.ToString & "]" & IIf(demo, "  wersja demo", "")

        ' Captions come from the percent parameters, whose registered defaults "5" and "10" give
        ' "+ 5" and "+ 10".
        Button_DOK_5.Text = "+ " & Rejestr_Odczytaj("Procent pierwszego bonusu", False)
        Button_DOK_10.Text = "+ " & Rejestr_Odczytaj("Procent drugiego bonusu", False)

        ' ToUpper makes the check ignore case, so "Tak" and "tak" both lock the controls. Any
        ' other text, including an empty one, leaves them enabled.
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
        ' _load starts True and is cleared only here, after the payment-form controls are set and
        ' before the data lists are read.
        _load = False

        Wczytaj_Operatorow()

        Wczytaj_Towary()

        Wczytaj_Cennik()

        Wczytaj_FormyPlatnosci()

        Wczytaj_Kontrahentow()

        Wczytaj_Elementy()


    End Sub
    Dim _load As Boolean = True
    Dim _rodzaj_dokumentu As String = ""
    Dim _Nowy_Kontrahent As Boolean = False

    Dim _czy_nowy_dokument As Boolean = True
    Dim _Nowy_Dokument_ID As Integer = 0
    
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        ' *************************************
        '  Dodawanie parametrów dodatkowych
        ' *************************************

        'Komentarz usługi bonus:
        MyApp_Par_Dodatkowe.AddNew("TAK - Bonus pomniejsza stan magazynowy / NIE - jest usługą", "Nie", "", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Rozwijana_Lista_Bez_Mozliwosci_Wprowadzania_Tekstu, New String() {"Tak", "Nie"})


        ' Each key text here must match the string read elsewhere, for example the payment-lock
        ' key and both bonus-percent keys read in Form1_Load.
        MyApp_Par_Dodatkowe.AddNew("TAK - Bonus liczony w cenie towaru / NIE - cena 0,01PLN", "Nie", "", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Rozwijana_Lista_Bez_Mozliwosci_Wprowadzania_Tekstu, New String() {"Tak", "Nie"})

        'Przedrostek nazwy towaru bonus
        MyApp_Par_Dodatkowe.AddNew("Przedrostek nazwy pozycji BONUS", "BONUS - ")

        'Nazwa usługi bonus
        MyApp_Par_Dodatkowe.AddNew("Nazwa usługi BONUS", "BONUS")


        'Symbol magazynu
        MyApp_Par_Dodatkowe.AddNew("Symbol magazynu", "MAGAZYN")

        'Procent pierwszego bonusu
        MyApp_Par_Dodatkowe.AddNew("Procent pierwszego bonusu", "5")

        'Procent drugiego bonusu
        MyApp_Par_Dodatkowe.AddNew("Procent drugiego bonusu", "10")

        'Pole wyboru ceny (detaliczna/hurtowa)
        MyApp_Par_Dodatkowe.AddNew("Cena wyświetlana na liście towarów", "detaliczna")

        'Blokada zmiany ormy płatności dla operatora:
        MyApp_Par_Dodatkowe.AddNew("Blokada zmiany formy płatności (operator nie może zmienić formy płatności) <Tak/Nie>", "Nie", "", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Rozwijana_Lista_Bez_Mozliwosci_Wprowadzania_Tekstu, New String() {"Tak", "Nie"})

        MyApp_Par_Dodatkowe.AddNew("Folder plików LOG eksportu", "c:\")

        ' *************************************

        MyApp_Par_Dodatkowe.AddNew("Generuj automatycznie PW dla braków <Tak/Nie>", "Tak", "", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Rozwijana_Lista_Bez_Mozliwosci_Wprowadzania_Tekstu, New String() {"Tak", "Nie"})

        JK_Dodaj_Handler_MouseEnter_Leave(Me)

        SS_Dolny.Visible = True


        ' The outcome is read back from Me.Tag on the next check.
        Ustal_Connection(Me, False, "KB;KP", True)

        ' End stops the application at once, without closing events, so the form is never shown. A
        ' Tag left as Nothing also compares equal to False here and ends the run too. It comes
        ' before the table check, which would fail without a connection.
        If Me.Tag = False Then End

        ' The table check runs after the connection test so the query has a database to use, and
        ' it comes before Funkcje_SQL.
        Tabela_JK_MAG3()
        Funkcje_SQL()
    End Sub

    Sub Tabela_JK_MAG3()
        Dim pom As DataTable
        ' Looks in sys.objects for a user table (type U) named dbo.JK_MAG3. Zero rows means the
        ' table is missing.
        pom = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_MAG3]') AND type in (N'U')", "", False, 0)
        ' The table is created only when it is absent. An existing table is left as it is, even if
        ' its columns differ from the ones below.
        If pom.Rows.Count = 0 Then
            Dim SQL As String = ""
            SQL &= "CREATE TABLE [dbo].[JK_MAG3]( " & vbNewLine
            SQL &= "[MAG3_ID] [int] IDENTITY(1,1) NOT NULL, " & vbNewLine
            SQL &= "[MAG3_TrnId] [int] NOT NULL, " & vbNewLine
            SQL &= "[MAG3_TwrId] [int] NOT NULL, " & vbNewLine
            ' decimal(18, 4) keeps four decimal places, so quantities such as 2.5 or 0.0001 are
            ' stored exactly, and up to 14 digits before the point.
            SQL &= "[MAG3_Ilosc] [decimal](18, 4) NOT NULL, " & vbNewLine
            SQL &= "[MAG3_Ilosc_Bonus] [decimal](18, 4) NOT NULL, " & vbNewLine
            SQL &= "CONSTRAINT [PK_JK_MAG3] PRIMARY KEY CLUSTERED  " & vbNewLine
            SQL &= "( " & vbNewLine
            SQL &= "[MAG3_ID] Asc " & vbNewLine
            SQL &= ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbNewLine
            SQL &= ") ON [PRIMARY] " & vbNewLine
            ' The CREATE statement runs as one batch. The WITH options only set the primary key's
            ' index defaults on the clustered MAG3_ID key.
            Tabela_WykonajPolecenie(SQL, False, 0)
        End If

    End Sub
End Class
