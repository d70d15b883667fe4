''' <summary>
''' Pusta formatka bazowa programów: pasek tytułu ekranu u góry i pasek statusu u dołu.
''' </summary>
Public Class Form_Pusta
    Inherits Form

    ' pasek statusu i jego etykieta (widoczne w formatkach pochodnych)
    Protected Friend WithEvents SS_Dolny As New StatusStrip
    Protected Friend WithEvents TSL_Status As New ToolStripStatusLabel
    ' pasek z tytułem ekranu (formatki pochodne zaczynają swoje panele od y = 41)
    Private Label_Tytul As New Label
    ' formatka opcji, ustawiana przez projektanta formatki pochodnej
    Protected _Form_Opcje As Form = New Form

    Public Sub New()
        Label_Tytul.Name = "Label_Tytul"
        Label_Tytul.Dock = DockStyle.Top
        Label_Tytul.Height = 38
        Label_Tytul.Font = New Font("Microsoft Sans Serif", 16, FontStyle.Bold)
        Label_Tytul.TextAlign = ContentAlignment.MiddleLeft
        Label_Tytul.BackColor = Color.SteelBlue
        Label_Tytul.ForeColor = Color.White

        SS_Dolny.Name = "SS_Dolny"
        SS_Dolny.Dock = DockStyle.Bottom
        TSL_Status.Name = "TSL_Status"
        SS_Dolny.Items.Add(TSL_Status)

        Controls.Add(Label_Tytul)
        Controls.Add(SS_Dolny)
    End Sub

    ' tytuł bieżącego ekranu
    Public Sub Ustaw_Tytul_Formatki(ByVal _Tytul As String)
        Label_Tytul.Text = _Tytul
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _Form_Opcje.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
