' Stand-in for SQL Server: the part of TDS 7.4 that System.Data.SqlClient (Mono 6.8, managed TCP) uses.
' Packets in and out, the tokens of a reply (LOGINACK, ENVCHANGE, COLMETADATA, ROW, DONE, ERROR)
' and the parameters of an RPC call to sp_executesql.
Imports System.Net.Sockets
Imports System.Numerics

Public Enum TypKolumny
    Int4
    Int8
    Bit
    Float
    Dziesietna
    Tekst
    Data
End Enum

Public Class Kolumna
    Public Nazwa As String
    Public Typ As TypKolumny
    Public Skala As Integer          ' Dziesietna
    Public MaxZnakow As Integer      ' Tekst: 1..4000, 0 = nvarchar(max)
End Class

Public Class ParametrRpc
    Public Nazwa As String
    Public Wartosc As Object         ' DBNull.Value for NULL
    Public TypTds As Byte
End Class

Public Module Tds
    Public Const PAKIET As Integer = 4096
    ' Polish_CI_AS: LCID 0x0415, ignore case/kana/width, sort id 0
    Public ReadOnly Kolacja As Byte() = {&H15, &H4, &HD0, &H0, &H0}
    Private ReadOnly Kodowanie1250 As Encoding = InicjujKodowanie()

    Private Function InicjujKodowanie() As Encoding
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1250)
    End Function

    ' ---------- packets ----------

    ''' <summary>Reads one message (packets up to EOM). Nothing at the end of the stream.</summary>
    Public Function CzytajKomunikat(s As Stream, ByRef _Typ As Byte) As Byte()
        Dim _Dane As New MemoryStream()
        Dim _Naglowek(7) As Byte
        Do
            If Not CzytajDokladnie(s, _Naglowek, 8) Then Return Nothing
            _Typ = _Naglowek(0)
            Dim _Dlugosc As Integer = (CInt(_Naglowek(2)) << 8) Or _Naglowek(3)
            Dim _Tresc(_Dlugosc - 9) As Byte
            If _Dlugosc > 8 AndAlso Not CzytajDokladnie(s, _Tresc, _Dlugosc - 8) Then Return Nothing
            _Dane.Write(_Tresc, 0, _Dlugosc - 8)
            If (_Naglowek(1) And 1) = 1 Then Exit Do
        Loop
        Return _Dane.ToArray()
    End Function

    Private Function CzytajDokladnie(s As Stream, bufor As Byte(), ile As Integer) As Boolean
        Dim _Jest As Integer = 0
        While _Jest < ile
            Dim n As Integer = s.Read(bufor, _Jest, ile - _Jest)
            If n <= 0 Then Return False
            _Jest += n
        End While
        Return True
    End Function

    ''' <summary>Sends a message split into packets; the last one has the EOM status.</summary>
    Public Sub Wyslij(s As Stream, typ As Byte, dane As Byte())
        Dim _Poz As Integer = 0, _Nr As Integer = 1
        Do
            Dim _Ile As Integer = Math.Min(PAKIET - 8, dane.Length - _Poz)
            Dim _Ostatni As Boolean = _Poz + _Ile >= dane.Length
            Dim p(_Ile + 7) As Byte
            p(0) = typ : p(1) = If(_Ostatni, CByte(1), CByte(0))
            p(2) = CByte((_Ile + 8) >> 8) : p(3) = CByte((_Ile + 8) And &HFF)
            ' Header bytes 4 and 5 (SPID) and byte 7 (window) always stay zero in this stub, while
            ' SQL Server puts the session id in bytes 4 and 5.
            p(6) = CByte(_Nr And &HFF)
            Array.Copy(dane, _Poz, p, 8, _Ile)
            s.Write(p, 0, p.Length)
            _Poz += _Ile : _Nr += 1
            If _Ostatni Then Exit Do
        Loop
        s.Flush()
    End Sub

    ' ---------- pre-login and login ----------

    Public Function OdpowiedzPrelogin() As Byte()
        ' options: VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
        Dim _Opcje()() As Byte = {
            New Byte() {15, 0, &H7, &HD0, 0, 0},
            New Byte() {2},
            New Byte() {0},
            New Byte() {0, 0, 0, 0},
            New Byte() {0}}
        ' ENCRYPTION is always answered with 2 (not supported), so this stub never negotiates TLS,
        ' unlike SQL Server, which can encrypt the connection.
        Dim _Kody() As Byte = {0, 1, 2, 3, 4}
        Dim m As New MemoryStream()
        Dim _Offset As Integer = _Opcje.Length * 5 + 1
        For i = 0 To _Opcje.Length - 1
            m.WriteByte(_Kody(i))
            m.WriteByte(CByte(_Offset >> 8)) : m.WriteByte(CByte(_Offset And &HFF))
            m.WriteByte(0) : m.WriteByte(CByte(_Opcje(i).Length))
            _Offset += _Opcje(i).Length
        Next
        m.WriteByte(&HFF)
        For Each o In _Opcje : m.Write(o, 0, o.Length) : Next
        Return m.ToArray()
    End Function

    ''' <summary>The database named in a LOGIN7 message.</summary>
    Public Function BazaZLogowania(dane As Byte()) As String
        Dim _Offset As Integer = BitConverter.ToUInt16(dane, 68)
        Dim _Znaki As Integer = BitConverter.ToUInt16(dane, 70)
        Return Encoding.Unicode.GetString(dane, _Offset, _Znaki * 2)
    End Function

    ' ---------- tokens ----------

    Public Sub BVarChar(m As Stream, t As String)
        m.WriteByte(CByte(t.Length))
        Dim b = Encoding.Unicode.GetBytes(t)
        m.Write(b, 0, b.Length)
    End Sub

    Private Sub UsVarChar(m As Stream, t As String)
        Zapisz(m, BitConverter.GetBytes(CUShort(t.Length)))
        Zapisz(m, Encoding.Unicode.GetBytes(t))
    End Sub

    Public Sub Zapisz(m As Stream, b As Byte())
        m.Write(b, 0, b.Length)
    End Sub

    Private Sub ZTokenem(m As Stream, token As Byte, tresc As MemoryStream)
        m.WriteByte(token)
        Zapisz(m, BitConverter.GetBytes(CUShort(tresc.Length)))
        Zapisz(m, tresc.ToArray())
    End Sub

    Public Sub EnvChangeBaza(m As Stream, baza As String)
        Dim t As New MemoryStream()
        t.WriteByte(1) : BVarChar(t, baza) : BVarChar(t, "master")
        ZTokenem(m, &HE3, t)
    End Sub

    Public Sub EnvChangeKolacja(m As Stream)
        Dim t As New MemoryStream()
        ' The collation sent is always the fixed Polish_CI_AS value, whichever database was named
        ' at login, whereas SQL Server reports the collation of that database.
        t.WriteByte(7) : t.WriteByte(CByte(Kolacja.Length)) : Zapisz(t, Kolacja) : t.WriteByte(0)
        ZTokenem(m, &HE3, t)
    End Sub

    Public Sub LoginAck(m As Stream)
        Dim t As New MemoryStream()
        t.WriteByte(1)
        Zapisz(t, New Byte() {&H74, 0, 0, 4})
        BVarChar(t, "Microsoft SQL Server")
        Zapisz(t, New Byte() {15, 0, &H7, &HD0})
        ZTokenem(m, &HAD, t)
    End Sub

    ''' <summary>DONE (0xFD), DONEPROC (0xFE) or DONEINPROC (0xFF).</summary>
    Public Sub Done(m As Stream, token As Byte, status As Integer, polecenie As Integer, wiersze As Long)
        m.WriteByte(token)
        Zapisz(m, BitConverter.GetBytes(CUShort(status)))
        Zapisz(m, BitConverter.GetBytes(CUShort(polecenie)))
        Zapisz(m, BitConverter.GetBytes(wiersze))
    End Sub

    Public Sub BladToken(m As Stream, numer As Integer, klasa As Byte, tekst As String)
        Dim t As New MemoryStream()
        ' The state byte and the line number written below are always 1, and the procedure name is
        ' empty, whereas SQL Server reports the real state and the line of the batch where the
        ' error arose.
        Zapisz(t, BitConverter.GetBytes(numer))
        t.WriteByte(1) : t.WriteByte(klasa)
        UsVarChar(t, tekst)
        BVarChar(t, "SqlServerStandIn")
        BVarChar(t, "")
        Zapisz(t, BitConverter.GetBytes(1))
        ZTokenem(m, &HAA, t)
    End Sub

    Public Sub ReturnStatus(m As Stream, wartosc As Integer)
        m.WriteByte(&H79) : Zapisz(m, BitConverter.GetBytes(wartosc))
    End Sub

    Public Sub ColMetadata(m As Stream, kolumny As List(Of Kolumna))
        m.WriteByte(&H81)
        Zapisz(m, BitConverter.GetBytes(CUShort(kolumny.Count)))
        For Each k In kolumny
            Zapisz(m, BitConverter.GetBytes(0))                 ' UserType
            ' Every column is flagged nullable whatever its definition, unlike SQL Server, which
            ' reports each column's real nullability.
            Zapisz(m, BitConverter.GetBytes(CUShort(&H9)))      ' nullable, updateable unknown
            Select Case k.Typ
                Case TypKolumny.Int4 : m.WriteByte(&H26) : m.WriteByte(4)
                Case TypKolumny.Int8 : m.WriteByte(&H26) : m.WriteByte(8)
                Case TypKolumny.Bit : m.WriteByte(&H68) : m.WriteByte(1)
                Case TypKolumny.Float : m.WriteByte(&H6D) : m.WriteByte(8)
                ' The precision is always 38 and the length always 17, whatever precision the
                ' column was declared with, whereas SQL Server sends the declared precision and a
                ' length that fits it.
                Case TypKolumny.Dziesietna : m.WriteByte(&H6A) : m.WriteByte(17) : m.WriteByte(38) : m.WriteByte(CByte(k.Skala))
                Case TypKolumny.Data : m.WriteByte(&H6F) : m.WriteByte(8)
                Case Else
                    m.WriteByte(&HE7)
                    Zapisz(m, BitConverter.GetBytes(CUShort(If(k.MaxZnakow = 0, &HFFFF, k.MaxZnakow * 2))))
                    Zapisz(m, Kolacja)
            End Select
            BVarChar(m, k.Nazwa)
        Next
    End Sub

    Public Sub Wiersz(m As Stream, kolumny As List(Of Kolumna), wartosci As Object())
        m.WriteByte(&HD1)
        For i = 0 To kolumny.Count - 1
            Dim k = kolumny(i), v = wartosci(i)
            Dim _Null As Boolean = v Is Nothing OrElse TypeOf v Is DBNull
            Select Case k.Typ
                Case TypKolumny.Int4
                    If _Null Then m.WriteByte(0) Else m.WriteByte(4) : Zapisz(m, BitConverter.GetBytes(Convert.ToInt32(v)))
                Case TypKolumny.Int8
                    If _Null Then m.WriteByte(0) Else m.WriteByte(8) : Zapisz(m, BitConverter.GetBytes(Convert.ToInt64(v)))
                Case TypKolumny.Bit
                    If _Null Then m.WriteByte(0) Else m.WriteByte(1) : m.WriteByte(If(Convert.ToBoolean(v), CByte(1), CByte(0)))
                Case TypKolumny.Float
                    If _Null Then m.WriteByte(0) Else m.WriteByte(8) : Zapisz(m, BitConverter.GetBytes(Convert.ToDouble(v)))
                Case TypKolumny.Dziesietna
                    If _Null Then m.WriteByte(0) Else m.WriteByte(17) : Zapisz(m, Dziesietna(Convert.ToDecimal(v), k.Skala))
                Case TypKolumny.Data
                    If _Null Then m.WriteByte(0) Else m.WriteByte(8) : Zapisz(m, DataSql(CType(v, DateTime)))
                Case Else
                    Dim _Tekst As String = If(_Null, Nothing, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                    If k.MaxZnakow = 0 Then
                        ' nvarchar(max): PLP, one chunk
                        If _Null Then
                            Zapisz(m, BitConverter.GetBytes(&HFFFFFFFFFFFFFFFFUL))
                        Else
                            Dim b = Encoding.Unicode.GetBytes(_Tekst)
                            Zapisz(m, BitConverter.GetBytes(CLng(b.Length)))
                            If b.Length > 0 Then Zapisz(m, BitConverter.GetBytes(b.Length)) : Zapisz(m, b)
                            Zapisz(m, BitConverter.GetBytes(0))
                        End If
                    ElseIf _Null Then
                        Zapisz(m, BitConverter.GetBytes(&HFFFFUS))
                    Else
                        If _Tekst.Length > k.MaxZnakow Then _Tekst = _Tekst.Substring(0, k.MaxZnakow)
                        Dim b = Encoding.Unicode.GetBytes(_Tekst)
                        Zapisz(m, BitConverter.GetBytes(CUShort(b.Length))) : Zapisz(m, b)
                    End If
            End Select
        Next
    End Sub

    ''' <summary>Sign byte and 16-byte magnitude of a value at the given scale.</summary>
    Private Function Dziesietna(v As Decimal, skala As Integer) As Byte()
        Dim _Bity = Decimal.GetBits(v)
        Dim _Skala As Integer = (_Bity(3) >> 16) And &HFF
        Dim _Mantysa As BigInteger = (New BigInteger(CUInt(_Bity(2))) << 64) Or (New BigInteger(CUInt(_Bity(1))) << 32) Or New BigInteger(CUInt(_Bity(0)))
        If skala >= _Skala Then
            _Mantysa *= BigInteger.Pow(10, skala - _Skala)
        Else
            _Mantysa = BigInteger.Divide(_Mantysa + BigInteger.Pow(10, _Skala - skala) / 2, BigInteger.Pow(10, _Skala - skala))
        End If
        Dim w(16) As Byte
        w(0) = If(v < 0, CByte(0), CByte(1))
        Dim b = _Mantysa.ToByteArray()
        Array.Copy(b, 0, w, 1, Math.Min(16, b.Length))
        Return w
    End Function

    Public Function SkalaWartosci(v As Decimal) As Integer
        Return (Decimal.GetBits(v)(3) >> 16) And &HFF
    End Function

    Private ReadOnly Poczatek1900 As New DateTime(1900, 1, 1)

    Private Function DataSql(d As DateTime) As Byte()
        If d.Kind = DateTimeKind.Utc Then d = d.ToLocalTime()
        Dim _Dni As Integer = CInt(Math.Floor((d.Date - Poczatek1900).TotalDays))
        Dim _Takty As Long = CLng(Math.Round(d.TimeOfDay.Ticks / (TimeSpan.TicksPerSecond / 300.0)))
        If _Takty >= 300L * 86400 Then _Dni += 1 : _Takty = 0
        Dim w(7) As Byte
        Array.Copy(BitConverter.GetBytes(_Dni), 0, w, 0, 4)
        Array.Copy(BitConverter.GetBytes(CUInt(_Takty)), 0, w, 4, 4)
        Return w
    End Function

    ' ---------- RPC ----------

    ''' <summary>Reads an RPC request: procedure name (or "#" & ProcID) and its parameters.</summary>
    Public Function CzytajRpc(d As Byte(), ByRef procedura As String) As List(Of ParametrRpc)
        Dim p As Integer = BitConverter.ToInt32(d, 0)    ' ALL_HEADERS
        Dim _Dl As Integer = BitConverter.ToUInt16(d, p) : p += 2
        If _Dl = &HFFFF Then
            procedura = "#" & BitConverter.ToUInt16(d, p) : p += 2
        Else
            procedura = Encoding.Unicode.GetString(d, p, _Dl * 2) : p += _Dl * 2
        End If
        p += 2                                            ' OptionFlags
        Dim _Lista As New List(Of ParametrRpc)
        While p < d.Length
            If d(p) = &H80 OrElse d(p) = &HFF OrElse d(p) = &HFE Then Exit While   ' next RPC in the batch: not used
            Dim r As New ParametrRpc()
            Dim n As Integer = d(p) : p += 1
            r.Nazwa = Encoding.Unicode.GetString(d, p, n * 2) : p += n * 2
            ' The status flags are skipped, so a parameter marked as output is read as an ordinary
            ' input value, whereas SQL Server sends output parameters back in RETURNVALUE tokens.
            p += 1                                        ' StatusFlags
            r.TypTds = d(p) : p += 1
            r.Wartosc = CzytajWartosc(d, p, r.TypTds)
            _Lista.Add(r)
        End While
        Return _Lista
    End Function

    Private Function CzytajWartosc(d As Byte(), ByRef p As Integer, typ As Byte) As Object
        Select Case typ
            Case &H1F : Return DBNull.Value
            Case &H30 : p += 1 : Return CInt(d(p - 1))
            Case &H32 : p += 1 : Return d(p - 1) <> 0
            Case &H34 : p += 2 : Return CInt(BitConverter.ToInt16(d, p - 2))
            Case &H38 : p += 4 : Return BitConverter.ToInt32(d, p - 4)
            Case &H7F : p += 8 : Return BitConverter.ToInt64(d, p - 8)
            Case &H3B : p += 4 : Return CDbl(BitConverter.ToSingle(d, p - 4))
            Case &H3E : p += 8 : Return BitConverter.ToDouble(d, p - 8)
            Case &H3D : p += 8 : Return DataZSql(d, p - 8, 8)
            Case &H26, &H68, &H6D, &H6F, &H6E, &H6A, &H6C
                Dim _Skala As Integer = 0
                p += 1                                    ' max length
                If typ = &H6A OrElse typ = &H6C Then p += 1 : _Skala = d(p) : p += 1
                Dim n As Integer = d(p) : p += 1
                If n = 0 Then Return DBNull.Value
                p += n
                Select Case typ
                    Case &H26
                        Select Case n
                            Case 1 : Return CInt(d(p - 1))
                            Case 2 : Return CInt(BitConverter.ToInt16(d, p - 2))
                            Case 4 : Return BitConverter.ToInt32(d, p - 4)
                            Case Else : Return BitConverter.ToInt64(d, p - 8)
                        End Select
                    Case &H68 : Return d(p - 1) <> 0
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(d, p - 4)), BitConverter.ToDouble(d, p - 8))
                    Case &H6F : Return DataZSql(d, p - n, n)
                    Case &H6E
                        Dim _Grosze As Long = If(n = 4, BitConverter.ToInt32(d, p - 4),
                            (CLng(BitConverter.ToInt32(d, p - 8)) << 32) Or BitConverter.ToUInt32(d, p - 4))
                        Return _Grosze / 10000D
                    Case Else
                        Dim _Mag(n - 1) As Byte
                        Array.Copy(d, p - n + 1, _Mag, 0, n - 1)
                        Dim b(11) As Byte
                        Array.Copy(_Mag, b, Math.Min(12, _Mag.Length))
                        Return New Decimal(BitConverter.ToInt32(b, 0), BitConverter.ToInt32(b, 4), BitConverter.ToInt32(b, 8), d(p - n) = 0, CByte(_Skala))
                End Select
            Case &H28, &H2A
                Dim _Skala As Integer = 0
                If typ = &H2A Then _Skala = d(p) : p += 1
                Dim n As Integer = d(p) : p += 1
                If n = 0 Then Return DBNull.Value
                Dim _Czas As Long = 0, _Dl As Integer = n - 3
                For i = _Dl - 1 To 0 Step -1 : _Czas = (_Czas << 8) Or d(p + i) : Next
                Dim _Dni As Integer = d(p + _Dl) Or (CInt(d(p + _Dl + 1)) << 8) Or (CInt(d(p + _Dl + 2)) << 16)
                p += n
                Return New DateTime(1, 1, 1).AddDays(_Dni).AddTicks(_Czas * CLng(Math.Pow(10, 7 - _Skala)))
            Case &HE7, &HEF, &HA7, &HAF
                Dim _Max As Integer = BitConverter.ToUInt16(d, p) : p += 2
                ' The parameter's collation is skipped, and non-Unicode varchar and text values
                ' are always decoded as code page 1250, whereas SQL Server decodes them by the
                ' collation that was sent.
                p += 5                                    ' collation
                Dim _Bajty As Byte()
                If _Max = &HFFFF Then
                    _Bajty = CzytajPlp(d, p)
                Else
                    Dim n As Integer = BitConverter.ToUInt16(d, p) : p += 2
                    If n = &HFFFF Then _Bajty = Nothing Else _Bajty = d.Skip(p).Take(n).ToArray() : p += n
                End If
                If _Bajty Is Nothing Then Return DBNull.Value
                Return If(typ = &HE7 OrElse typ = &HEF, Encoding.Unicode.GetString(_Bajty), Kodowanie1250.GetString(_Bajty))
            Case &H63, &H23
                p += 4 + 5                                ' max length, collation
                Dim n As Integer = BitConverter.ToInt32(d, p) : p += 4
                If n = -1 Then Return DBNull.Value
                p += n
                Return If(typ = &H63, Encoding.Unicode.GetString(d, p - n, n), Kodowanie1250.GetString(d, p - n, n))
        End Select
        Throw New NotSupportedException("The stand-in does not take parameters of TDS type 0x" & Hex(typ))
    End Function

    Private Function CzytajPlp(d As Byte(), ByRef p As Integer) As Byte()
        Dim _Calosc As ULong = BitConverter.ToUInt64(d, p) : p += 8
        If _Calosc = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim m As New MemoryStream()
        Do
            Dim n As Integer = BitConverter.ToInt32(d, p) : p += 4
            If n = 0 Then Exit Do
            m.Write(d, p, n) : p += n
        Loop
        Return m.ToArray()
    End Function

    Private Function DataZSql(d As Byte(), p As Integer, n As Integer) As DateTime
        If n = 4 Then Return Poczatek1900.AddDays(BitConverter.ToUInt16(d, p)).AddMinutes(BitConverter.ToUInt16(d, p + 2))
        Return Poczatek1900.AddDays(BitConverter.ToInt32(d, p)).AddTicks(CLng(Math.Round(BitConverter.ToUInt32(d, p + 4) * (TimeSpan.TicksPerSecond / 300.0))))
    End Function
End Module
