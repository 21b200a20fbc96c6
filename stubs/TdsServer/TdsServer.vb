' TdsServer: a STAND-IN FOR MICROSOFT SQL SERVER (an outside server), so the shop runs and is tested on
' Linux. It is not SQL Server: it listens on 127.0.0.1:1433 (argument 1: another port; argument 2:
' MariaDB's port, default 3306), speaks the TDS 7.4 protocol as SqlClient does (no encryption) and
' hands every login, SQL batch and stored procedure call on to MariaDB on 127.0.0.1, one MariaDB
' connection per client connection. stubs/TdsServer/db.sh sets up and starts MariaDB and this program.
'
' What the procedure and script writers must know:
' - Login: the SQL Server login and password are a MariaDB account, Initial Catalog its database
'   (none given: master). Wrong password: error 18456; unknown database: error 4060.
' - Every session runs with sql_mode=MSSQL ([brackets] quote names, "..." are names, || concatenates).
' - SQL batches run as they come: several statements, also CREATE PROCEDURE ... BEGIN ... END, in one
'   batch are fine (no DELIMITER lines: that is a mariadb client command). The only T-SQL rewrites:
'   a three-part name's dbo is dropped ([x].[dbo].[y] and x.dbo.y become x.y), CONVERT(char(10),x,104)
'   becomes DATE_FORMAT(x,'%d.%m.%Y'), SERVERPROPERTY('productversion') gives the version announced
'   at login (11.0.2100.60). A text command with parameters (sp_executesql) runs the same way, its
'   @names bound as MySqlConnector parameters.
' - Stored procedures: CommandType.StoredProcedure becomes CALL proc(...). Parameters are matched by
'   name: the T-SQL @id_zapisu is the MariaDB parameter id_zapisu (no @; trailing spaces are ignored, as
'   SQL Server compares names). A parameter the caller does
'   not pass gets NULL (write defaults in the procedure, e.g. SET p = IFNULL(p, 0)); a parameter the
'   procedure lacks is error 8145. OUT/INOUT parameters come back as output parameters. A procedure
'   that returns a value declares OUT RETURN_VALUE INT as its last parameter: it becomes the return
'   status (ParameterDirection.ReturnValue), 0 when there is none or it stays NULL.
' - Result column types as the callers see them: DECIMAL -> Decimal, DATETIME/DATE/TIMESTAMP -> DateTime,
'   BOOLEAN/TINYINT(1)/BIT(1) -> Boolean, TINYINT UNSIGNED -> Byte, TINYINT/SMALLINT -> Int16, INT -> Int32,
'   BIGINT (also COUNT(*)) -> Int64, DOUBLE/FLOAT -> Double, text types -> String (nvarchar),
'   BLOB/VARBINARY -> Byte(). Errors keep MariaDB's number and message (SIGNAL SQLSTATE '45000'
'   SET MYSQL_ERRNO = 50000, MESSAGE_TEXT = '...' plays RAISERROR).
Module Program
    Public Const Version As String = "11.0.2100.60"
    Public MariaPort As Integer = 3306

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 1433)
        If args.Length > 1 Then MariaPort = CInt(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("TdsServer (SQL Server stand-in) on 127.0.0.1:{0}, MariaDB on 127.0.0.1:{1}", port, MariaPort)
        Do
            Dim s As New Session(listener.AcceptTcpClient())
            Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module

''' <summary>Builds a TDS token stream (little-endian).</summary>
Class TdsWriter
    Public ReadOnly S As New MemoryStream()

    Sub B(v As Integer)
        S.WriteByte(CByte(v And &HFF))
    End Sub
    Sub Bytes(b As Byte())
        S.Write(b, 0, b.Length)
    End Sub
    Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Sub BVar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub UsVar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Writes a token byte and room for its 2-byte length; EndToken fills the length in.</summary>
    Function Token(t As Integer) As Long
        B(t) : U16(0)
        Return S.Position
    End Function
    Sub EndToken(start As Long)
        Dim n = S.Position - start, buf = S.GetBuffer()
        buf(CInt(start) - 2) = CByte(n And &HFF) : buf(CInt(start) - 1) = CByte(n >> 8)
    End Sub

    ''' <summary>DONE (&HFD), DONEPROC (&HFE) or DONEINPROC (&HFF); status 1 more, 2 error, &H10 count.</summary>
    Sub Done(tok As Integer, status As Integer, curCmd As Integer, count As Long)
        B(tok) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Sub Err(number As Integer, cls As Integer, msg As String)
        Dim p = Token(&HAA)
        I32(number) : B(1) : B(cls) : UsVar(msg) : BVar("TdsServer") : BVar("") : I32(1)
        EndToken(p)
    End Sub

    Sub EnvDb(newDb As String, oldDb As String)
        Dim p = Token(&HE3)
        B(1) : BVar(newDb) : BVar(oldDb)
        EndToken(p)
    End Sub
End Class

''' <summary>The TDS type of a result column or an output parameter.</summary>
Class Col
    Public Shared ReadOnly Collation As Byte() = {&H15, &H4, &HD0, 0, 0}   ' Polish_CI_AS, code page 1250
    Shared ReadOnly Base As New DateTime(1900, 1, 1)
    Public Name As String = ""
    Public T As Integer = &H26   ' INTN; &H68 BITN, &H6D FLTN, &H6A DECIMALN, &H6F DATETIMN, &HE7 NVARCHAR, &HA5 VARBINARY
    Public Len As Integer        ' &HFFFF: a (max) type sent in PLP chunks
    Public Prec As Integer, Scl As Integer

    Shared Function Make(name As String, t As Type, size As Long, prec As Integer, scale As Integer) As Col
        Dim c As New Col With {.Name = If(name.Length > 128, name.Substring(0, 128), name)}
        Select Case Type.GetTypeCode(t)
            Case TypeCode.Boolean : c.T = &H68 : c.Len = 1
            Case TypeCode.Byte : c.Len = 1
            Case TypeCode.SByte, TypeCode.Int16 : c.Len = 2
            Case TypeCode.UInt16, TypeCode.Int32 : c.Len = 4
            Case TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64 : c.Len = 8
            Case TypeCode.Single, TypeCode.Double : c.T = &H6D : c.Len = 8
            Case TypeCode.Decimal
                c.T = &H6A : c.Len = 17
                c.Prec = If(prec > 0 AndAlso prec < 38, prec, 38)
                c.Scl = Math.Min(Math.Min(scale, 28), c.Prec)
            Case TypeCode.DateTime : c.T = &H6F : c.Len = 8
            Case Else
                If t Is GetType(Byte()) Then
                    c.T = &HA5 : c.Len = If(size > 0 AndAlso size <= 8000, 8000, &HFFFF)
                Else
                    c.T = &HE7 : c.Len = If(size > 0 AndAlso size <= 4000, 8000, &HFFFF)
                End If
        End Select
        Return c
    End Function

    Sub WriteType(w As TdsWriter)
        w.B(T)
        Select Case T
            Case &H6A : w.B(17) : w.B(Prec) : w.B(Scl)
            Case &HE7 : w.U16(Len) : w.Bytes(Collation)
            Case &HA5 : w.U16(Len)
            Case Else : w.B(Len)
        End Select
    End Sub

    Sub WriteValue(w As TdsWriter, v As Object)
        If T = &H6F AndAlso v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CDate(v).Year < 1753 Then v = Nothing
        If v Is Nothing OrElse IsDBNull(v) Then
            If Len = &HFFFF Then
                w.I64(-1)
            ElseIf T = &HE7 OrElse T = &HA5 Then
                w.U16(&HFFFF)
            Else
                w.B(0)
            End If
            Return
        End If
        Select Case T
            Case &H26
                w.B(Len)
                Select Case Len
                    Case 1 : w.B(CInt(v))
                    Case 2 : w.Bytes(BitConverter.GetBytes(CShort(v)))
                    Case 4 : w.I32(CInt(v))
                    Case Else : w.I64(CLng(v))
                End Select
            Case &H68 : w.B(1) : w.B(If(CBool(v), 1, 0))
            Case &H6D : w.B(8) : w.Bytes(BitConverter.GetBytes(CDbl(v)))
            Case &H6A
                Dim d = CDec(v)
                Dim mag = BigInteger.Parse(Math.Abs(d).ToString("F" & Scl, CultureInfo.InvariantCulture).Replace(".", ""))
                Dim b(15) As Byte, mb = mag.ToByteArray()
                Array.Copy(mb, b, Math.Min(16, mb.Length))
                w.B(17) : w.B(If(d < 0, 0, 1)) : w.Bytes(b)
            Case &H6F
                Dim dt = CDate(v), days = (dt.Date - Base).Days
                Dim ticks = CInt(Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then days += 1 : ticks = 0
                w.B(8) : w.I32(days) : w.I32(ticks)
            Case Else
                Dim bytes = If(T = &HA5, CType(v, Byte()), Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture)))
                If Len = &HFFFF Then
                    w.I64(bytes.Length)
                    If bytes.Length > 0 Then w.I32(bytes.Length) : w.Bytes(bytes)
                    w.I32(0)
                Else
                    w.U16(bytes.Length) : w.Bytes(bytes)
                End If
        End Select
    End Sub
End Class

''' <summary>A parameter of an RPC request as the client sent it.</summary>
Class Param
    Public Name As String, Output As Boolean, Value As Object, T As Integer, Len As Integer
End Class

''' <summary>A MariaDB procedure parameter (information_schema.PARAMETERS).</summary>
Class ProcArg
    Public Name As String, Mode As String
End Class

''' <summary>One client connection and its MariaDB connection.</summary>
Class Session
    Shared ReadOnly Cache As New Dictionary(Of String, List(Of ProcArg))
    Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1250)
    ReadOnly tcp As TcpClient, net As NetworkStream
    Dim db As MySqlConnection, loginDb As String, packetSize As Integer = 4096, packetId As Integer

    Sub New(client As TcpClient)
        tcp = client : net = client.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim type, status As Integer
                Dim data = ReadMessage(type, status)
                If data Is Nothing Then Exit Do
                Dim w As New TdsWriter()
                Try
                    If (status And &H18) <> 0 AndAlso db IsNot Nothing Then ResetSession(w)
                    Select Case type
                        Case &H12 : PreLogin(w)
                        Case &H10
                            If Not Login(data, w) Then Send(w) : Exit Do
                        Case 1 : Batch(data, w)
                        Case 3 : Rpc(data, w)
                        Case 6 : w.Done(&HFD, &H20, 0, 0)   ' attention: acknowledge, the work is already done
                        Case Else : Throw New NotSupportedException("TDS message type " & type)
                    End Select
                Catch ex As Exception When Not TypeOf ex Is IOException
                    w = New TdsWriter()
                    w.Err(50000, 16, "TdsServer: " & ex.Message)
                    w.Done(If(type = 3, &HFE, &HFD), 2, 0, 0)
                End Try
                Send(w)
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.WriteLine("session ended: " & ex.ToString())
        Finally
            If db IsNot Nothing Then db.Dispose()
            tcp.Close()
        End Try
    End Sub

    Function ReadFull(buf As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim k = net.Read(buf, got, n - got)
            If k <= 0 Then Return False
            got += k
        End While
        Return True
    End Function

    ''' <summary>Reads packets up to the end of a message; type and status come from its first packet.</summary>
    Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream(), hdr(7) As Byte, first = True
        Do
            If Not ReadFull(hdr, 8) Then Return Nothing
            If first Then type = hdr(0) : status = hdr(1) : first = False
            Dim body((CInt(hdr(2)) << 8 Or hdr(3)) - 9) As Byte
            If Not ReadFull(body, body.Length) Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (hdr(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    ''' <summary>Sends the token stream as a tabular result message in packets of the agreed size.</summary>
    Sub Send(w As TdsWriter)
        Dim data = w.S.ToArray(), pos = 0
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim pkt(n + 7) As Byte
            pkt(0) = 4 : pkt(1) = If(pos + n >= data.Length, 1, 0)
            pkt(2) = (n + 8) >> 8 : pkt(3) = (n + 8) And &HFF
            packetId = (packetId + 1) And &HFF : pkt(6) = packetId
            Buffer.BlockCopy(data, pos, pkt, 8, n)
            net.Write(pkt, 0, pkt.Length)
            pos += n
        Loop While pos < data.Length
    End Sub

    Sub PreLogin(w As TdsWriter)
        ' options (token, length): VERSION, ENCRYPTION, INSTOPT, THREADID, MARS, then their data
        Dim opts = {0, 6, 1, 1, 2, 1, 3, 0, 4, 1}, off = 26
        For i = 0 To 8 Step 2
            w.B(opts(i)) : w.B(0) : w.B(off) : w.B(0) : w.B(opts(i + 1))
            off += opts(i + 1)
        Next
        w.B(&HFF)
        w.Bytes({11, 0, 8, &H34, 0, 0})   ' 11.0.2100
        w.B(2)                            ' ENCRYPT_NOT_SUP
        w.B(0) : w.B(0)                   ' instance ok, no MARS
    End Sub

    Function Login(d As Byte(), w As TdsWriter) As Boolean
        Dim str = Function(at As Integer) Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, at), BitConverter.ToUInt16(d, at + 2) * 2)
        Dim asked = BitConverter.ToInt32(d, 8)
        packetSize = If(asked >= 512 AndAlso asked <= 32767, asked, 4096)
        Dim user = str(40), dbName = str(68)
        If dbName = "" Then dbName = "master"
        Dim pw(BitConverter.ToUInt16(d, 46) * 2 - 1) As Byte, pOff = BitConverter.ToUInt16(d, 44)
        For i = 0 To pw.Length - 1
            Dim x = d(pOff + i) Xor &HA5
            pw(i) = ((x << 4) Or (x >> 4)) And &HFF
        Next
        Dim csb As New MySqlConnectionStringBuilder With {
            .Server = "127.0.0.1", .Port = CUInt(MariaPort), .UserID = user, .Password = Encoding.Unicode.GetString(pw),
            .Database = dbName, .AllowUserVariables = True, .Pooling = False, .ConvertZeroDateTime = True,
            .GuidFormat = MySqlGuidFormat.None, .DefaultCommandTimeout = 0, .SslMode = MySqlSslMode.None}
        db = New MySqlConnection(csb.ConnectionString)
        Try
            db.Open()
            Using cmd As New MySqlCommand("SET SESSION sql_mode = 'MSSQL'", db)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As MySqlException
            Select Case ex.Number
                Case 1045 : w.Err(18456, 14, $"Login failed for user '{user}'.")
                Case 1044, 1049 : w.Err(4060, 11, $"Cannot open database ""{dbName}"" requested by the login. The login failed.")
                Case Else : w.Err(ex.Number, 16, ex.Message)
            End Select
            w.Done(&HFD, 2, 0, 0)
            db.Dispose() : db = Nothing
            Return False
        End Try
        loginDb = dbName
        w.EnvDb(dbName, "master")
        Dim p = w.Token(&HE3)                       ' collation
        w.B(7) : w.B(5) : w.Bytes(Col.Collation) : w.B(0)
        w.EndToken(p)
        p = w.Token(&HE3)                           ' packet size
        w.B(4) : w.BVar(packetSize.ToString()) : w.BVar("4096")
        w.EndToken(p)
        p = w.Token(&HAD)                           ' LOGINACK: T-SQL, TDS 7.4, SQL Server 11.0.2100
        w.B(1) : w.Bytes({&H74, 0, 0, 4}) : w.BVar("Microsoft SQL Server") : w.Bytes({11, 0, 8, &H34})
        w.EndToken(p)
        w.Done(&HFD, 0, 0, 0)
        Return True
    End Function

    ''' <summary>Pooled connection reused (reset flag): back to the login database.</summary>
    Sub ResetSession(w As TdsWriter)
        If Not String.Equals(db.Database, loginDb, StringComparison.OrdinalIgnoreCase) Then
            Dim old = db.Database
            db.ChangeDatabase(loginDb)
            w.EnvDb(loginDb, old)
        End If
        w.B(&HE3) : w.U16(3) : w.B(18) : w.B(0) : w.B(0)   ' reset acknowledged
    End Sub

    Shared Function Translate(sql As String) As String
        sql = Regex.Replace(sql, "(\[\w+\]|\b\w+)\s*\.\s*(\[dbo\]|dbo)\s*\.", "$1.", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "CONVERT\s*\(\s*char\s*\(\s*10\s*\)\s*,\s*([^,()]+?)\s*,\s*104\s*\)", "DATE_FORMAT($1,'%d.%m.%Y')", RegexOptions.IgnoreCase)
        Return Regex.Replace(sql, "SERVERPROPERTY\s*\(\s*'productversion'\s*\)", "'" & Version & "'", RegexOptions.IgnoreCase)
    End Function

    Sub Batch(d As Byte(), w As TdsWriter)
        Dim h = BitConverter.ToInt32(d, 0)   ' ALL_HEADERS length
        Dim before = db.Database, ok = Exec(w, Translate(Encoding.Unicode.GetString(d, h, d.Length - h)), Nothing, &HFD)
        If db.Database <> before Then w.EnvDb(db.Database, before)
        w.Done(&HFD, If(ok, 0, 2), 0, 0)
    End Sub

    Function Exec(w As TdsWriter, sql As String, parms As List(Of MySqlParameter), doneTok As Integer) As Boolean
        Try
            RunSql(w, sql, parms, doneTok)
            Return True
        Catch ex As MySqlException
            w.Err(ex.Number, 16, ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>Runs SQL on MariaDB and writes its row counts and result sets as tokens.</summary>
    Sub RunSql(w As TdsWriter, sql As String, parms As List(Of MySqlParameter), doneTok As Integer)
        Using cmd As New MySqlCommand(sql, db)
            If parms IsNot Nothing Then cmd.Parameters.AddRange(parms.ToArray())
            Using r = cmd.ExecuteReader()
                Dim counted = -1
                Do
                    counted = WriteCount(w, r, counted, doneTok)
                    If r.FieldCount > 0 Then WriteResult(w, r, doneTok)
                Loop While r.NextResult()
                WriteCount(w, r, counted, doneTok)
            End Using
        End Using
    End Sub

    ''' <summary>Rows changed since the last count (MariaDB sums them over the statements).</summary>
    Function WriteCount(w As TdsWriter, r As MySqlDataReader, counted As Integer, doneTok As Integer) As Integer
        Dim n = r.RecordsAffected
        If n <= counted Then Return counted
        w.Done(doneTok, &H11, &HC5, n - Math.Max(counted, 0))
        Return n
    End Function

    Sub WriteResult(w As TdsWriter, r As MySqlDataReader, doneTok As Integer)
        Dim n = r.FieldCount, schema = r.GetSchemaTable(), cols(n - 1) As Col
        For i = 0 To n - 1
            Dim row = schema.Rows(i), t = r.GetFieldType(i)
            Dim size = If(IsDBNull(row("ColumnSize")), 0L, CLng(row("ColumnSize")))
            If r.GetDataTypeName(i) = "BIT" AndAlso size = 1 Then t = GetType(Boolean)
            cols(i) = Col.Make(r.GetName(i), t, size,
                               If(IsDBNull(row("NumericPrecision")), 0, CInt(row("NumericPrecision"))),
                               If(IsDBNull(row("NumericScale")), 0, CInt(row("NumericScale"))))
        Next
        w.B(&H81) : w.U16(n)
        For Each c In cols
            w.I32(0) : w.U16(1) : c.WriteType(w) : w.BVar(c.Name)   ' user type, flags (nullable)
        Next
        Dim rows = 0L
        While r.Read()
            w.B(&HD1)
            For i = 0 To n - 1
                cols(i).WriteValue(w, r.GetValue(i))
            Next
            rows += 1
        End While
        w.Done(doneTok, &H11, &HC1, rows)
    End Sub

    Sub Rpc(d As Byte(), w As TdsWriter)
        Dim p = BitConverter.ToInt32(d, 0), nameLen As Integer = BitConverter.ToUInt16(d, p), name As String = Nothing
        p += 2
        If nameLen = &HFFFF Then
            name = "#" & BitConverter.ToUInt16(d, p) : p += 2   ' procedure id: 10 is sp_executesql
        Else
            name = Encoding.Unicode.GetString(d, p, nameLen * 2) : p += nameLen * 2
        End If
        p += 2   ' option flags
        Dim ps As New List(Of Param)
        While p < d.Length AndAlso d(p) <> &H80 AndAlso d(p) <> &HFF
            Dim x As New Param With {.Name = Encoding.Unicode.GetString(d, p + 1, d(p) * 2)}
            p += 1 + d(p) * 2
            x.Output = (d(p) And 1) <> 0 : p += 1
            x.Value = ReadValue(d, p, x)
            ps.Add(x)
        End While
        Dim before = db.Database, ok As Boolean
        If name = "#10" OrElse name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            ok = Exec(w, Translate(CStr(ps(0).Value)), ps.Skip(2).Select(Function(x) New MySqlParameter(x.Name, x.Value)).ToList(), &HFF)
            If ok Then w.B(&H79) : w.I32(0)
        Else
            ok = CallProc(w, name, ps)
        End If
        If db.Database <> before Then w.EnvDb(db.Database, before)
        w.Done(&HFE, If(ok, 0, 2), &HE0, 0)
    End Sub

    ''' <summary>Reads one RPC parameter value (TYPE_INFO then data) as a .NET value.</summary>
    Function ReadValue(d As Byte(), ByRef p As Integer, x As Param) As Object
        Dim t = d(p), n As Integer, bytes As Byte()
        x.T = t : p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24   ' INTN BITN FLTN MONEYN DATETIMN GUIDN
                x.Len = d(p) : n = d(p + 1) : p += 2 + n
                If n = 0 Then Return DBNull.Value
                Dim o = p - n
                Select Case t
                    Case &H26
                        Return If(n = 1, CObj(d(o)), If(n = 2, CObj(BitConverter.ToInt16(d, o)), If(n = 4, CObj(BitConverter.ToInt32(d, o)), BitConverter.ToInt64(d, o))))
                    Case &H68 : Return d(o) <> 0
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(d, o)), BitConverter.ToDouble(d, o))
                    Case &H6E : Return If(n = 4, BitConverter.ToInt32(d, o) / 10000D, ((CLng(BitConverter.ToInt32(d, o)) << 32) Or BitConverter.ToUInt32(d, o + 4)) / 10000D)
                    Case &H6F
                        If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, o)).AddMinutes(BitConverter.ToUInt16(d, o + 2))
                        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(d, o)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, o + 4) / 0.3))
                    Case Else : Return New Guid(d.Skip(o).Take(16).ToArray())
                End Select
            Case &H6A, &H6C   ' DECIMALN NUMERICN
                x.Len = d(p) : Dim scale = d(p + 2) : n = d(p + 3) : p += 4 + n
                If n = 0 Then Return DBNull.Value
                Dim mag(15) As Byte
                Array.Copy(d, p - n + 1, mag, 0, n - 1)
                Return New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), d(p - n) = 0, scale)
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD   ' (VAR)CHAR, N(VAR)CHAR, (VAR)BINARY
                x.Len = BitConverter.ToUInt16(d, p) : p += If(t = &HA5 OrElse t = &HAD, 2, 7)
                If x.Len = &HFFFF Then   ' PLP chunks
                    If BitConverter.ToUInt64(d, p) = UInt64.MaxValue Then p += 8 : Return DBNull.Value
                    p += 8
                    Dim ms As New MemoryStream()
                    Do
                        n = BitConverter.ToInt32(d, p) : p += 4
                        ms.Write(d, p, n) : p += n
                    Loop While n > 0
                    bytes = ms.ToArray()
                Else
                    n = BitConverter.ToUInt16(d, p) : p += 2
                    If n = &HFFFF Then Return DBNull.Value
                    bytes = New Byte(n - 1) {}
                    Array.Copy(d, p, bytes, 0, n) : p += n
                End If
            Case &H23, &H63, &H22   ' TEXT NTEXT IMAGE
                p += If(t = &H22, 4, 9)
                n = BitConverter.ToInt32(d, p) : p += 4
                If n = -1 Then Return DBNull.Value
                bytes = New Byte(n - 1) {}
                Array.Copy(d, p, bytes, 0, n) : p += n
            Case Else
                Throw New NotSupportedException($"TDS parameter type 0x{t:X2}")
        End Select
        If t = &HE7 OrElse t = &HEF OrElse t = &H63 Then Return Encoding.Unicode.GetString(bytes)
        If t = &HA7 OrElse t = &HAF OrElse t = &H23 Then Return Ansi.GetString(bytes)
        Return bytes
    End Function

    Function ProcArgs(schema As String, proc As String) As List(Of ProcArg)
        Dim key = (schema & "." & proc).ToLowerInvariant(), args As List(Of ProcArg) = Nothing
        SyncLock Cache
            If Cache.TryGetValue(key, args) Then Return args
        End SyncLock
        args = New List(Of ProcArg)
        Using cmd As New MySqlCommand("SELECT PARAMETER_NAME, PARAMETER_MODE FROM information_schema.PARAMETERS " &
                "WHERE SPECIFIC_SCHEMA = @s AND SPECIFIC_NAME = @n AND ROUTINE_TYPE = 'PROCEDURE' ORDER BY ORDINAL_POSITION", db)
            cmd.Parameters.AddWithValue("@s", schema)
            cmd.Parameters.AddWithValue("@n", proc)
            Using r = cmd.ExecuteReader()
                While r.Read()
                    args.Add(New ProcArg With {.Name = r.GetString(0), .Mode = r.GetString(1)})
                End While
            End Using
        End Using
        SyncLock Cache
            Cache(key) = args
        End SyncLock
        Return args
    End Function

    ''' <summary>The procedure may have changed since its parameters were cached.</summary>
    Sub Forget(schema As String, proc As String)
        SyncLock Cache
            Cache.Remove((schema & "." & proc).ToLowerInvariant())
        End SyncLock
    End Sub

    ''' <summary>A stored procedure call: CALL with the parameters by name, then outputs and return status.</summary>
    Function CallProc(w As TdsWriter, name As String, ps As List(Of Param)) As Boolean
        Dim parts = name.Replace("[", "").Replace("]", "").Split("."c).Where(Function(s) s <> "" AndAlso Not s.Equals("dbo", StringComparison.OrdinalIgnoreCase)).ToArray()
        Dim proc = parts.Last(), schema = If(parts.Length > 1, parts(0), db.Database)
        Dim same = Function(a As ProcArg, x As Param) a.Name.Equals(x.Name.TrimStart("@"c).TrimEnd(), StringComparison.OrdinalIgnoreCase)
        For attempt = 1 To 2
            Dim args = ProcArgs(schema, proc)
            Dim unknown = ps.FirstOrDefault(Function(x) Not args.Any(Function(a) same(a, x)))
            If unknown IsNot Nothing AndAlso attempt = 1 Then Forget(schema, proc) : Continue For
            If unknown IsNot Nothing Then
                w.Err(8145, 16, $"{unknown.Name} is not a parameter for procedure {proc}.")
                Return False
            End If
            Dim sets As New List(Of String), callArgs As New List(Of String), outs As New List(Of String), parms As New List(Of MySqlParameter)
            For i = 0 To args.Count - 1
                Dim a = args(i), x = ps.FirstOrDefault(Function(q) same(a, q))
                Dim v = If(x Is Nothing, "NULL", "@p" & i)
                If x IsNot Nothing Then parms.Add(New MySqlParameter("@p" & i, x.Value))
                If a.Mode = "IN" Then
                    callArgs.Add(v)
                Else
                    sets.Add($"@_o{i} = {v}") : callArgs.Add("@_o" & i) : outs.Add("@_o" & i)
                End If
            Next
            Dim sql = If(sets.Count > 0, "SET " & String.Join(", ", sets) & "; ", "") & $"CALL `{schema}`.`{proc}`({String.Join(", ", callArgs)})"
            Try
                RunSql(w, sql, parms, &HFF)
            Catch ex As MySqlException When attempt = 1 AndAlso ex.Number = 1318
                Forget(schema, proc) : Continue For
            Catch ex As MySqlException
                w.Err(ex.Number, 16, ex.Message)
                Return False
            End Try
            Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            If outs.Count > 0 Then
                Using cmd As New MySqlCommand("SELECT " & String.Join(", ", outs), db), r = cmd.ExecuteReader()
                    r.Read()
                    Dim k = 0
                    For Each a In args.Where(Function(q) q.Mode <> "IN")
                        values(a.Name) = r.GetValue(k) : k += 1
                    Next
                End Using
            End If
            Dim status As Object = Nothing
            values.TryGetValue("RETURN_VALUE", status)
            w.B(&H79) : w.I32(If(status Is Nothing OrElse IsDBNull(status), 0, CInt(status)))
            For i = 0 To ps.Count - 1
                If Not ps(i).Output Then Continue For
                Dim v As Object = Nothing
                values.TryGetValue(ps(i).Name.TrimStart("@"c), v)
                WriteReturnValue(w, i, ps(i), v)
            Next
            Return True
        Next
        Return False
    End Function

    ''' <summary>RETURNVALUE token: the output value in the type the client declared for it.</summary>
    Sub WriteReturnValue(w As TdsWriter, ordinal As Integer, x As Param, v As Object)
        If IsDBNull(v) Then v = Nothing
        If TypeOf v Is Byte() AndAlso x.T <> &HA5 AndAlso x.T <> &HAD Then v = Encoding.UTF8.GetString(CType(v, Byte()))
        Dim t As Type = GetType(String), scale = 0
        Select Case x.T
            Case &H26 : t = If(x.Len = 1, GetType(Byte), If(x.Len = 2, GetType(Short), If(x.Len = 4, GetType(Integer), GetType(Long))))
            Case &H68 : t = GetType(Boolean)
            Case &H6D : t = GetType(Double)
            Case &H6A, &H6C, &H6E
                t = GetType(Decimal)
                If v IsNot Nothing Then v = CDec(v) : scale = (Decimal.GetBits(v)(3) >> 16) And &HFF
            Case &H6F : t = GetType(DateTime)
            Case &HA5, &HAD : t = GetType(Byte())
        End Select
        If v IsNot Nothing AndAlso t IsNot GetType(Byte()) Then v = Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
        Dim c = Col.Make(x.Name, t, If(TypeOf v Is String, Math.Max(1, CStr(v).Length), 1), 38, scale)
        w.B(&HAC) : w.U16(ordinal) : w.BVar(x.Name) : w.B(1) : w.I32(0) : w.U16(0)
        c.WriteType(w)
        c.WriteValue(w, v)
    End Sub
End Class
