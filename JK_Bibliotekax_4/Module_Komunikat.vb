''' <summary>
''' Okno komunikatu z wyborem przycisków (modalne).
''' </summary>
Public Module Module_Komunikat

    Public Enum _Tlo
        Tlo_Pomaranczowe
    End Enum

    Public Enum _Ikona
        Warning_
    End Enum

    ''' <summary>
    ''' Each value has its own drawing in Ikona_Przycisku.
    ''' </summary>
    Public Enum _Button_Ikona
        Check
        Escape
        Button_Nowy_Dokument
    End Enum

    ' wynik: pierwszy przycisk OK, drugi Cancel, trzeci Ignore (zamknięcie okna = Cancel)
    Public Enum JK_Komunikat_DialogResult_Enum
        ''' <summary>
        ''' The order matches the buttons: the first button returns OK, the second Cancel, the third
        ''' Ignore.
        ''' </summary>
        OK
        Cancel
        Ignore
    End Enum

    ' otwarte okno komunikatu (Nothing gdy zamknięte); przyciski Button1..Button3
    Public JK_Komunikat_Formatka As Form

    ' Pokazuje komunikat i czeka na wybór. Pusty tekst przycisku = brak przycisku (bez żadnego: jeden "OK").
    ' _Na_Wierzchu: okno nad innymi; _Szerokosc/_Wysokosc: rozmiar okna (-1 = domyślny);
    ' _Domyslny: przycisk wybierany klawiszem Enter; _Wlasciciel: formatka nadrzędna (albo Nothing).
    Public Function JK_Komunikat(ByVal _Tlo_ As _Tlo, ByVal _Ikona_ As _Ikona, ByVal _Tytul As String, ByVal _Tekst As String,
                                 ByVal _Przycisk1 As String, ByVal _Przycisk1_Ikona As _Button_Ikona,
                                 ByVal _Przycisk2 As String, ByVal _Przycisk2_Ikona As _Button_Ikona,
                                 ByVal _Na_Wierzchu As Boolean, ByVal _Szerokosc As Integer, ByVal _Domyslny As DialogResult, ByVal _Wysokosc As Integer,
                                 ByVal _Przycisk3 As String, ByVal _Przycisk3_Ikona As _Button_Ikona, ByVal _Wlasciciel As Object) As JK_Komunikat_DialogResult_Enum
        ' With all three texts empty, the loop below would add no button at all, so a single OK
        ' button is forced instead.
        If _Przycisk1 = "" AndAlso _Przycisk2 = "" AndAlso _Przycisk3 = "" Then _Przycisk1 = "OK"

        ' The label and buttons are laid out against this 460×190 client area. _Szerokosc and
        ' _Wysokosc are applied only after the layout.
        Dim F As New Form With {.Text = _Tytul, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .ClientSize = New Size(460, 190),
                                .TopMost = _Na_Wierzchu}
        If _Tlo_ = _Tlo.Tlo_Pomaranczowe Then F.BackColor = Color.FromArgb(255, 204, 128)

        Dim PB As New PictureBox With {.Location = New Point(16, 20), .Size = New Size(48, 48), .SizeMode = PictureBoxSizeMode.CenterImage}
        If _Ikona_ = _Ikona.Warning_ Then PB.Image = SystemIcons.Warning.ToBitmap()
        Dim L As New Label With {.Name = "Label_Tekst", .Text = _Tekst, .Location = New Point(76, 20), .Size = New Size(368, 100),
                                 .Font = New Font("Microsoft Sans Serif", 11), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
        F.Controls.Add(PB)
        F.Controls.Add(L)

        ' przyciski od prawej: trzeci, drugi, pierwszy
        Dim _Teksty() As String = {_Przycisk1, _Przycisk2, _Przycisk3}
        Dim _Ikony() As _Button_Ikona = {_Przycisk1_Ikona, _Przycisk2_Ikona, _Przycisk3_Ikona}
        Dim _Wyniki() As DialogResult = {DialogResult.OK, DialogResult.Cancel, DialogResult.Ignore}
        ' _X starts 12 pixels in from the right edge, and each shown button takes 120 pixels plus
        ' an 8 pixel gap. With all three buttons at width 460 the third sits at x=328, the second
        ' at 200 and the first at 72, all at y=138.
        Dim _X As Integer = F.ClientSize.Width - 12
        ' Counting down places the third button rightmost. An empty text is skipped without
        ' leaving a gap.
        For i As Integer = 2 To 0 Step -1
            If _Teksty(i) = "" Then Continue For
            Dim B As New Button With {.Name = "Button" & (i + 1), .Text = _Teksty(i), .Size = New Size(120, 40), .DialogResult = _Wyniki(i),
                                      .Image = Ikona_Przycisku(_Ikony(i)), .TextImageRelation = TextImageRelation.ImageBeforeText,
                                      .BackColor = SystemColors.Control, .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
            _X -= B.Width
            B.Location = New Point(_X, F.ClientSize.Height - B.Height - 12)
            _X -= 8
            F.Controls.Add(B)
            ' TabIndex follows the button number, not the placement order, so Tab moves from the
            ' first button to the third.
            B.TabIndex = i
            ' Enter is bound only when _Domyslny matches the result of a shown button. Escape
            ' closes the dialog only when the second button is shown.
            If _Wyniki(i) = _Domyslny Then F.AcceptButton = B
            If _Wyniki(i) = DialogResult.Cancel Then F.CancelButton = B
        Next

        ' Buttons anchored bottom-right and the fully anchored label follow the new size, so the
        ' layout done above stays valid.
        If _Szerokosc > 0 Then F.Width = _Szerokosc
        If _Wysokosc > 0 Then F.Height = _Wysokosc

        ' Other code can reach the open dialog through this field while ShowDialog blocks. Finally
        ' clears the field and disposes the form even if ShowDialog throws.
        JK_Komunikat_Formatka = F
        Try
            ' A non-window owner becomes Nothing, so the dialog shows without one. Any result
            ' other than OK or Ignore, including closing the window, is returned as Cancel.
            Select Case F.ShowDialog(TryCast(_Wlasciciel, IWin32Window))
                Case DialogResult.OK : Return JK_Komunikat_DialogResult_Enum.OK
                Case DialogResult.Ignore : Return JK_Komunikat_DialogResult_Enum.Ignore
                Case Else : Return JK_Komunikat_DialogResult_Enum.Cancel
            End Select
        Finally
            JK_Komunikat_Formatka = Nothing
            F.Dispose()
        End Try
    End Function

    ' komunikat o błędzie z jednym przyciskiem OK
    Friend Sub Komunikat_Bledu(ByVal _Tytul As String, ByVal _Tekst As String, Optional ByVal _Wlasciciel As Object = Nothing)
        ' The second and third texts are empty, so only OK appears. The dialog stays on top and
        ' Enter picks OK.
        JK_Komunikat(_Tlo.Tlo_Pomaranczowe, _Ikona.Warning_, _Tytul, _Tekst, "OK", _Button_Ikona.Check, "", _Button_Ikona.Escape,
                     True, -1, DialogResult.OK, -1, "", _Button_Ikona.Escape, _Wlasciciel)
    End Sub

    ' mała ikona przycisku rysowana w kodzie
    Private Function Ikona_Przycisku(ByVal _Rodzaj As _Button_Ikona) As Image
        ' A new bitmap is made on each call, so each button owns its own image.
        Dim _Bmp As New Bitmap(20, 20)
        Using G As Graphics = Graphics.FromImage(_Bmp)
            G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Select Case _Rodzaj
                Case _Button_Ikona.Check
                    Using P As New Pen(Color.Green, 3)
                        G.DrawLines(P, {New Point(3, 10), New Point(8, 15), New Point(17, 4)})
                    End Using
                Case _Button_Ikona.Escape
                    Using P As New Pen(Color.Red, 3)
                        G.DrawLine(P, 4, 4, 16, 16)
                        G.DrawLine(P, 16, 4, 4, 16)
                    End Using
                Case _Button_Ikona.Button_Nowy_Dokument
                    ' The page outline cuts off its top-right corner from (12,2) to (16,6), and
                    ' the lines after it draw the folded flap.
                    Dim _Kartka() As Point = {New Point(4, 2), New Point(12, 2), New Point(16, 6), New Point(16, 18), New Point(4, 18)}
                    G.FillPolygon(Brushes.White, _Kartka)
                    G.DrawPolygon(Pens.DimGray, _Kartka)
                    G.DrawLines(Pens.DimGray, {New Point(12, 2), New Point(12, 6), New Point(16, 6)})
            End Select
        End Using
        Return _Bmp
    End Function

End Module
