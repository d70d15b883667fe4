''' <summary>
''' The tests' own entry point for the exit job: "JKMagazyn3.Tests.exe 1" starts Form1 as the program
''' does and presses Koniec programu on the login screen, "0" on the document choice screen; the
''' program's End must end the process before the line after the click.
''' </summary>
Module Koniec
    Sub Main(ByVal Argumenty() As String)
        Dim F = If(Argumenty(0) = "0", Zalogowana(), Formatka())
        Console.WriteLine("Koniec" & Argumenty(0))
        Console.Out.Flush()
        CType(F.Controls.Find("Button_Koniec" & Argumenty(0), True)(0), Button).PerformClick()
        Console.WriteLine("po kliknięciu")
        Environment.Exit(3)
    End Sub
End Module
