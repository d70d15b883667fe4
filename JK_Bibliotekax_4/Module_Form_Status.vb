''' <summary>
''' Okno statusu (niemodalne) z kolejnymi opisami wykonywanych kroków.
''' </summary>
Public Module Module_Form_Status

    ' okno statusu (tworzone przy pierwszym opisie, ponownie po zamknięciu)
    Public Form_Status_Formatka As Form
    Private _Lista As ListView

    ' dopisuje linię; "#C" na początku = linia czerwona, "#P" = pogrubiona
    ' _Odswiez: True od razu odrysowuje okno (w trakcie długiej pracy programu)
    Public Sub Form_Status_Dodaj_Opis(ByVal _Opis As String, Optional ByVal _Odswiez As Boolean = True)
        If Form_Status_Formatka Is Nothing OrElse Form_Status_Formatka.IsDisposed Then
            Form_Status_Formatka = New Form With {.Text = "Status", .Name = "Form_Status", .ClientSize = New Size(640, 400),
                                                  .StartPosition = FormStartPosition.CenterScreen, .ShowInTaskbar = False}
            _Lista = New ListView With {.Name = "ListView_Opisy", .Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True,
                                        .HeaderStyle = ColumnHeaderStyle.None, .Font = New Font("Microsoft Sans Serif", 10)}
            _Lista.Columns.Add("Opis", 610)
            Form_Status_Formatka.Controls.Add(_Lista)
        End If
        If Not Form_Status_Formatka.Visible Then Form_Status_Formatka.Show()

        Dim _Linia As New ListViewItem
        Select Case Left(_Opis, 2)
            Case "#C"
                _Linia.ForeColor = Color.Red
                _Opis = Mid(_Opis, 3)
            Case "#P"
                _Linia.Font = New Font(_Lista.Font, FontStyle.Bold)
                _Opis = Mid(_Opis, 3)
        End Select
        _Linia.Text = _Opis
        _Lista.Items.Add(_Linia)
        _Linia.EnsureVisible()
        If _Odswiez Then Form_Status_Formatka.Refresh()
    End Sub

End Module
