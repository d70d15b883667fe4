''' <summary>
''' Licencja programu.
''' </summary>
Public Module Module_JK_Licencja

    ' Usługa licencji producenta nie jest tu dostępna: to zastępstwo, które odrzuca każdą licencję,
    ' więc program zawsze działa jako wersja demo. Brak kluczy, generatora i obejścia.
    Public Function JK_Czy_Demo() As Boolean
        Return True
    End Function

End Module
