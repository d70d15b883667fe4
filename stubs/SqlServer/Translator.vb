' Stand-in for SQL Server: translates the T-SQL the program sends into PostgreSQL.
' Works on tokens, so text inside '...' is never changed. Covers only what the callers send:
' [names], N'...', CHAR(13), ISNULL, GETDATE(), CONVERT(type, x, style), LIKE (case-insensitive
' as SQL Server's CI collation), T-SQL type names, the CREATE TABLE options of JK_MAG3,
' INSERT ... OUTPUT INSERTED.x and CREATE FUNCTION ... RETURNS TABLE AS RETURN (SELECT ...).
Imports System.Text.RegularExpressions

Public Enum RodzajZetonu
    Bialy
    Tekst
    Slowo
    Liczba
    Parametr
    Symbol
End Enum

Public Class Zeton
    Public R As RodzajZetonu
    Public T As String
    Sub New(r As RodzajZetonu, t As String)
        Me.R = r : Me.T = t
    End Sub
    Function Jest(ParamArray slowa() As String) As Boolean
        If R = RodzajZetonu.Symbol Then Return slowa.Contains(T)
        Return R = RodzajZetonu.Slowo AndAlso slowa.Any(Function(s) String.Equals(s, T, StringComparison.OrdinalIgnoreCase))
    End Function
End Class

