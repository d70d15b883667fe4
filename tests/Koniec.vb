''' <summary>
''' The tests' own entry point for the ways the program ends: "JKMagazyn3.Tests.exe 1" starts
''' Form1 as the program does and presses Koniec programu on the login screen, "0" on the document
''' choice screen, "bez_bazy" starts it with no database to reach and answers the message. The
''' program's End must end the process before the line after it.
''' </summary>
Module Koniec
    Sub Main(ByVal Argumenty() As String)
        If Argumenty(0) = "bez_bazy" Then
            Ustawienia()
            Ustaw("Serwer_Adres", "127.0.0.1,1")
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Console.WriteLine("Koniec: " & Komunikat)
            Odpowiedz(1, Sub() Global.JK_Magazyn3.My.MyProject.Forms.Form1.Show())
        Else
            Dim F = If(Argumenty(0) = "0", Zalogowana(), Formatka())
            Console.WriteLine("Koniec" & Argumenty(0))
            Console.Out.Flush()
            CType(F.Controls.Find("Button_Koniec" & Argumenty(0), True)(0), Button).PerformClick()
        End If
        Console.WriteLine("po kliknięciu")
        Environment.Exit(3)
    End Sub
End Module
