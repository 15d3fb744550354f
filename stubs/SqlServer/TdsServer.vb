' Stand-in for Microsoft SQL Server: listens on 127.0.0.1 and answers System.Data.SqlClient over
' TDS 7.x (prelogin without encryption, login, SQL batches, RPC, transactions, attention).
' Each database is one SQLite file <dataFolder>/<name>.db; T-SQL is translated by TSqlBatch.

Public Class TdsServer

    Private ReadOnly dataFolder As String
    Private ReadOnly requestedPort As Integer
    Private listener As TcpListener
    Private ReadOnly sessions As New List(Of Session)
    Private ReadOnly dbIds As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Private nextSpid As Integer = 51
    Private nextTranId As Long = 1
    Friend SchemaVersion As Integer
    ' The one login the stand-in accepts, as TalroTia_config.xml holds it.
    Friend Const LoginName As String = "sa"
    Friend Const LoginPassword As String = "sa"

    Public Sub New(dataFolder As String, Optional port As Integer = 14330)
        Me.dataFolder = Path.GetFullPath(dataFolder)
        Directory.CreateDirectory(Me.dataFolder)
        requestedPort = port
        SqlFunctions.Register()
        dbIds("master") = 1
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            If listener Is Nothing Then Return requestedPort
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Start()
        listener = New TcpListener(IPAddress.Loopback, requestedPort)
        listener.Start()
        Dim t As New Thread(AddressOf AcceptLoop)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub [Stop]()
        If listener IsNot Nothing Then listener.Stop()
        For Each s As Session In LiveSessions()
            s.Kill()
        Next
    End Sub

    ' Runs a script whose batches are separated by lines holding only GO.
    Public Sub RunScript(database As String, sql As String)
        Dim s As New Session(Me, Nothing)
        s.UseDatabase(database, True)
        Try
            For Each batch As String In Regex.Split(sql, "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If batch.Trim() = "" Then Continue For
                Dim w As New TdsWriter()
                s.RunBatch(batch, w)
                If w.FirstError IsNot Nothing Then Throw New Exception(database & ": " & w.FirstError & vbLf & batch.Trim())
            Next
        Finally
            s.CloseDatabases()
        End Try
    End Sub

    Private Sub AcceptLoop()
        Do
            Dim client As TcpClient
            Try
                client = listener.AcceptTcpClient()
            Catch
                Return
            End Try
            client.NoDelay = True
            Dim s As New Session(Me, client)
            SyncLock sessions
                s.Spid = nextSpid
                nextSpid += 1
                sessions.Add(s)
            End SyncLock
            Dim t As New Thread(AddressOf s.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Friend Sub Remove(s As Session)
        SyncLock sessions
            sessions.Remove(s)
        End SyncLock
    End Sub

    Friend Function LiveSessions() As List(Of Session)
        SyncLock sessions
            Return New List(Of Session)(sessions)
        End SyncLock
    End Function

    Friend Function NewTranId() As Long
        Return Interlocked.Increment(nextTranId)
    End Function

    Friend Function DbPath(name As String) As String
        Return Path.Combine(dataFolder, name & ".db")
    End Function

    Friend Function DbExists(name As String) As Boolean
        Return name.IndexOfAny(Path.GetInvalidFileNameChars()) < 0 AndAlso File.Exists(DbPath(name))
    End Function

    ' Database names with their ids; an id stays the same while the stand-in runs.
    Friend Function Databases() As List(Of KeyValuePair(Of String, Integer))
        Dim names As New List(Of String)
        For Each f As String In Directory.GetFiles(dataFolder, "*.db")
            names.Add(Path.GetFileNameWithoutExtension(f))
        Next
        names.Sort(StringComparer.OrdinalIgnoreCase)
        Dim result As New List(Of KeyValuePair(Of String, Integer))
        If Not names.Contains("master", StringComparer.OrdinalIgnoreCase) Then result.Add(New KeyValuePair(Of String, Integer)("master", 1))
        For Each n As String In names
            result.Add(New KeyValuePair(Of String, Integer)(n, DbId(n)))
        Next
        Return result
    End Function

    Friend Function DbId(name As String) As Integer
        SyncLock dbIds
            Dim id As Integer
            If Not dbIds.TryGetValue(name, id) Then
                id = dbIds.Count + 1
                If id < 5 Then id = 5
                While dbIds.ContainsValue(id)
                    id += 1
                End While
                dbIds(name) = id
            End If
            Return id
        End SyncLock
    End Function

End Class

' One client connection (or a script run, with no client).
Partial Friend Class Session

    Friend ReadOnly Server As TdsServer
    Private ReadOnly client As TcpClient
    Private stream As Stream
    Friend Spid As Integer
    Friend Database As String = "master"
    Private loginDatabase As String = "master"
    Private ReadOnly conns As New Dictionary(Of String, SqliteConnection)(StringComparer.OrdinalIgnoreCase)
    Friend LastIdentity As Object = DBNull.Value
    Friend RowCount As Long
    Friend NoCount As Boolean
    Friend TranId As Long
    Private tranConn As SqliteConnection
    Friend ReadOnly Gate As New Object
    Private packetSize As Integer = 4096
    Private tdsVersion As UInteger = &H74000004UI
    Private isKilled As Boolean

    Friend ReadOnly Property Killed As Boolean
        Get
            Return isKilled
        End Get
    End Property

    Friend Sub New(server As TdsServer, client As TcpClient)
        Me.Server = server
        Me.client = client
    End Sub

    Friend Sub Run()
        Try
            stream = client.GetStream()
            Do
                Dim type As Integer, status As Integer
                Dim msg As Byte() = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                SyncLock Gate
                    If isKilled Then Exit Do
                    Dim w As New TdsWriter()
                    Handle(type, status, msg, w)
                    w.Send(stream, packetSize, Spid)
                End SyncLock
            Loop
        Catch
        Finally
            Server.Remove(Me)
            Try
                client.Close()
            Catch
            End Try
            SyncLock Gate
                CloseDatabases()
            End SyncLock
        End Try
    End Sub

    Friend Sub Kill()
        isKilled = True
        Try
            client.Close()
        Catch
        End Try
    End Sub

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream()
        Dim header(7) As Byte
        status = 0
        Do
            If Not ReadExact(header, 8) Then Return Nothing
            type = header(0)
            status = status Or header(1)
            Dim len As Integer = (CInt(header(2)) << 8) Or header(3)
            Dim body(len - 9) As Byte
            If len > 8 AndAlso Not ReadExact(body, len - 8) Then Return Nothing
            ms.Write(body, 0, len - 8)
            If (header(1) And 1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Function ReadExact(buf As Byte(), count As Integer) As Boolean
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = stream.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    Private Sub Handle(type As Integer, status As Integer, msg As Byte(), w As TdsWriter)
        If (status And &H18) <> 0 Then ResetSession((status And &H8) <> 0)
        Try
            Dispatch(type, msg, w)
        Catch ex As Exception
            w.ErrorFrom(ex)
            w.Done(&HFD, 2, 0, 0)
        End Try
        If type <> &H12 Then w.Finish()
    End Sub

    Private Sub Dispatch(type As Integer, msg As Byte(), w As TdsWriter)
        Select Case type
            Case &H12 : PreLogin(w)
            Case &H10 : Login(msg, w)
            Case &H1
                Dim p As Integer = SkipHeaders(msg)
                RunBatch(Encoding.Unicode.GetString(msg, p, msg.Length - p), w)
            Case &H3 : Rpc(msg, w)
            Case &HE : TransactionRequest(msg, w)
            ' An attention message is only acknowledged with a DONE carrying the attention bit and
            ' cancels nothing, because each message runs to its end before the next one is read;
            ' SQL Server stops the request that is running.
            Case &H6 : w.Done(&HFD, &H20, 0, 0)
            Case Else
                ' Every other message type, such as bulk load or SSPI, is refused here with error
                ' 50000, whereas SQL Server handles those messages.
                w.ErrorToken(50000, "The stand-in does not handle TDS packet type " & type & ".")
                w.Done(&HFD, 2, 0, 0)
        End Select
    End Sub

    Private Function SkipHeaders(msg As Byte()) As Integer
        If msg.Length < 4 Then Return 0
        Dim total As Integer = BitConverter.ToInt32(msg, 0)
        If total < 4 OrElse total > msg.Length Then Return 0
        Return total
    End Function

    ''' <summary>
    ''' The client's PRELOGIN options are never read, so the reply is the same for every client and
    ''' always declines encryption; SQL Server answers according to what the client asks for and can
    ''' negotiate TLS.
    ''' </summary>
    Private Sub PreLogin(w As TdsWriter)
        ' Options: version, encryption (2 = not supported), instance (0 = ok), thread id, MARS (off).
        Dim opts As Byte()() = {New Byte() {11, 0, 8, 52, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim offset As Integer = opts.Length * 5 + 1
        For i As Integer = 0 To opts.Length - 1
            w.B(CByte(i)) : w.U16BE(offset) : w.U16BE(opts(i).Length)
            offset += opts(i).Length
        Next
        w.B(&HFF)
        For Each o As Byte() In opts
            w.Bytes(o)
        Next
    End Sub

    Private Sub Login(msg As Byte(), w As TdsWriter)
        Dim ver As UInteger = BitConverter.ToUInt32(msg, 4)
        ' LOGIN7 gives the version little-endian as 0x74000004 etc.; answer with the same (or 7.4 at most).
        If ver < &H74000004UI AndAlso ver >= &H72090002UI Then tdsVersion = ver
        Dim wanted As Integer = BitConverter.ToInt32(msg, 8)
        Dim db As String = LoginString(msg, 68)
        If db = "" Then db = "master"
        Dim user As String = LoginString(msg, 40)
        ' LOGIN7 sends the password with each byte's halves swapped and XORed with A5.
        Dim pass() As Byte = Encoding.Unicode.GetBytes(LoginString(msg, 44))
        For i As Integer = 0 To pass.Length - 1
            pass(i) = CByte((((pass(i) Xor &HA5) << 4) Or ((pass(i) Xor &HA5) >> 4)) And 255)
        Next
        ' The user name is compared case-insensitively and the password exactly against the one
        ' fixed pair, whereas SQL Server checks its own configured logins and their policies.
        If Not String.Equals(user, TdsServer.LoginName, StringComparison.OrdinalIgnoreCase) OrElse Encoding.Unicode.GetString(pass) <> TdsServer.LoginPassword Then
            w.ErrorToken(18456, "Login failed for user '" & user & "'.")
            w.Done(&HFD, 2, 0, 0)
            Return
        End If
        Try
            UseDatabase(db, False)
        Catch ex As Exception
            w.ErrorToken(4060, "Cannot open database """ & db & """ requested by the login. The login failed.")
            w.Done(&HFD, 2, 0, 0)
            Return
        End Try
        loginDatabase = Database
        w.EnvChange(1, Database, "master")
        w.EnvCollation()
        w.B(&HAD)
        Dim prog As String = "Microsoft SQL Server"
        w.U16(1 + 4 + 1 + prog.Length * 2 + 4)
        w.B(1)
        w.B(CByte(tdsVersion >> 24)) : w.B(CByte((tdsVersion >> 16) And 255)) : w.B(CByte((tdsVersion >> 8) And 255)) : w.B(CByte(tdsVersion And 255))
        w.BVarChar(prog)
        w.B(11) : w.B(0) : w.B(8) : w.B(52)
        If wanted >= 512 AndAlso wanted <= 32767 Then packetSize = wanted
        w.EnvChange(4, packetSize.ToString(), "4096")
        w.Done(&HFD, 0, 0, 0)
    End Sub

    Private Function LoginString(msg As Byte(), idx As Integer) As String
        Dim off As Integer = BitConverter.ToUInt16(msg, idx)
        Dim len As Integer = BitConverter.ToUInt16(msg, idx + 2)
        If len = 0 OrElse off + len * 2 > msg.Length Then Return ""
        Return Encoding.Unicode.GetString(msg, off, len * 2)
    End Function

    ''' <summary>
    ''' Only the open transaction, the current database, NOCOUNT and the last identity are reset
    ''' here; SQL Server's connection reset also drops temporary objects, closes cursors and
    ''' restores the other SET options.
    ''' </summary>
    Private Sub ResetSession(rollback As Boolean)
        If rollback AndAlso TranId <> 0 Then EndTran("ROLLBACK", Nothing)
        Database = loginDatabase
        NoCount = False
        LastIdentity = DBNull.Value
    End Sub

    ' ---- databases ----

    Friend Sub UseDatabase(name As String, create As Boolean)
        If name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse name.Trim() = "" Then Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
        If Not create AndAlso Not Server.DbExists(name) AndAlso Not String.Equals(name, "master", StringComparison.OrdinalIgnoreCase) Then
            Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
        End If
        Database = name
        Conn()
    End Sub

    Friend Function Conn() As SqliteConnection
        Dim c As SqliteConnection = Nothing
        If conns.TryGetValue(Database, c) Then Return c
        c = New SqliteConnection("Data Source=" & Server.DbPath(Database) & ";Version=3")
        c.Open()
        Using cmd As New SqliteCommand("PRAGMA busy_timeout = 20000", c)
            cmd.ExecuteNonQuery()
        End Using
        conns(Database) = c
        Return c
    End Function

    Friend Sub CloseDatabases()
        For Each c As SqliteConnection In conns.Values
            Try
                c.Close()
            Catch
            End Try
        Next
        conns.Clear()
        tranConn = Nothing
        TranId = 0
    End Sub

    ' Closes this session's file of one database (for RESTORE); it reopens on next use.
    Friend Sub CloseDatabase(name As String)
        Dim c As SqliteConnection = Nothing
        If conns.TryGetValue(name, c) Then
            If c Is tranConn Then
                tranConn = Nothing
                TranId = 0
            End If
            Try
                c.Close()
            Catch
            End Try
            conns.Remove(name)
        End If
    End Sub

    ' ---- transactions ----

    Friend Sub BeginTran(w As TdsWriter)
        ' A BEGIN while a transaction is open is ignored, so the first COMMIT or ROLLBACK ends
        ' everything; SQL Server nests the transactions, raising @@TRANCOUNT, and a COMMIT only
        ' lowers the count until the outermost one.
        If TranId <> 0 Then Return
        Using cmd As New SqliteCommand("BEGIN", Conn())
            cmd.ExecuteNonQuery()
        End Using
        tranConn = Conn()
        TranId = Server.NewTranId()
        w.EnvTran(8, TranId, 0)
    End Sub

    Friend Sub EndTran(sql As String, w As TdsWriter)
        If TranId = 0 Then
            If sql = "COMMIT" Then Throw New SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            Throw New SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        End If
        Dim old As Long = TranId
        TranId = 0
        Try
            If tranConn IsNot Nothing Then
                Using cmd As New SqliteCommand(sql, tranConn)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        Finally
            tranConn = Nothing
            If w IsNot Nothing Then w.EnvTran(If(sql = "COMMIT", 9, 10), 0, old)
        End Try
    End Sub

    Private Sub TransactionRequest(msg As Byte(), w As TdsWriter)
        Dim p As Integer = SkipHeaders(msg)
        Dim kind As Integer = BitConverter.ToUInt16(msg, p)
        p += 2
        Try
            Select Case kind
                Case 5 : BeginTran(w)
                Case 7, 8
                    p += 1 + msg(p) * 2 ' name
                    EndTran(If(kind = 7, "COMMIT", "ROLLBACK"), w)
                    If p < msg.Length AndAlso (msg(p) And 1) <> 0 Then BeginTran(w)
            End Select
            w.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            w.ErrorFrom(ex)
            w.Done(&HFD, 2, 0, 0)
        End Try
    End Sub

    ' ---- batches and RPC ----

    Friend Sub RunBatch(sql As String, w As TdsWriter)
        Try
            Dim b As New TSqlBatch(Me, sql, w, False, Nothing)
            b.Run()
            w.Finish()
        Catch ex As Exception
            w.ErrorFrom(ex)
            w.Done(&HFD, 2, 0, 0)
        End Try
    End Sub

    Private Sub Rpc(msg As Byte(), w As TdsWriter)
        Dim r As New TdsParamReader(msg, SkipHeaders(msg))
        While r.Pos < msg.Length
            Dim name As String
            Dim nameLen As Integer = r.U16()
            If nameLen = &HFFFF Then
                Dim id As Integer = r.U16()
                name = If(id = 10, "sp_executesql", "sp_#" & id)
            Else
                name = r.Chars(nameLen)
            End If
            r.U16() ' option flags
            Dim args As New List(Of ProcArg)
            While r.Pos < msg.Length AndAlso msg(r.Pos) <> &H80 AndAlso msg(r.Pos) <> &HFF AndAlso msg(r.Pos) <> &HFE
                args.Add(r.Param())
            End While
            Try
                Dim plain As String = name.Substring(name.LastIndexOf("."c) + 1).Trim("["c, "]"c)
                If String.Equals(plain, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                    If args.Count = 0 Then Throw New SqlError(8144, "Procedure or function sp_executesql has too many arguments specified.")
                    Dim vars As New Dictionary(Of String, TVar)(StringComparer.OrdinalIgnoreCase)
                    Dim defs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    If args.Count > 1 AndAlso Not IsDBNull(args(1).Value) Then
                        For Each d As ParamDef In TSqlBatch.ParseParamDefs(CStr(args(1).Value))
                            defs(d.Name) = d.Type
                        Next
                    End If
                    For k As Integer = 2 To args.Count - 1
                        Dim pn As String = args(k).Name.TrimStart("@"c)
                        Dim t As String = Nothing
                        If Not defs.TryGetValue(pn, t) Then t = args(k).Type
                        vars(pn) = New TVar(t, TSqlBatch.Coerce(args(k).Value, t))
                    Next
                    Dim b As New TSqlBatch(Me, CStr(args(0).Value), w, True, vars)
                    b.Run()
                    w.ReturnStatus(0)
                    ReturnValues(args, vars, 2, w)
                Else
                    Dim vars As Dictionary(Of String, TVar) = TSqlBatch.CallProc(Me, plain, args, w)
                    w.ReturnStatus(0)
                    ReturnValues(args, vars, 0, w)
                End If
                w.Done(&HFE, 0, 0, 0)
            Catch ex As Exception
                w.ErrorFrom(ex)
                w.Done(&HFE, 2, 0, 0)
            End Try
            If r.Pos < msg.Length Then r.Pos += 1
        End While
    End Sub

End Class

Partial Friend Class Session
    ' RETURNVALUE tokens for the OUTPUT parameters of an RPC.
    Private Sub ReturnValues(args As List(Of ProcArg), vars As Dictionary(Of String, TVar), first As Integer, w As TdsWriter)
        For k As Integer = first To args.Count - 1
            If Not args(k).IsOutput Then Continue For
            Dim tv As TVar = Nothing
            Dim v As Object = DBNull.Value
            Dim type As String = args(k).Type
            If vars.TryGetValue(args(k).Name.TrimStart("@"c), tv) Then v = tv.Value : type = If(tv.Type, type)
            Dim rows As New List(Of Object()) From {New Object() {v}}
            Dim c As ColInfo = TSqlBatch.ColumnFor(args(k).Name, type, rows)
            w.ReturnValue(k, args(k).Name, c, rows(0)(0))
        Next
    End Sub
End Class

Friend Class SqlError
    Inherits Exception
    Friend ReadOnly Number As Integer
    Friend Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Friend Class ProcArg
    Friend Name As String
    Friend Type As String
    Friend Value As Object
    Friend IsOutput As Boolean
End Class

' Reads RPC parameters (name, status, TYPE_INFO, value) into plain values.
Friend Class TdsParamReader
    Private ReadOnly m As Byte()
    Friend Pos As Integer

    Friend Sub New(msg As Byte(), start As Integer)
        m = msg
        Pos = start
    End Sub

    Friend Function B() As Integer
        Pos += 1
        Return m(Pos - 1)
    End Function
    Friend Function U16() As Integer
        Pos += 2
        Return BitConverter.ToUInt16(m, Pos - 2)
    End Function
    Friend Function I32() As Integer
        Pos += 4
        Return BitConverter.ToInt32(m, Pos - 4)
    End Function
    Friend Function Chars(n As Integer) As String
        Pos += n * 2
        Return Encoding.Unicode.GetString(m, Pos - n * 2, n * 2)
    End Function
    Friend Function Raw(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(m, Pos, r, 0, n)
        Pos += n
        Return r
    End Function

    Friend Function Param() As ProcArg
        Dim a As New ProcArg()
        a.Name = Chars(B())
        a.IsOutput = (B() And 1) <> 0
        Dim t As Integer = B()
        Select Case t
            Case &H26, &H68, &H6D, &H6F, &H6E, &H24 ' INTN BITN FLTN DATETIMN MONEYN GUID
                B()
                Dim n As Integer = B()
                If n = 0 Then Return NullArg(a, t)
                Dim raw As Byte() = Me.Raw(n)
                Select Case t
                    Case &H26
                        a.Type = "int"
                        Select Case n
                            Case 1 : a.Value = CLng(raw(0))
                            Case 2 : a.Value = CLng(BitConverter.ToInt16(raw, 0))
                            Case 4 : a.Value = CLng(BitConverter.ToInt32(raw, 0))
                            Case Else : a.Value = BitConverter.ToInt64(raw, 0) : a.Type = "bigint"
                        End Select
                    Case &H68 : a.Type = "bit" : a.Value = CLng(If(raw(0) <> 0, 1, 0))
                    Case &H6D
                        a.Type = "float"
                        a.Value = If(n = 4, CDbl(BitConverter.ToSingle(raw, 0)), BitConverter.ToDouble(raw, 0))
                    Case &H6F
                        a.Type = "datetime"
                        Dim d As DateTime
                        If n = 4 Then
                            d = New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(raw, 0)).AddMinutes(BitConverter.ToUInt16(raw, 2))
                        Else
                            d = New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(raw, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(raw, 4) / 0.3))
                        End If
                        a.Value = SqlFunctions.DateText(d)
                    Case &H6E
                        a.Type = "money"
                        Dim v As Long = If(n = 4, CLng(BitConverter.ToInt32(raw, 0)), (CLng(BitConverter.ToInt32(raw, 0)) << 32) Or BitConverter.ToUInt32(raw, 4))
                        a.Value = CDbl(v / 10000D)
                    Case Else : a.Type = "uniqueidentifier" : a.Value = New Guid(raw).ToString()
                End Select
                Return a
            Case &H6A, &H6C ' DECIMALN NUMERICN
                B()
                Dim prec As Integer = B(), scale As Integer = B()
                a.Type = "decimal(" & prec & "," & scale & ")"
                Dim n As Integer = B()
                If n = 0 Then a.Value = DBNull.Value : Return a
                Dim sign As Integer = B()
                Dim mag As Byte() = Raw(n - 1)
                Dim full(15) As Byte
                Array.Copy(mag, full, Math.Min(16, mag.Length))
                Dim d As New Decimal(BitConverter.ToInt32(full, 0), BitConverter.ToInt32(full, 4), BitConverter.ToInt32(full, 8), sign = 0, CByte(scale))
                a.Value = ToStore(d)
                Return a
            Case &H28 ' DATE
                a.Type = "date"
                If B() = 0 Then a.Value = DBNull.Value : Return a
                a.Value = SqlFunctions.DateText(New DateTime(1, 1, 1).AddDays(Day3()))
                Return a
            Case &H29, &H2A, &H2B ' TIME DATETIME2 DATETIMEOFFSET
                Dim scale As Integer = B()
                a.Type = If(t = &H29, "time", "datetime")
                Dim n As Integer = B()
                If n = 0 Then a.Value = DBNull.Value : Return a
                Dim tl As Integer = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim tb As Byte() = Raw(tl)
                Dim ticks As Long = 0
                For k As Integer = tl - 1 To 0 Step -1
                    ticks = (ticks << 8) Or tb(k)
                Next
                For k As Integer = scale To 6
                    ticks *= 10
                Next
                Dim d As DateTime = New DateTime(1900, 1, 1)
                If t <> &H29 Then d = New DateTime(1, 1, 1).AddDays(Day3())
                d = d.AddTicks(ticks)
                ' The two-byte offset of a DATETIMEOFFSET is skipped, so the value keeps only its
                ' date and time, labelled datetime; SQL Server keeps the offset and the
                ' datetimeoffset type.
                If t = &H2B Then Pos += 2
                a.Value = If(t = &H29, d.ToString("HH:mm:ss.fff", CultureInfo.InvariantCulture), SqlFunctions.DateText(d))
                Return a
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR NCHAR VARCHAR CHAR
                Dim max As Integer = U16()
                ' The collation sent with the parameter is read past but not used; non-Unicode
                ' text is always decoded with code page 1253 in Decode, whereas SQL Server uses
                ' the code page of that collation.
                Dim coll As Byte() = Raw(5)
                Dim uni As Boolean = (t = &HE7 OrElse t = &HEF)
                a.Type = If(uni, "nvarchar", "varchar")
                Dim data As Byte() = If(max = &HFFFF, Plp(), Short16())
                a.Value = If(data Is Nothing, CObj(DBNull.Value), Decode(data, uni))
                Return a
            Case &HA5, &HAD ' VARBINARY BINARY
                Dim max As Integer = U16()
                a.Type = "varbinary"
                Dim data As Byte() = If(max = &HFFFF, Plp(), Short16())
                a.Value = If(data Is Nothing, CObj(DBNull.Value), data)
                Return a
            Case &H63, &H23, &H22 ' NTEXT TEXT IMAGE
                I32()
                If t <> &H22 Then Raw(5)
                a.Type = If(t = &H63, "ntext", If(t = &H23, "text", "image"))
                Dim n As Integer = I32()
                If n = -1 Then a.Value = DBNull.Value : Return a
                Dim data As Byte() = Raw(n)
                a.Value = If(t = &H22, CObj(data), Decode(data, t = &H63))
                Return a
            Case &H30 : a.Type = "int" : a.Value = CLng(B()) : Return a
            Case &H34 : a.Type = "int" : a.Value = CLng(BitConverter.ToInt16(Raw(2), 0)) : Return a
            Case &H38 : a.Type = "int" : a.Value = CLng(I32()) : Return a
            Case &H7F : a.Type = "bigint" : a.Value = BitConverter.ToInt64(Raw(8), 0) : Return a
            Case &H32 : a.Type = "bit" : a.Value = CLng(If(B() <> 0, 1, 0)) : Return a
            Case &H3E : a.Type = "float" : a.Value = BitConverter.ToDouble(Raw(8), 0) : Return a
            Case &H3B : a.Type = "float" : a.Value = CDbl(BitConverter.ToSingle(Raw(4), 0)) : Return a
            Case &H1F : a.Type = "int" : a.Value = DBNull.Value : Return a
        End Select
        Throw New SqlError(8016, "The stand-in does not read parameter type 0x" & t.ToString("X2") & " (parameter " & a.Name & ").")
    End Function

    Private Function NullArg(a As ProcArg, t As Integer) As ProcArg
        a.Value = DBNull.Value
        Select Case t
            Case &H68 : a.Type = "bit"
            Case &H6D : a.Type = "float"
            Case &H6F : a.Type = "datetime"
            Case &H6E : a.Type = "money"
            Case &H24 : a.Type = "uniqueidentifier"
            Case Else : a.Type = "int"
        End Select
        Return a
    End Function

    Private Function Day3() As Integer
        Dim r As Byte() = Raw(3)
        Return r(0) Or (CInt(r(1)) << 8) Or (CInt(r(2)) << 16)
    End Function

    Private Function Short16() As Byte()
        Dim n As Integer = U16()
        If n = &HFFFF Then Return Nothing
        Return Raw(n)
    End Function

    Private Function Plp() As Byte()
        Dim total As ULong = BitConverter.ToUInt64(m, Pos)
        Pos += 8
        If total = ULong.MaxValue Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n As Integer = I32()
            If n = 0 Then Exit Do
            ms.Write(m, Pos, n)
            Pos += n
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function Decode(data As Byte(), uni As Boolean) As String
        If uni Then Return Encoding.Unicode.GetString(data)
        Return Encoding.GetEncoding(1253).GetString(data)
    End Function

    Friend Shared Function ToStore(d As Decimal) As Object
        If d = Decimal.Truncate(d) AndAlso d >= Long.MinValue AndAlso d <= Long.MaxValue Then Return CLng(d)
        Return CDbl(d)
    End Function
End Class

Friend Enum ColKind
    Int
    BigInt
    Bit
    Dec
    Float
    DateTime
    NVarChar
    NVarCharMax
    VarBinMax
End Enum

Friend Class ColInfo
    Friend Name As String
    Friend Kind As ColKind
    Friend Prec As Integer = 18
    Friend Scale As Integer
End Class

' Collects the reply's tokens and sends them as TDS packets.
Friend Class TdsWriter

    Private ReadOnly buf As New MemoryStream()
    Private lastDone As Long = -1
    Friend FirstError As String
    ' Greek, case-insensitive, accent-sensitive (LCID 0x0408, code page 1253).
    Private Shared ReadOnly collation As Byte() = {&H8, &H4, &HD0, &H0, &H0}

    Friend Sub B(v As Integer)
        buf.WriteByte(CByte(v And 255))
    End Sub
    Friend Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Friend Sub U16BE(v As Integer)
        B(v >> 8) : B(v)
    End Sub
    Friend Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Friend Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Friend Sub Bytes(b As Byte())
        buf.Write(b, 0, b.Length)
    End Sub
    Friend Sub BVarChar(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Friend Sub UsVarChar(s As String)
        If s.Length > 32000 Then s = s.Substring(0, 32000)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ' DONE (FD), DONEPROC (FE) or DONEINPROC (FF); the last one written loses its MORE bit in Finish.
    Friend Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        lastDone = buf.Position
        B(token) : U16(status Or 1) : U16(curCmd) : I64(count)
        If token = &HFE OrElse (status And 2) <> 0 OrElse (status And &H20) <> 0 Then Finish()
    End Sub

    Friend Sub Finish()
        If lastDone < 0 Then
            Done(&HFD, 0, 0, 0)
        End If
        buf.GetBuffer()(CInt(lastDone) + 1) = CByte(buf.GetBuffer()(CInt(lastDone) + 1) And &HFE)
    End Sub

    Friend Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        B(&HE3) : U16(3 + 2 * (newValue.Length + oldValue.Length))
        B(type) : BVarChar(newValue) : BVarChar(oldValue)
    End Sub

    Friend Sub EnvCollation()
        B(&HE3) : U16(1 + 1 + 5 + 1)
        B(7) : B(5) : Bytes(collation) : B(0)
    End Sub

    ' 8 = begin (new descriptor), 9 = commit, 10 = rollback (old descriptor).
    Friend Sub EnvTran(type As Integer, newId As Long, oldId As Long)
        Dim nb As Integer = If(newId <> 0, 8, 0), ob As Integer = If(oldId <> 0, 8, 0)
        B(&HE3) : U16(3 + nb + ob) : B(type)
        B(nb) : If nb > 0 Then I64(newId)
        B(ob) : If ob > 0 Then I64(oldId)
    End Sub

    Friend Sub ReturnStatus(v As Integer)
        B(&H79) : I32(v)
    End Sub

    Friend Sub ErrorToken(number As Integer, message As String)
        If FirstError Is Nothing Then FirstError = message
        Dim server As String = Environment.MachineName
        If message.Length > 32000 Then message = message.Substring(0, 32000)
        B(&HAA)
        U16(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4)
        I32(number) : B(1) : B(16)
        UsVarChar(message) : BVarChar(server) : BVarChar("") : I32(1)
    End Sub

    Friend Sub ErrorFrom(ex As Exception)
        If TypeOf ex Is SqlError Then
            ErrorToken(CType(ex, SqlError).Number, ex.Message)
            Return
        End If
        Dim msg As String = ex.Message.Trim()
        Dim lines As String() = msg.Split(New Char() {ChrW(10), ChrW(13)}, StringSplitOptions.RemoveEmptyEntries)
        If lines.Length > 0 Then msg = lines(lines.Length - 1).Trim()
        Dim m As Match = Regex.Match(msg, "no such (table|column|function): (.+)$")
        If m.Success Then
            Select Case m.Groups(1).Value
                Case "table" : ErrorToken(208, "Invalid object name '" & m.Groups(2).Value & "'.")
                Case "column" : ErrorToken(207, "Invalid column name '" & m.Groups(2).Value.Substring(m.Groups(2).Value.LastIndexOf("."c) + 1) & "'.")
                Case Else : ErrorToken(195, "'" & m.Groups(2).Value & "' is not a recognized built-in function name.")
            End Select
            Return
        End If
        m = Regex.Match(msg, "(table|view|index) (\S+) already exists")
        If m.Success Then
            ErrorToken(2714, "There is already an object named '" & m.Groups(2).Value.Trim(""""c) & "' in the database.")
            Return
        End If
        If msg.Contains("constraint failed") Then
            ' Every SQLite constraint failure becomes error 2627, whatever the constraint; SQL
            ' Server reports a NULL in a NOT NULL column as 515 and foreign key or CHECK conflicts
            ' as 547.
            ErrorToken(2627, "Violation of constraint: " & msg & ". The statement has been terminated.")
            Return
        End If
        ErrorToken(50000, msg)
    End Sub

    Friend Sub ResultSet(cols As List(Of ColInfo), rows As List(Of Object()))
        B(&H81) : U16(cols.Count)
        For Each c As ColInfo In cols
            I32(0) : U16(1)
            TypeInfo(c)
            BVarChar(c.Name)
        Next
        For Each row As Object() In rows
            B(&HD1)
            For i As Integer = 0 To cols.Count - 1
                Value(cols(i), row(i))
            Next
        Next
    End Sub

    Friend Sub ReturnValue(ordinal As Integer, name As String, c As ColInfo, v As Object)
        B(&HAC) : U16(ordinal) : BVarChar(name) : B(1) : I32(0) : U16(1)
        TypeInfo(c)
        Value(c, v)
    End Sub

    Private Sub TypeInfo(c As ColInfo)
            Select Case c.Kind
                Case ColKind.Int : B(&H26) : B(4)
                Case ColKind.BigInt : B(&H26) : B(8)
                Case ColKind.Bit : B(&H68) : B(1)
                Case ColKind.Dec : B(&H6A) : B(17) : B(c.Prec) : B(c.Scale)
                Case ColKind.Float : B(&H6D) : B(8)
                Case ColKind.DateTime : B(&H6F) : B(8)
                Case ColKind.NVarChar : B(&HE7) : U16(8000) : Bytes(collation)
                Case ColKind.NVarCharMax : B(&HE7) : U16(&HFFFF) : Bytes(collation)
                Case ColKind.VarBinMax : B(&HA5) : U16(&HFFFF)
            End Select
    End Sub

    Private Sub Value(c As ColInfo, v As Object)
        Dim isNull As Boolean = v Is Nothing OrElse IsDBNull(v)
        Select Case c.Kind
            Case ColKind.Int
                If isNull Then B(0) Else B(4) : I32(Convert.ToInt32(v, CultureInfo.InvariantCulture))
            Case ColKind.BigInt
                If isNull Then B(0) Else B(8) : I64(Convert.ToInt64(v, CultureInfo.InvariantCulture))
            Case ColKind.Bit
                If isNull Then B(0) Else B(1) : B(If(Convert.ToBoolean(v, CultureInfo.InvariantCulture), 1, 0))
            Case ColKind.Float
                If isNull Then B(0) Else B(8) : Bytes(BitConverter.GetBytes(Convert.ToDouble(v, CultureInfo.InvariantCulture)))
            Case ColKind.Dec
                If isNull Then B(0) : Return
                Dim d As Decimal = Decimal.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture), c.Scale)
                For k As Integer = 1 To c.Scale
                    d *= 10D
                Next
                d = Decimal.Truncate(d)
                Dim bits As Integer() = Decimal.GetBits(Math.Abs(d))
                B(17) : B(If(d < 0, 0, 1)) : I32(bits(0)) : I32(bits(1)) : I32(bits(2)) : I32(0)
            Case ColKind.DateTime
                If isNull Then B(0) : Return
                Dim d As DateTime = CDate(v)
                Dim days As Integer = CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays)
                Dim ticks As Long = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then days += 1 : ticks = 0
                B(8) : I32(days) : I32(CInt(ticks))
            Case ColKind.NVarChar
                If isNull Then U16(&HFFFF) : Return
                Dim s As Byte() = Encoding.Unicode.GetBytes(SqlFunctions.Str(v))
                U16(s.Length) : Bytes(s)
            Case ColKind.NVarCharMax, ColKind.VarBinMax
                If isNull Then I64(-1) : Return
                Dim s As Byte() = If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.Unicode.GetBytes(SqlFunctions.Str(v)))
                I64(s.Length)
                If s.Length > 0 Then I32(s.Length) : Bytes(s)
                I32(0)
        End Select
    End Sub

    Friend Sub Send(s As Stream, packetSize As Integer, spid As Integer)
        Dim data As Byte() = buf.ToArray()
        Dim max As Integer = packetSize - 8
        Dim off As Integer = 0, id As Integer = 1
        Do
            Dim n As Integer = Math.Min(max, data.Length - off)
            Dim last As Boolean = off + n >= data.Length
            Dim p(n + 7) As Byte
            p(0) = 4 : p(1) = CByte(If(last, 1, 0))
            p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And 255)
            p(4) = CByte((spid >> 8) And 255) : p(5) = CByte(spid And 255)
            p(6) = CByte(id And 255)
            Array.Copy(data, off, p, 8, n)
            s.Write(p, 0, p.Length)
            off += n : id += 1
            If last Then Exit Do
        Loop
        s.Flush()
    End Sub

End Class