''' <summary>One statement ready for PostgreSQL.</summary>
Public Class Polecenie
    Public Sql As String
    Public KodPolecenia As Integer                  ' DONE CurCmd: 0xC1 select, 0xC3 insert, ...
    Public Funkcja As DefinicjaFunkcji              ' CREATE FUNCTION ... RETURNS TABLE
End Class

Public Class DefinicjaFunkcji
    Public Nazwa As String
    Public TypyParametrow As New List(Of String)
    Public TrescWidoku As String                    ' body with the parameters as typed NULLs
    Public TrescFunkcji As String                   ' body with the parameters as $1..$n
End Class

Public Module Translator
    Private ReadOnly SlowaPrzedFunkcja As String() = {"select", "where", "and", "or", "on", "then", "else", "when", "return", "values", "set", "by", "in", "like", "not", "having"}

    ''' <summary>Splits a batch on ; and translates each statement.</summary>
    Public Function Tlumacz(tsql As String) As List(Of Polecenie)
        Dim _Wynik As New List(Of Polecenie)
        Dim _Biezace As New List(Of Zeton)
        For Each z In Lex(tsql).Concat({New Zeton(RodzajZetonu.Symbol, ";")})
            ' Only semicolons end a statement here, so two statements separated only by whitespace
            ' are translated as one, whereas SQL Server accepts a batch without semicolons.
            If z.Jest(";") Then
                If _Biezace.Any(Function(x) x.R <> RodzajZetonu.Bialy) Then _Wynik.Add(TlumaczPolecenie(_Biezace))
                _Biezace = New List(Of Zeton)
            Else
                _Biezace.Add(z)
            End If
        Next
        Return _Wynik
    End Function

    ' ---------- lexer ----------

    Public Function Lex(s As String) As List(Of Zeton)
        Dim w As New List(Of Zeton)
        Dim i As Integer = 0
        Dim Znak = Function(k As Integer) As Char
                       Return If(k < s.Length, s(k), ChrW(0))
                   End Function
        While i < s.Length
            Dim c As Char = s(i), _Start As Integer = i
            If Char.IsWhiteSpace(c) Then
                While i < s.Length AndAlso Char.IsWhiteSpace(s(i)) : i += 1 : End While
                w.Add(New Zeton(RodzajZetonu.Bialy, s.Substring(_Start, i - _Start)))
            ElseIf c = "-"c AndAlso Znak(i + 1) = "-"c Then
                While i < s.Length AndAlso s(i) <> vbLf : i += 1 : End While
                w.Add(New Zeton(RodzajZetonu.Bialy, " "))
            ElseIf c = "/"c AndAlso Znak(i + 1) = "*"c Then
                Dim k = s.IndexOf("*/", i + 2)
                i = If(k < 0, s.Length, k + 2)
                w.Add(New Zeton(RodzajZetonu.Bialy, " "))
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso Znak(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1 : _Start = i
                i += 1
                Do
                    If i >= s.Length Then Throw New Exception("Unclosed quotation mark after the character string '" & s.Substring(_Start) & "'.")
                    If s(i) = "'"c Then
                        If Znak(i + 1) = "'"c Then i += 2 Else i += 1 : Exit Do
                    Else
                        i += 1
                    End If
                Loop
                w.Add(New Zeton(RodzajZetonu.Tekst, s.Substring(_Start, i - _Start)))
            ElseIf c = "["c OrElse c = """"c Then
                Dim _Koniec As Char = If(c = "["c, "]"c, """"c)
                Dim _Nazwa As New StringBuilder()
                i += 1
                While i < s.Length
                    If s(i) = _Koniec Then
                        If Znak(i + 1) = _Koniec Then _Nazwa.Append(_Koniec) : i += 2 : Continue While
                        i += 1 : Exit While
                    End If
                    _Nazwa.Append(s(i)) : i += 1
                End While
                w.Add(New Zeton(RodzajZetonu.Slowo, Identyfikator(_Nazwa.ToString())))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c OrElse (c = "@"c AndAlso Znak(i + 1) = "@"c) Then
                i += If(c = "@"c, 2, 1)
                While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "$"c OrElse s(i) = "#"c) : i += 1 : End While
                w.Add(New Zeton(RodzajZetonu.Slowo, s.Substring(_Start, i - _Start)))
            ElseIf c = "@"c Then
                i += 1
                While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c) : i += 1 : End While
                w.Add(New Zeton(RodzajZetonu.Parametr, s.Substring(_Start, i - _Start)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(Znak(i + 1))) Then
                While i < s.Length AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                If (Znak(i) = "e"c OrElse Znak(i) = "E"c) AndAlso (Char.IsDigit(Znak(i + 1)) OrElse ((Znak(i + 1) = "-"c OrElse Znak(i + 1) = "+"c) AndAlso Char.IsDigit(Znak(i + 2)))) Then
                    i += 2
                    While i < s.Length AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                w.Add(New Zeton(RodzajZetonu.Liczba, s.Substring(_Start, i - _Start)))
            Else
                Dim _Dwa As String = s.Substring(i, Math.Min(2, s.Length - i))
                Dim _Dl As Integer = If({"<=", ">=", "<>", "!=", "||", "::"}.Contains(_Dwa), 2, 1)
                w.Add(New Zeton(RodzajZetonu.Symbol, s.Substring(i, _Dl)))
                i += _Dl
            End If
        End While
        Return w
    End Function

    ''' <summary>[Name] or "Name": plain when it can be, else quoted in lower case (PostgreSQL folds).</summary>
    Private Function Identyfikator(nazwa As String) As String
        If Regex.IsMatch(nazwa, "^[A-Za-z_][A-Za-z0-9_]*$") Then Return nazwa
        Return """" & nazwa.ToLowerInvariant().Replace("""", """""") & """"
    End Function

    ' ---------- helpers on token lists ----------

    Private Function Nast(z As List(Of Zeton), i As Integer) As Integer
        For k = i + 1 To z.Count - 1
            If z(k).R <> RodzajZetonu.Bialy Then Return k
        Next
        Return -1
    End Function

    Private Function Poprz(z As List(Of Zeton), i As Integer) As Integer
        For k = i - 1 To 0 Step -1
            If z(k).R <> RodzajZetonu.Bialy Then Return k
        Next
        Return -1
    End Function

    Private Function JestNa(z As List(Of Zeton), i As Integer, ParamArray slowa() As String) As Boolean
        Return i >= 0 AndAlso i < z.Count AndAlso z(i).Jest(slowa)
    End Function

    ''' <summary>Index of the ) matching the ( at i.</summary>
    Private Function Para(z As List(Of Zeton), i As Integer) As Integer
        Dim _Poziom As Integer = 0
        For k = i To z.Count - 1
            If z(k).Jest("(") Then _Poziom += 1
            If z(k).Jest(")") Then
                _Poziom -= 1
                If _Poziom = 0 Then Return k
            End If
        Next
        Throw New Exception("Incorrect syntax: missing ')'.")
    End Function

    ''' <summary>Indexes of the commas at the top level between a and b (exclusive).</summary>
    Private Function Przecinki(z As List(Of Zeton), a As Integer, b As Integer) As List(Of Integer)
        Dim w As New List(Of Integer), _Poziom As Integer = 0
        For k = a + 1 To b - 1
            If z(k).Jest("(") Then _Poziom += 1
            If z(k).Jest(")") Then _Poziom -= 1
            If _Poziom = 0 AndAlso z(k).Jest(",") Then w.Add(k)
        Next
        Return w
    End Function

    Private Sub Usun(z As List(Of Zeton), a As Integer, b As Integer)
        For k = a To b
            z(k) = New Zeton(RodzajZetonu.Bialy, If(k = a, " ", ""))
        Next
    End Sub

    Private Function Tekst(z As IEnumerable(Of Zeton)) As String
        Return String.Concat(z.Select(Function(x) x.T))
    End Function

    Private Function Kopia(z As IEnumerable(Of Zeton)) As List(Of Zeton)
        Return z.Select(Function(x) New Zeton(x.R, x.T)).ToList()
    End Function

    ' ---------- statements ----------

    Private Function TlumaczPolecenie(z As List(Of Zeton)) As Polecenie
        Dim p As New Polecenie()
        Dim _Pierwsze As Integer = Nast(z, -1)
        If JestNa(z, _Pierwsze, "create") AndAlso JestNa(z, Nast(z, _Pierwsze), "function") Then
            p.Funkcja = TlumaczFunkcje(z, Nast(z, _Pierwsze))
            Return p
        End If
        TlumaczZetony(z)
        p.Sql = Tekst(z).Trim()
        Select Case z(_Pierwsze).T.ToLowerInvariant()
            Case "select" : p.KodPolecenia = &HC1
            Case "insert" : p.KodPolecenia = &HC3
            Case "delete" : p.KodPolecenia = &HC4
            Case "update" : p.KodPolecenia = &HC5
        End Select
        Return p
    End Function

    ''' <summary>The token-level translation of one statement (or of a function body).</summary>
    Private Sub TlumaczZetony(z As List(Of Zeton))
        Dim _Pierwsze As Integer = Nast(z, -1)
        Dim _Create As Boolean = JestNa(z, _Pierwsze, "create")
        Dim _Insert As Boolean = JestNa(z, _Pierwsze, "insert")
        Dim i As Integer = 0
        While i < z.Count
            Dim t = z(i)
            If t.R = RodzajZetonu.Slowo Then
                Dim n As Integer = Nast(z, i), p As Integer = Poprz(z, i)
                Dim _Kropka As Boolean = JestNa(z, n, ".") OrElse JestNa(z, p, ".")
                Select Case t.T.ToLowerInvariant()
                    Case "isnull"
                        ' coalesce takes its result type by type precedence over all its
                        ' arguments, whereas SQL Server's ISNULL takes the type of the first
                        ' argument and truncates the second to fit it.
                        If JestNa(z, n, "(") Then t.T = "coalesce"
                    Case "getdate"
                        If JestNa(z, n, "(") AndAlso JestNa(z, Nast(z, n), ")") Then
                            ' PostgreSQL's localtimestamp is the start time of the current
                            ' transaction, not the time of the statement as with GETDATE, and it
                            ' has millisecond steps rather than the 1/300-second steps of
                            ' datetime.
                            t.T = "localtimestamp(3)" : Usun(z, n, Nast(z, n))
                        End If
                    Case "char"
                        ' CHAR(13) the function, not the type of CAST(x AS char(n)) or a column
                        If JestNa(z, n, "(") AndAlso (p < 0 OrElse (z(p).R = RodzajZetonu.Symbol AndAlso z(p).T <> ")") OrElse
                                (z(p).R = RodzajZetonu.Slowo AndAlso SlowaPrzedFunkcja.Contains(z(p).T.ToLowerInvariant()))) Then t.T = "chr"
                    Case "convert"
                        If JestNa(z, n, "(") Then
                            ' CONVERT(type, x [, style]) -> CAST(x AS type)
                            Dim k As Integer = Para(z, n)
                            Dim c = Przecinki(z, n, k)
                            If c.Count = 0 Then Throw New Exception("Incorrect syntax near 'CONVERT'.")
                            ' Any style argument is dropped, so the value is cast in PostgreSQL's
                            ' default format, whereas SQL Server formats dates and numbers
                            ' according to the style.
                            Dim _Koniec As Integer = If(c.Count > 1, c(1), k)
                            Dim _Nowe As New List(Of Zeton) From {New Zeton(RodzajZetonu.Slowo, "CAST"), New Zeton(RodzajZetonu.Symbol, "(")}
                            _Nowe.AddRange(z.GetRange(c(0) + 1, _Koniec - c(0) - 1))
                            _Nowe.Add(New Zeton(RodzajZetonu.Bialy, " ")) : _Nowe.Add(New Zeton(RodzajZetonu.Slowo, "AS")) : _Nowe.Add(New Zeton(RodzajZetonu.Bialy, " "))
                            _Nowe.AddRange(z.GetRange(n + 1, c(0) - n - 1))
                            _Nowe.Add(New Zeton(RodzajZetonu.Symbol, ")"))
                            z.RemoveRange(i, k - i + 1)
                            z.InsertRange(i, _Nowe)
                        End If
                    Case "like"
                        ' ILIKE has no [ ] character classes, so a T-SQL pattern such as [0-9]
                        ' matches the brackets literally here.
                        t.T = "ILIKE"
                    Case "datetime"
                        ' A PostgreSQL timestamp keeps microseconds, whereas SQL Server's datetime
                        ' rounds to steps of 1/300 second.
                        If Not _Kropka Then t.T = "timestamp"
                    Case "nvarchar"
                        If Not _Kropka Then t.T = "varchar"
                    Case "identity"
                        If _Create Then
                            Dim _Opis As String = "generated by default as identity"
                            If JestNa(z, n, "(") Then
                                Dim k As Integer = Para(z, n)
                                Dim c = Przecinki(z, n, k)
                                If c.Count = 1 Then _Opis &= " (start with " & Tekst(z.GetRange(n + 1, c(0) - n - 1)).Trim() & " increment by " & Tekst(z.GetRange(c(0) + 1, k - c(0) - 1)).Trim() & ")"
                                Usun(z, n, k)
                            End If
                            t.T = _Opis
                        End If
                    Case "clustered"
                        If _Create Then Usun(z, i, i)
                    Case "on"
                        If _Create AndAlso JestNa(z, n, "primary") Then Usun(z, i, n)
                    Case "with"
                        ' WITH (PAD_INDEX = OFF, ...) after a constraint
                        If _Create AndAlso JestNa(z, n, "(") AndAlso JestNa(z, p, ")") Then Usun(z, i, Para(z, n))
                    Case "key"
                        If _Create AndAlso JestNa(z, n, "clustered") Then n = Nast(z, n)
                        If _Create AndAlso JestNa(z, n, "(") Then
                            Dim k As Integer = Para(z, n)
                            For x = n + 1 To k - 1
                                If z(x).Jest("asc", "desc") Then Usun(z, x, x)
                            Next
                        End If
                    Case "output"
                        If _Insert Then
                            ' INSERT INTO t (...) OUTPUT INSERTED.x VALUES (...) -> ... RETURNING x
                            Dim k As Integer = n, _Poziom As Integer = 0
                            While k >= 0
                                If z(k).Jest("(") Then _Poziom += 1
                                If z(k).Jest(")") Then _Poziom -= 1
                                If _Poziom = 0 AndAlso z(k).Jest("values", "select", "default") Then Exit While
                                k = Nast(z, k)
                            End While
                            If k < 0 Then Throw New Exception("Incorrect syntax near 'OUTPUT'.")
                            Dim _Lista = Kopia(z.GetRange(i + 1, k - i - 1))
                            For x = 0 To _Lista.Count - 1
                                If _Lista(x).Jest("inserted") AndAlso JestNa(_Lista, Nast(_Lista, x), ".") Then
                                    Usun(_Lista, x, Nast(_Lista, x)) : _Lista(x).T = ""
                                End If
                            Next
                            Usun(z, i, k - 1)
                            z.Add(New Zeton(RodzajZetonu.Bialy, " RETURNING "))
                            z.AddRange(_Lista)
                        End If
                End Select
            End If
            i += 1
        End While
    End Sub

    ''' <summary>CREATE FUNCTION name(@p type, ...) RETURNS TABLE AS RETURN ( SELECT ... )</summary>
    Private Function TlumaczFunkcje(z As List(Of Zeton), iFunction As Integer) As DefinicjaFunkcji
        Dim f As New DefinicjaFunkcji()
        Dim i As Integer = Nast(z, iFunction)
        Dim _Nazwa As New StringBuilder()
        While i >= 0 AndAlso Not z(i).Jest("(")
            _Nazwa.Append(z(i).T) : i = Nast(z, i)
        End While
        If i < 0 Then Throw New Exception("Incorrect syntax near 'FUNCTION'.")
        f.Nazwa = _Nazwa.ToString()
        Dim k As Integer = Para(z, i)
        Dim _Nazwy As New List(Of String)
        Dim _Granice = Przecinki(z, i, k)
        _Granice.Insert(0, i) : _Granice.Add(k)
        For x = 0 To _Granice.Count - 2
            Dim a As Integer = Nast(z, _Granice(x))
            If a >= _Granice(x + 1) Then Continue For
            If z(a).R <> RodzajZetonu.Parametr Then Throw New Exception("Incorrect syntax near '" & z(a).T & "'.")
            _Nazwy.Add(z(a).T.ToLowerInvariant())
            Dim _Typ = Kopia(z.GetRange(a + 1, _Granice(x + 1) - a - 1))
            TlumaczZetony(_Typ)
            f.TypyParametrow.Add(Tekst(_Typ).Trim())
        Next
        Dim r As Integer = Nast(z, k)
        For Each _Slowo In {"returns", "table", "as", "return"}
            If Not JestNa(z, r, _Slowo) Then Throw New Exception("The stand-in takes only inline table functions: CREATE FUNCTION ... RETURNS TABLE AS RETURN (SELECT ...).")
            r = Nast(z, r)
        Next
        Dim _Tresc As List(Of Zeton)
        If JestNa(z, r, "(") Then
            _Tresc = Kopia(z.GetRange(r + 1, Para(z, r) - r - 1))
        Else
            _Tresc = Kopia(z.Skip(r))
        End If
        TlumaczZetony(_Tresc)
        Dim _Widok = Kopia(_Tresc)
        For x = 0 To _Tresc.Count - 1
            If _Tresc(x).R = RodzajZetonu.Parametr Then
                Dim n As Integer = _Nazwy.IndexOf(_Tresc(x).T.ToLowerInvariant())
                If n < 0 Then Throw New Exception("Must declare the scalar variable """ & _Tresc(x).T & """.")
                _Tresc(x).T = "$" & (n + 1)
                _Widok(x).T = "CAST(NULL AS " & f.TypyParametrow(n) & ")"
            End If
        Next
        f.TrescFunkcji = Tekst(_Tresc).Trim()
        f.TrescWidoku = Tekst(_Widok).Trim()
        Return f
    End Function
End Module
