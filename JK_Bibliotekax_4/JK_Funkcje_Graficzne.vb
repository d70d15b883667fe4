''' <summary>
''' Wygląd formatek: podświetlanie przycisków (Button) pod kursorem myszy.
''' </summary>
Public Module JK_Funkcje_Graficzne

    Private ReadOnly Kolor_Podswietlenia As Color = Color.LightSkyBlue
    ' kolor przycisku sprzed podświetlenia (kolor, UseVisualStyleBackColor)
    Private ReadOnly _Kolory As New Dictionary(Of Control, Tuple(Of Color, Boolean))

    ' dodaje obsługę MouseEnter/MouseLeave przyciskom formatki (także w panelach)
    Public Sub JK_Dodaj_Handler_MouseEnter_Leave(ByVal _Kontrolka As Control)
        ' Recurses into every child control, so buttons nested in panels or group boxes also get
        ' handlers; calling it twice on the same form attaches each handler twice.
        For Each K As Control In _Kontrolka.Controls
            If TypeOf K Is Button Then
                AddHandler K.MouseEnter, AddressOf Przycisk_MouseEnter
                AddHandler K.MouseLeave, AddressOf Przycisk_MouseLeave
            End If
            JK_Dodaj_Handler_MouseEnter_Leave(K)
        Next
    End Sub

    Private Sub Przycisk_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Dim B As Button = sender
        ' Only the first enter stores the colours, so a repeated enter before a leave cannot save
        ' the highlight colour as the original.
        If Not _Kolory.ContainsKey(B) Then _Kolory(B) = Tuple.Create(B.BackColor, B.UseVisualStyleBackColor)
        B.BackColor = Kolor_Podswietlenia
    End Sub

    Private Sub Przycisk_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        Dim B As Button = sender
        ' A leave with no stored entry does nothing. The entry is removed after restoring, so the
        ' next enter records the button's current colours again.
        If Not _Kolory.ContainsKey(B) Then Return
        B.BackColor = _Kolory(B).Item1
        B.UseVisualStyleBackColor = _Kolory(B).Item2
        _Kolory.Remove(B)
    End Sub

End Module
