' Builds stock and sales documents in the accounting database through the CDN COM session objects,
' using the JK_MAG3 lines that share one transaction ID. Generuj_Dokumenty drives each run: it
' opens a log file, logs in and reads its settings from the registry. It then checks stock, and
' may first save a receipt document for shortfalls, before building the chosen document with its
' lines and any bonus lines, saving it and logging out. The session, collections, warehouse and
' current document live in module fields, so LogowanieAutomatyczne must run before the other
' methods, and each new document replaces Faktura. Option Strict Off lets DataRow values and COM
' properties be used late-bound.
Option Compare Binary
Option Explicit On
Option Strict Off

Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.JK_Rejestry

Module GenerujDokumenty
    ''' <summary>
    ''' Public log writer, replaced at the start of each run and not closed at its end; AutoFlush
    ''' makes each write reach the file at once.
    ''' </summary>
    Public writeFileLOG As System.IO.TextWriter

    Dim Application As CDNBase.Application
    Dim Login As CDNBase.ILogin
    Dim Sesja As CDNBase.AdoSession

    Dim Faktury As CDNHlmn.DokumentyHaMag
    ''' <summary>
    ''' The document being built, shared by Sprawdz_Dostepnosc_Towaru, Dodaj_Pozycje_Faktury and
    ''' Generuj_FS_do_WZ; each AddNew reassigns it, so what it holds depends on which step ran last.
    ''' </summary>
    Dim Faktura As CDNHlmn.IDokumentHaMag
    Dim Kontrahenci As CDNBase.ICollection
    Dim Kontrahent As CDNHeal.IKontrahent
    Dim FormyPlatnosci As CDNBase.ICollection
    Dim Magazyny As CDNHlmn.Magazyny
    Dim Magazyn_Zrodlowy As CDNHlmn.IMagazyn
    Dim Magazyn_Docelowy As CDNHlmn.IMagazyn
    Dim _Kontrahent_ID As Integer

    ''' <summary>
    ''' Bonus settings are read again on every run in Generuj_Dokumenty. _BONUS_ID_Towaru is looked
    ''' up only when bonuses are services. _Bonus_Grosz True prices bonus lines at 0.01. _Bonus_Stan
    ''' True folds the bonus quantity into the product line.
    ''' </summary>
    Dim _BONUS_ID_Towaru As Integer = 0
    Dim _Bonus_Grosz As Boolean = False
    Dim _Bonus_Przedrostek_Nazwy As String = ""
    Dim _Bonus_Stan As Boolean = False
    Dim _Generowac_PW As Boolean = False

    ''' <summary>
    ''' Set True by any exception caught in Generuj_Dokumenty; it stays False on the early exits for
    ''' a missing bonus service or an uncovered stock shortfall.
    ''' </summary>
    Public GenerujDokumenty_BLAD As Boolean = False

    ''' <summary>
    ''' Default used until Generuj_Dokumenty sets it from the warehouse found by symbol; the
    ''' availability query in Sprawdz_Dostepnosc_Towaru reads it.
    ''' </summary>
    Dim _Magazyn_ID As Integer = 1
    Dim _Magazyn As String = ""

    Sub LogowanieAutomatyczne()
        Form1.dodajopis("Logowanie do Opt!my...")
        Dim _Operator, _Haslo, _Baza As String

        _Operator = Rejestr_Odczytaj("Nakladka_Operator")
        _Haslo = JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo"), False)
        ' Every "CDN_" is removed from the stored database name before it is passed to Login.
        _Baza = Replace(Rejestr_Odczytaj("Serwer_Baza"), "CDN_", "")

        Application = New CDNBase.Application

        ' The working directory is set, for both the process and My.Computer.FileSystem, to the
        ' path read from the registry before the application is locked and logged in.
        Environment.CurrentDirectory = Rejestr_Odczytaj_Sciezka_Optima()
        My.Computer.FileSystem.CurrentDirectory = Rejestr_Odczytaj_Sciezka_Optima()

        ' This lock is released by UnlockApp in Wylogowanie.
        Application.LockApp(513, 5000)

        Login = Application.Login(_Operator, _Haslo, _Baza)
        Form1.dodajopis("Logowanie do Opt!my poprawne.")

        Form1.dodajopis("Otwieram sesję...")

        ' All collections come from this one session, so a single Sesja.Save writes the documents
        ' created through them.
        Sesja = Login.CreateSession()
        Faktury = Sesja.CreateObject("CDN.DokumentyHaMag")
        Kontrahenci = Sesja.CreateObject("CDN.Kontrahenci")
        FormyPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci")
        Magazyny = Sesja.CreateObject("CDN.Magazyny")

        Form1.dodajopis("Otworzyłem sesję.")
    End Sub
    Sub Zapis_Sesji()
        Form1.dodajopis("Zapisuję do bazy...")
        ' Errors are not caught here; Generuj_Dokumenty rethrows them into its own handler.
        Sesja.Save()
        Form1.dodajopis("Zapisano do bazy.")
    End Sub
    Sub Wylogowanie()
        Form1.dodajopis("Wylogowanie z Opt!my...")
        Login = Nothing
        Application.UnlockApp()
        Application = Nothing
        Form1.dodajopis("Wylogowano z Opt!my.")
    End Sub
    Sub Dodaj_Pozycje_Faktury(ByVal _ID_dokumentu As Integer)
        Form1.dodajopis("Dodaję pozycje dokumentu...")

        'dodaję pozycje
        Dim p As CDNHlmn.IElementHaMag
        Dim c As CDNBase.ICollection
        Dim Tabela As DataTable
        c = Faktura.Elementy
        ' The RIGHT OUTER JOIN keeps every JK_MAG3 line of the transaction even when the
        ' availability function has no row for its product, and ISNULL turns that into 0.
        Tabela = Tabela_Select("ISNULL(JK_Dostepne_MAG_TWR_1.TwI_Dostepne, 0) AS TwI_Dostepne,JK_MAG3.*", _
                               "dbo.JK_Dostepne_MAG_TWR(GETDATE(), 1, 2) AS JK_Dostepne_MAG_TWR_1 RIGHT OUTER JOIN JK_MAG3 ON JK_Dostepne_MAG_TWR_1.Twr_TwrId = JK_MAG3.MAG3_TwrId", _
                               "MAG3_TrnId=" & _ID_dokumentu, _
                               "")
        ' Starts at 0.01 and is replaced by the product price only when _Bonus_Grosz is False;
        ' that setting is fixed per run, so every bonus line in a run follows the same rule.
        Dim _Bonus_Cena As Double = 0.01
        Dim Bonus_Nazwa As String = ""
        Dim Bonus_Kod As String = ""

        For Each R As DataRow In Tabela.Rows
            p = c.AddNew()
            p.TowarID = R("MAG3_TwrId")
            ' When bonuses reduce stock, the bonus is added to the product line and no separate
            ' line is made; for example, 10 ordered plus 2 bonus gives one line of 12.
            If _Bonus_Stan = True Then
                p.Ilosc = R("MAG3_Ilosc") + R("MAG3_Ilosc_Bonus")
            Else
                p.Ilosc = R("MAG3_Ilosc")
            End If
            Form1.dodajopis("Dodano pozycje - " & p.TowarKod)

            If _Bonus_Stan = False Then
                '4. Wystawianie oraz odejmowanie od stanu magazynowego poprzez pozycję bonusową stanu ilościowego?
                'tak - dodawana pozycja bonusowa będzie odejmować ilość
                'nie - dodawana pozycja bonusowa będzie rodzić się na zasadzie usługi
                If R("MAG3_Ilosc_Bonus") <> 0 Then
                    'sprawdzam czy generować osobną pozycję taką jak produkt
                    Bonus_Nazwa = "[" & _Bonus_Przedrostek_Nazwy & p.TowarKod & "] " & p.TowarNazwa

                    If _Bonus_Grosz = False Then
                        'nie, bez napisu Bonus, jako symboliczny gr
                        'tak, w cenie towaru wobec usługi bonusowej
                        _Bonus_Cena = System.Convert.ToDouble(p.CenaT)
                    End If

                    ' p is reused for the bonus line, which uses the bonus service item found in
                    ' Generuj_Dokumenty, renamed after the product.
                    p = c.AddNew()
                    p.TowarID = _BONUS_ID_Towaru
                    p.UstawNazweTowaru(Bonus_Nazwa)
                    p.CenaT = _Bonus_Cena   'Cena bonusu
                    p.Ilosc = R("MAG3_Ilosc_Bonus")
                    Form1.dodajopis("Dodano pozycje BONUS - " & Bonus_Nazwa)
                End If
            End If
        Next

        Form_Status_Dodaj_Opis("Dodałem pozycje dokumentu.", False)
    End Sub

    Sub Wyjmij_RO_z_Bufora()

    End Sub
    Sub Przeksztalc_RO_do_WZ()

    End Sub
    ''' <summary>
    ''' Creates a buffered document of type 302 for Faktura's contractor and warehouse. It copies
    ''' only the lines whose item has Produkt = 1, with the same quantity and price, then saves it
    ''' to get an ID and links the two documents. Faktura must already be saved, because its ID is
    ''' written into the relation rows.
    ''' </summary>
    Private Sub Generuj_FS_do_WZ()
        Dim Dokumenty As CDNHlmn.DokumentyHaMag
        Dim FS As CDNHlmn.IDokumentHaMag
        Dokumenty = Sesja.CreateObject("CDN.DokumentyHaMag")
        FS = Dokumenty.AddNew()
        FS.Rodzaj = 302004
        FS.TypDokumentu = 302

        FS.Bufor = 1
        FS.DataWys = Format(Now(), "yyyy-MM-dd")
        FS.DataDok = Format(Now(), "yyyy-MM-dd")
        FS.DataSprzedazy = Format(Now(), "yyyy-MM-dd")
        FS.Podmiot = Faktura.Podmiot
        FS.MagazynZrodlowy = Faktura.MagazynZrodlowy

        Dim newEl As CDNHlmn.IElementHaMag
        With FS.Elementy
            For Each el As CDNHlmn.IElementHaMag In Faktura.Elementy
                If el.Towar.Produkt = 1 Then
                    newEl = .AddNew
                    newEl.TowarID = el.TowarID
                    newEl.Ilosc = el.Ilosc
                    newEl.CenaT = el.CenaT
                    Form1.dodajopis("Dodano pozycje FS - " & newEl.TowarKod)
                End If
            Next
        End With

        Form1.dodajopis("Zapisuję dokument FS do bazy...")
        Sesja.Save()

        Dim Relacja_FS_WZ, Relacja_WZ_FS As String
        ' The relation is written in both directions, one row per direction, after Save has
        ' assigned FS.ID.
        Relacja_FS_WZ = "302," & FS.ID & ",306," & Faktura.ID & ",0"
        Relacja_WZ_FS = "306," & Faktura.ID & ",302," & FS.ID & ",0"
        ' Each value list follows the column list: type and ID of one document, type and ID of the
        ' other, then flag 0.
        Tabela_Insert(" CDN.TraNagRelacje", "TrR_TrNTyp, TrR_TrNId, TrR_FaTyp, TrR_FaId, TrR_Flaga", Relacja_FS_WZ, "TrR_TrRId", "TrR_TrRId")
        Tabela_Insert(" CDN.TraNagRelacje", "TrR_TrNTyp, TrR_TrNId, TrR_FaTyp, TrR_FaId, TrR_Flaga", Relacja_WZ_FS, "TrR_TrRId", "TrR_TrRId")

        Form1.dodajopis("Zapisuję dokumenty FS do bazy.")
    End Sub

    Sub Generuj_Dokumenty(ByVal Dokument As String, ByVal _ID_dokumentu As Integer)
        ' Reset first so that a failure from an earlier run does not keep the status form open.
        GenerujDokumenty_BLAD = False
        ' Each run writes a new log file named by its start time, to the second; the previous run's
        ' log is closed first, and a run in the same second adds to its file.
        If writeFileLOG IsNot Nothing Then writeFileLOG.Close()
        writeFileLOG = New System.IO.StreamWriter(JK_LastChar(Rejestr_Odczytaj("Folder plików LOG eksportu"), "\") & "LOG_" & Format(Now, "yyyyMMdd_HHmmss") & ".txt", True) With {.AutoFlush = True}
        'Logowanie do Opt!my
        Try
            LogowanieAutomatyczne()
            _Magazyn = Rejestr_Odczytaj("Symbol magazynu").ToString.Trim.ToUpper

            ' The contractor is the first selected row of the contractor grid; with no selection
            ' this throws, and the Catch below handles it.
            _Kontrahent_ID = Form1.DGV_KNT.SelectedRows(0).Cells("DGV_KNT_KntID").Value

            ' Only the answer "NIE" selects 0.01 bonus prices, and any other text keeps the
            ' product price; only "TAK" makes bonuses reduce stock.
            _Bonus_Grosz = Rejestr_Odczytaj("TAK - Bonus liczony w cenie towaru / NIE - cena 0,01PLN").ToString.Trim.ToUpper = "NIE"
            _Bonus_Przedrostek_Nazwy = JK_Nothing(Rejestr_Odczytaj("Przedrostek nazwy pozycji BONUS").ToString.Trim, "")
            _Bonus_Stan = Rejestr_Odczytaj("TAK - Bonus pomniejsza stan magazynowy / NIE - jest usługą").ToString.Trim.ToUpper = "TAK"
            If _Bonus_Stan = False Then
                Dim T As DataTable
                ' The bonus service is needed only when bonuses become separate lines. It must be
                ' an active item with Twr_Typ 0 and Twr_Produkt 0 whose code equals the configured
                ' name, with quotes doubled for the SQL text.
                T = Tabela_Select("*", "CDN.Towary", "Twr_NieAktywny = 0 and Twr_Typ = 0 and Twr_Produkt = 0 and Twr_Kod='" & Replace(JK_Nothing(Rejestr_Odczytaj("Nazwa usługi BONUS").ToString.Trim, ""), "'", "''") & "'", "")
                If T.Rows.Count <> 0 Then
                    _BONUS_ID_Towaru = T.Rows(0).Item("Twr_TwrID")
                Else
                    Form1.dodajopis("#CNie odnalazłem usługi BONUS (" & JK_Nothing(Rejestr_Odczytaj("Nazwa usługi BONUS").ToString.Trim, "") & ")")
                    Try
                        Wylogowanie()
                    Catch ex As Exception
                    End Try
                    ' Exit Sub inside the Try skips the logout and status-form close at the end,
                    ' so logout is done just above; GenerujDokumenty_BLAD stays False.
                    Exit Sub
                End If
            End If

            ' Both warehouse fields are resolved from the same symbol, with quotes doubled for the
            ' filter text.
            Magazyn_Zrodlowy = Magazyny("Mag_Symbol='" & Replace(_Magazyn, "'", "''") & "'")
            Magazyn_Docelowy = Magazyny("Mag_Symbol='" & Replace(_Magazyn, "'", "''") & "'")

            _Magazyn_ID = Magazyn_Zrodlowy.ID 'tutaj wcześniej było na sztywno ustawione

            ' Must be read before Sprawdz_Dostepnosc_Towaru, which uses it to decide whether
            ' shortfalls stop the run.
            _Generowac_PW = Rejestr_Odczytaj("Generuj automatycznie PW dla braków <Tak/Nie>").ToString.ToUpper.Trim = "TAK"

            '0. Sprawdzam dostępność towarów
            If Sprawdz_Dostepnosc_Towaru(_ID_dokumentu) = False Then
                'nie dało się wygenerować dokumentów
                Try
                    Wylogowanie()
                Catch ex As Exception
                End Try
                Exit Sub
            End If

            'powtarzam zapytanie po wygenerowaniu PW, bo przy wygenerowaniu PW następuje update i mogą się zmienić kolejność pozycji i przesunąć ID
            Faktura = Faktury.AddNew
            Kontrahent = Kontrahenci("Knt_KntId=" & _Kontrahent_ID)

            ' Any other value of Dokument leaves kind and type unset on the new document.
            Select Case Dokument
                Case "WZ"
                    Faktura.Rodzaj = 306000
                    Faktura.TypDokumentu = 306

                Case "FA"
                    Faktura.Rodzaj = 302000
                    Faktura.TypDokumentu = 302
                    Faktura.GenerujWZ = 1

                Case "RO"
                    Faktura.Rodzaj = 308000
                    Faktura.TypDokumentu = 308

                Case "PA"
                    Faktura.Rodzaj = 305000
                    Faktura.TypDokumentu = 305
                    Faktura.GenerujWZ = 1

            End Select

            Faktura.DataWys = Format(Now(), "yyyy-MM-dd")
            Faktura.DataDok = Format(Now(), "yyyy-MM-dd")
            Faktura.DataSprzedazy = Format(Now(), "yyyy-MM-dd")
            Faktura.Podmiot = Kontrahent
            Faktura.MagazynZrodlowy = Magazyn_Zrodlowy
            ' The payment form and term chosen on the contractor screen for this document.
            Faktura.FormaPlatnosci = FormyPlatnosci("FPl_Nazwa='" & Replace(Form1.ComboBox_KNT_FormaPlatnosci.Text, "'", "''") & "'")
            ' Example: 14 in the day picker sets the payment term to 14 days after today.
            Faktura.Termin = Format(Now().AddDays(Form1.NumericUpDown_KNT_FormaPlatnosci.Value), "yyyy-MM-dd")

            Dodaj_Pozycje_Faktury(_ID_dokumentu)

            Faktura.Bufor = 0

            ' A failure here goes on to the Catch below, so GenerujDokumenty_BLAD is set and the
            ' status form stays open with the error.
            Try
                Zapis_Sesji()
            Catch ex As Exception
                Throw
            End Try

        Catch ex As Exception
            GenerujDokumenty_BLAD = True
            If IsNothing(ex.InnerException) = False Then
                Form_Status_Dodaj_Opis("Błąd: " & ex.InnerException.Message, False)
            Else
                Form_Status_Dodaj_Opis("Błąd: " & ex.Message, False)
            End If
        End Try

        ' Logout runs after both success and a caught error; its own failure is ignored so that it
        ' cannot replace the reported error.
        Try
            Wylogowanie()
        Catch ex As Exception
        End Try

        ' The status form is closed only on success, so any error lines written to it stay
        ' visible.
        If GenerujDokumenty_BLAD = False Then
            Form_Status_Formatka.Close()
        End If
    End Sub


    ''' <summary>
    ''' Returns False only when some line is short and automatic receipts are off; otherwise it
    ''' returns True, after first saving a receipt document for the missing amounts when there are
    ''' any.
    ''' </summary>
    Private Function Sprawdz_Dostepnosc_Towaru(ByVal _ID_dokumentu As Integer) As Boolean
        'sprawdzam
        Dim Tabela As DataTable
        Dim Array_Brakow As New ArrayList

        Form1.dodajopis("Sprawdzam dostępność towarów...")
        ' brak is the stock available in the configured warehouse minus the ordered quantity, and
        ' also minus the bonus when bonuses reduce stock. Example: 3 available, 5 ordered and 1
        ' bonus with _Bonus_Stan gives -3.
        Tabela = Tabela_Select("MAG3_TwrId, MAG3_Ilosc, MAG3_Ilosc_Bonus, " & _
                                "isnull( (SELECT TwI_Dostepne FROM dbo.JK_Dostepne_MAG_TWR(GETDATE(), " & _Magazyn_ID & ", JK_MAG3.MAG3_TwrId) AS JK_Dostepne_MAG_TWR_1),0) - MAG3_Ilosc " & IIf(_Bonus_Stan = True, " - MAG3_Ilosc_Bonus ", "") & " AS brak", _
                                "JK_MAG3", _
                               "(MAG3_TrnId = " & _ID_dokumentu & ")", "")
        ' Only negative values are kept, stored as pairs of item ID and shortfall.
        For Each R As DataRow In Tabela.Rows
            ' Jeżeli brak stanu to określam, ile trzeba przyjąć
            If R.Item("brak") < 0 Then
                'Dodanie towaru i ilości do tabeli
                Array_Brakow.Add(New Object() {R.Item("MAG3_TwrId"), R.Item("brak")})
            End If
        Next

        If Array_Brakow.Count > 0 Then

            If _Generowac_PW = False Then
                Form_Status_Dodaj_Opis("#CWystępują braki towarowe i nie ustawiono automatycznego generowania PW! Przerywam zapis dokumentu!", False)
                Return False
            Else
                'ustawiony PW, piszę skrypt i generuję pw

                'Dodaję pierwszą pozyję zamówienia - PW
                Faktura = Faktury.AddNew
                Faktura.Rodzaj = 303000
                Faktura.TypDokumentu = 303

                Faktura.DataWys = Format(Now(), "yyyy-MM-dd")
                Faktura.DataDok = Format(Now(), "yyyy-MM-dd")
                Faktura.DataSprzedazy = Format(Now(), "yyyy-MM-dd")
                ' The receipt is booked to the contractor with code !NIEOKREŚLONY!, not to the
                ' selected customer.
                Faktura.Podmiot = Kontrahenci("Knt_Kod='!NIEOKREŚLONY!'")
                Faktura.MagazynZrodlowy = Magazyn_Zrodlowy

                'dodaje pozycje
                Dim p As CDNHlmn.IElementHaMag
                Dim c As CDNBase.ICollection

                c = Faktura.Elementy
                Form1.dodajopis("Dodaję pozycje dokumentu...")
                For Each R As Object In Array_Brakow
                    p = c.AddNew()
                    p.TowarID = R(0)
                    ' The shortfall is negative, so it is negated: a brak of -3 gives a receipt
                    ' line of 3.
                    p.Ilosc = R(1) * (-1)
                    Form1.dodajopis("Dodano pozycje - " & p.TowarKod)
                Next
                Form_Status_Dodaj_Opis("Dodałem pozycje dokumentu.", False)
                Faktura.Bufor = 0
                ' The receipt is saved on its own, before Generuj_Dokumenty starts the main
                ' document.
                Sesja.Save()
                Form_Status_Dodaj_Opis("Zapisano dokument PW.", False)
                Return True
            End If

        Else
            'jak nie ma braków to OK
            Return True
        End If
    End Function

End Module
