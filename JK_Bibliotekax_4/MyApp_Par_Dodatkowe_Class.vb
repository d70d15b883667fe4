''' <summary>
''' Lista parametrów dodatkowych programu (nazwa ustawienia, wartość domyślna, opis, rodzaj pola).
''' </summary>
Public Class MyApp_Par_Dodatkowe_Class

    Public Class Par_Dodatkowy
        Public Enum MyApp_Par_Dodatkowe_Enum_Typ_Elementow
            Pole_Tekstowe
            Rozwijana_Lista_Bez_Mozliwosci_Wprowadzania_Tekstu
        End Enum

        Public Nazwa As String
        Public Wartosc_Domyslna As String
        Public Opis As String
        Public Typ As MyApp_Par_Dodatkowe_Enum_Typ_Elementow
        Public Lista_Wartosci As String()
    End Class

    Public Lista As New List(Of Par_Dodatkowy)

    ' rejestruje parametr (ta sama nazwa drugi raz zastępuje poprzedni wpis)
    Public Sub AddNew(ByVal _Nazwa As String, ByVal _Wartosc_Domyslna As String, Optional ByVal _Opis As String = "",
                      Optional ByVal _Typ As Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow = Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Pole_Tekstowe,
                      Optional ByVal _Lista_Wartosci As String() = Nothing)
        Lista.RemoveAll(Function(p) p.Nazwa = _Nazwa)
        Lista.Add(New Par_Dodatkowy With {.Nazwa = _Nazwa, .Wartosc_Domyslna = _Wartosc_Domyslna, .Opis = _Opis,
                                          .Typ = _Typ, .Lista_Wartosci = _Lista_Wartosci})
    End Sub

    ' parametr o podanej nazwie albo Nothing
    Public Function Znajdz(ByVal _Nazwa As String) As Par_Dodatkowy
        Return Lista.Find(Function(p) p.Nazwa = _Nazwa)
    End Function

End Class
