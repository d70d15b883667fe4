' Stand-in for SQL Server: one client connection. Answers pre-login and login, then runs each
' SQL batch or sp_executesql call on its own PostgreSQL connection (Npgsql) and sends the results
' back as TDS tokens. Every answer comes from PostgreSQL.
Imports System.Collections.Concurrent
Imports System.Net.Sockets
Imports Npgsql
Imports NpgsqlTypes

Public Class Sesja
    Public Shared PolaczeniePg As String = ""

    Private ReadOnly _Klient As TcpClient
    Private _S As Stream
    Private _Pg As NpgsqlConnection
    ' An attention (type 6) may come while a statement runs, so a reader task watches the socket.
    Private ReadOnly _Kolejka As New BlockingCollection(Of Tuple(Of Byte, Byte()))
    Private ReadOnly _Blokada As New Object()
    Private _Wykonuje As Boolean, _Uwaga As Boolean
    Private _Komenda As NpgsqlCommand

    Sub New(klient As TcpClient)
        _Klient = klient
    End Sub

    Public Sub Obsluz()
        Try
            Using _Klient
                _S = _Klient.GetStream()
                Threading.Tasks.Task.Run(AddressOf Czytaj)
                Do
                    Dim _Komunikat = _Kolejka.Take()
                    Dim _Typ As Byte = _Komunikat.Item1, d As Byte() = _Komunikat.Item2
                    If d Is Nothing Then Exit Do
                    Select Case _Typ
                        Case &H12 : Wyslij(_S, 4, OdpowiedzPrelogin())
                        Case &H10 : If Not Zaloguj(d) Then Exit Do
                        Case 1
                            Dim _Naglowki As Integer = BitConverter.ToInt32(d, 0)
                            Odpowiedz(Wykonaj(Encoding.Unicode.GetString(d, _Naglowki, d.Length - _Naglowki), Nothing, False))
                        Case 3 : Odpowiedz(Rpc(d))
                        Case 6 : Odpowiedz(Nothing)
                        ' Packet types that SQL Server does handle, such as bulk load data (7) or
                        ' transaction manager requests (14), only get this error reply here.
                        Case Else
                            Dim m As New MemoryStream()
                            BladToken(m, 50000, 16, "The SQL Server stand-in does not handle TDS packets of type " & _Typ & ".")
                            Done(m, &HFD, 2, 0, 0)
                            Wyslij(_S, 4, m.ToArray())
                    End Select
                Loop
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("Client: " & ex.Message)
        Finally
            If _Pg IsNot Nothing Then _Pg.Dispose()
        End Try
    End Sub

    Private Sub Czytaj()
        Try
            Do
                Dim _Typ As Byte
                Dim d = CzytajKomunikat(_S, _Typ)
                If d Is Nothing Then Exit Do
                SyncLock _Blokada
                    If _Typ = 6 AndAlso _Wykonuje Then
                        ' cancel the running statement; the reply becomes DONE with the attention flag
                        _Uwaga = True
                        If _Komenda IsNot Nothing Then _Komenda.Cancel()
                        Continue Do
                    End If
                    If _Typ = 1 OrElse _Typ = 3 Then _Wykonuje = True
                End SyncLock
                _Kolejka.Add(Tuple.Create(_Typ, d))
            Loop
        Catch ex As Exception
        End Try
        _Kolejka.Add(Tuple.Create(CByte(0), CType(Nothing, Byte())))
    End Sub

    ''' <summary>Sends a reply; after an attention only the DONE with the attention flag.</summary>
    Private Sub Odpowiedz(dane As Byte())
        SyncLock _Blokada
            _Wykonuje = False
            If _Uwaga OrElse dane Is Nothing Then
                _Uwaga = False
                Dim m As New MemoryStream()
                Done(m, &HFD, &H20, 0, 0)
                dane = m.ToArray()
            End If
            Wyslij(_S, 4, dane)
        End SyncLock
    End Sub

    ''' <summary>LOGIN7: any login is accepted; the database CDN_Firma is the PostgreSQL database cdn_firma.</summary>
    Private Function Zaloguj(d As Byte()) As Boolean
        Dim _Baza As String = BazaZLogowania(d)
        Dim m As New MemoryStream()
        Try
            If _Baza = "" Then Throw New Exception("no database given")
            Dim b As New NpgsqlConnectionStringBuilder(PolaczeniePg)
            b.Database = _Baza.ToLowerInvariant()
            b.SearchPath = "dbo,public"
            _Pg = New NpgsqlConnection(b.ConnectionString)
            _Pg.Open()
        Catch ex As Exception
            BladToken(m, 4060, 11, "Cannot open database """ & _Baza & """ requested by the login. The login failed. (" & ex.Message & ")")
            Done(m, &HFD, 2, 0, 0)
            Wyslij(_S, 4, m.ToArray())
            Return False
        End Try
        EnvChangeBaza(m, _Baza)
        EnvChangeKolacja(m)
        LoginAck(m)
        Done(m, &HFD, 0, 0, 0)
        Wyslij(_S, 4, m.ToArray())
        Return True
    End Function

    ''' <summary>RPC: only sp_executesql (by name or ProcID 10).</summary>
    Private Function Rpc(d As Byte()) As Byte()
        Dim _Procedura As String = ""
        Dim _Parametry As List(Of ParametrRpc)
        Dim m As New MemoryStream()
        Try
            _Parametry = CzytajRpc(d, _Procedura)
        Catch ex As Exception
            BladToken(m, 8016, 16, ex.Message)
            Done(m, &HFE, 2, 0, 0)
            Return m.ToArray()
        End Try
        Dim _Nazwa As String = _Procedura.ToLowerInvariant().Replace("[", "").Replace("]", "")
        ' Any other procedure gets error 2812 as if it did not exist, even ones that SQL Server
        ' itself provides, such as sp_prepexec.
        If _Nazwa <> "#10" AndAlso _Nazwa <> "sp_executesql" AndAlso Not _Nazwa.EndsWith(".sp_executesql") Then
            BladToken(m, 2812, 16, "Could not find stored procedure '" & _Procedura & "'.")
            Done(m, &HFE, 2, 0, 0)
            Return m.ToArray()
        End If
        ' @stmt, @params (declarations; the values carry their own types), then the values
        Return Wykonaj(Convert.ToString(_Parametry(0).Wartosc), _Parametry.Skip(2).ToList(), True)
    End Function

    ''' <summary>Runs a batch statement by statement; an error ends the batch. Returns the reply.</summary>
    Private Function Wykonaj(tsql As String, parametry As List(Of ParametrRpc), rpc As Boolean) As Byte()
        Dim m As New MemoryStream()
        Dim _TokenDone As Byte = If(rpc, CByte(&HFF), CByte(&HFD))
        Dim _Blad As Boolean = False
        Try
            Dim _Polecenia = Tlumacz(tsql)
            For x = 0 To _Polecenia.Count - 1
                Dim _Wiersze As Long = WykonajJedno(_Polecenia(x), parametry, m)
                Dim _Status As Integer = If(_Wiersze >= 0, &H10, 0)
                If x < _Polecenia.Count - 1 OrElse rpc Then _Status = _Status Or 1
                Done(m, _TokenDone, _Status, _Polecenia(x).KodPolecenia, Math.Max(_Wiersze, 0))
            Next
            If _Polecenia.Count = 0 AndAlso Not rpc Then Done(m, &HFD, 0, 0, 0)
        Catch ex As Exception
            Dim _Numer As Integer = 50000
            Dim pe = TryCast(ex, PostgresException)
            If pe IsNot Nothing Then
                Select Case pe.SqlState
                    Case "42P01" : _Numer = 208      ' invalid object name
                    Case "42703" : _Numer = 207      ' invalid column name
                    Case "42P07", "42723" : _Numer = 2714 ' already an object of that name
                    Case "23505" : _Numer = 2627     ' unique key violation
                    Case "42601" : _Numer = 102      ' incorrect syntax
                End Select
            End If
            Console.Error.WriteLine("Error: " & ex.Message.Split(ChrW(10))(0) & " | " & tsql.Replace(vbCr, " ").Replace(vbLf, " "))
            BladToken(m, _Numer, 16, If(pe IsNot Nothing, pe.MessageText, ex.Message))
            ' Any error skips the statements still left. For many errors, such as a duplicate key
            ' (2627), SQL Server ends only the failing statement and runs the rest of the batch.
            Done(m, _TokenDone, If(rpc, 3, 2), 0, 0)
            _Blad = True
        End Try
        If rpc Then
            ReturnStatus(m, 0)
            Done(m, &HFE, If(_Blad, 2, 0), 0, 0)
        End If
        Return m.ToArray()
    End Function

    Private Function WykonajJedno(p As Polecenie, parametry As List(Of ParametrRpc), m As Stream) As Long
        If p.Funkcja IsNot Nothing Then
            UtworzFunkcje(p.Funkcja)
            Return -1
        End If
        Using cmd As New NpgsqlCommand(p.Sql, _Pg)
            If parametry IsNot Nothing Then
                For Each r In parametry
                    cmd.Parameters.Add(ParametrPg(r))
                Next
            End If
            SyncLock _Blokada
                If _Uwaga Then Throw New OperationCanceledException()
                _Komenda = cmd
            End SyncLock
            Try
                Return WykonajKomende(cmd, m)
            Finally
                SyncLock _Blokada
                    _Komenda = Nothing
                End SyncLock
            End Try
        End Using
    End Function

    ''' <summary>Runs one command; writes its result set, if any. Returns the row count (-1 when none).</summary>
    Private Function WykonajKomende(cmd As NpgsqlCommand, m As Stream) As Long
        Using c = cmd.ExecuteReader()
            If c.FieldCount = 0 Then Return c.RecordsAffected
            Dim _Kolumny As New List(Of Kolumna)
            For i = 0 To c.FieldCount - 1
                _Kolumny.Add(OpisKolumny(c.GetName(i), c.GetDataTypeName(i)))
            Next
            Dim _Wiersze As New List(Of Object())
            While c.Read()
                Dim w(c.FieldCount - 1) As Object
                c.GetValues(w)
                _Wiersze.Add(w)
            End While
            ' numeric without a declared scale: the largest scale among the values
            For i = 0 To _Kolumny.Count - 1
                If _Kolumny(i).Typ = TypKolumny.Dziesietna AndAlso _Kolumny(i).Skala < 0 Then
                    Dim i2 = i
                    _Kolumny(i).Skala = Math.Min(28, _Wiersze.Select(Function(w) If(TypeOf w(i2) Is Decimal, SkalaWartosci(CDec(w(i2))), 0)).DefaultIfEmpty(0).Max())
                End If
            Next
            ColMetadata(m, _Kolumny)
            For Each w In _Wiersze
                Wiersz(m, _Kolumny, w)
            Next
            Return _Wiersze.Count
        End Using
    End Function


    ''' <summary>PostgreSQL type name -> TDS column type.</summary>
    Private Function OpisKolumny(nazwa As String, typ As String) As Kolumna
        Dim k As New Kolumna With {.Nazwa = If(nazwa = "?column?", "", nazwa)}
        Dim _Liczby = Text.RegularExpressions.Regex.Matches(typ, "\d+").Select(Function(x) CInt(x.Value)).ToList()
        ' A smallint column is sent as a 4-byte int here. SQL Server reports smallint as its own
        ' 2-byte type.
        If typ = "integer" OrElse typ = "smallint" Then
            k.Typ = TypKolumny.Int4
        ElseIf typ = "bigint" Then
            k.Typ = TypKolumny.Int8
        ElseIf typ = "boolean" Then
            k.Typ = TypKolumny.Bit
        ElseIf typ = "double precision" OrElse typ = "real" Then
            k.Typ = TypKolumny.Float
        ElseIf typ.StartsWith("numeric") Then
            k.Typ = TypKolumny.Dziesietna
            k.Skala = If(_Liczby.Count = 2, _Liczby(1), -1)
        ElseIf typ.StartsWith("timestamp") OrElse typ = "date" Then
            k.Typ = TypKolumny.Data
        Else
            k.Typ = TypKolumny.Tekst
            k.MaxZnakow = If((typ.StartsWith("character") OrElse typ.StartsWith("varchar")) AndAlso _Liczby.Count = 1 AndAlso _Liczby(0) <= 4000, _Liczby(0), 0)
        End If
        Return k
    End Function

    Private Function ParametrPg(r As ParametrRpc) As NpgsqlParameter
        Dim p As New NpgsqlParameter(r.Nazwa.TrimStart("@"c), r.Wartosc)
        Select Case r.TypTds
            Case &HE7, &HEF, &HA7, &HAF, &H63, &H23
                ' texts go as 'unknown', so PostgreSQL converts them as SQL Server would
                p.NpgsqlDbType = NpgsqlDbType.Unknown
            Case &H26, &H38, &H34, &H30 : If TypeOf r.Wartosc Is DBNull Then p.NpgsqlDbType = NpgsqlDbType.Integer
            Case &H7F : p.NpgsqlDbType = NpgsqlDbType.Bigint
            Case &H6A, &H6C, &H6E : p.NpgsqlDbType = NpgsqlDbType.Numeric
            Case &H6D, &H3E, &H3B : p.NpgsqlDbType = NpgsqlDbType.Double
            Case &H68, &H32 : p.NpgsqlDbType = NpgsqlDbType.Boolean
            Case &H6F, &H3D, &H2A, &H28 : p.NpgsqlDbType = NpgsqlDbType.Timestamp
        End Select
        Return p
    End Function

    ''' <summary>
    ''' An inline table function becomes a PostgreSQL SQL function RETURNS TABLE(...); its column
    ''' types are read from a temporary view of the body with the parameters as typed NULLs.
    ''' </summary>
    Private Sub UtworzFunkcje(f As DefinicjaFunkcji)
        Dim _Widok As String = "jk_typy_" & Guid.NewGuid().ToString("N")
        Dim _Kolumny As New List(Of String)
        Using cmd As New NpgsqlCommand("CREATE TEMP VIEW " & _Widok & " AS " & f.TrescWidoku, _Pg)
            cmd.ExecuteNonQuery()
        End Using
        Try
            Using cmd As New NpgsqlCommand("SELECT a.attname, format_type(a.atttypid, a.atttypmod) FROM pg_attribute a " &
                                           "WHERE a.attrelid = ('pg_temp.' || @w)::regclass AND a.attnum > 0 AND NOT a.attisdropped ORDER BY a.attnum", _Pg)
                cmd.Parameters.AddWithValue("w", _Widok)
                Using c = cmd.ExecuteReader()
                    While c.Read()
                        _Kolumny.Add("""" & c.GetString(0).Replace("""", """""") & """ " & c.GetString(1))
                    End While
                End Using
            End Using
        Finally
            Using cmd As New NpgsqlCommand("DROP VIEW " & _Widok, _Pg)
                cmd.ExecuteNonQuery()
            End Using
        End Try
        Dim _Sql As String = "CREATE FUNCTION " & f.Nazwa & "(" & String.Join(", ", f.TypyParametrow) & ") RETURNS TABLE(" &
                             String.Join(", ", _Kolumny) & ") LANGUAGE sql STABLE AS $jk_tresc$ " & f.TrescFunkcji & " $jk_tresc$"
        Using cmd As New NpgsqlCommand(_Sql, _Pg)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class
