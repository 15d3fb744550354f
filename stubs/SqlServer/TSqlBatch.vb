' Stand-in for Microsoft SQL Server: runs one T-SQL batch (or procedure body) against the session's
' SQLite file. Control flow (DECLARE, SET, IF, WHILE, BEGIN..END, EXEC) runs here; each query is
' translated to SQLite (TOP, '+' on text, T-SQL functions, IDENTITY, system tables) and run there.

Friend Enum TK
    Word
    QId
    Str
    Num
    Hex
    Var
    SysVar
    Op
End Enum

Friend Class Tok
    Friend Kind As TK
    Friend Text As String
    Friend U As String
    Friend Pos As Integer
End Class

Friend Class TVar
    Friend Type As String
    Friend Value As Object
    Friend Sub New(type As String, value As Object)
        Me.Type = type
        Me.Value = value
    End Sub
End Class

Friend Class ParamDef
    Friend Name As String
    Friend Type As String
    Friend DefaultSql As String
End Class

Friend Class Stmt
    Friend Kind As String
    Friend A As Integer
    Friend B As Integer
    Friend CA As Integer
    Friend CB As Integer
    Friend Body As List(Of Stmt)
    Friend ElseBody As List(Of Stmt)
End Class

Friend Class TSqlBatch

    Private Shared ReadOnly StartWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "WHILE", "BEGIN", "EXEC", "EXECUTE", "PRINT",
        "RETURN", "DROP", "CREATE", "ALTER", "USE", "KILL", "BACKUP", "RESTORE", "RAISERROR", "COMMIT", "ROLLBACK",
        "TRUNCATE", "BREAK", "CONTINUE", "GRANT", "DENY", "REVOKE", "SAVE"}

    Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "FULL",
        "CROSS", "GROUP", "BY", "ORDER", "HAVING", "UNION", "ALL", "DISTINCT", "TOP", "CASE", "WHEN", "THEN", "ELSE",
        "END", "IS", "NULL", "IN", "LIKE", "BETWEEN", "EXISTS", "INSERT", "INTO", "VALUES", "UPDATE", "SET", "DELETE",
        "ASC", "DESC", "ESCAPE", "EXCEPT", "INTERSECT", "WITH", "COLLATE"}

    Private ReadOnly s As Session
    Private ReadOnly sql As String
    Private ReadOnly w As TdsWriter
    Private ReadOnly inProc As Boolean
    Private ReadOnly vars As Dictionary(Of String, TVar)
    Private toks As List(Of Tok)
    Private returned, breaking, continuing As Boolean

    ' per translated statement
    Private used As New HashSet(Of String)
    Private concat As New HashSet(Of Integer)
    Private needObjects, needDatabases, needProcesses As Boolean

    Friend Sub New(session As Session, sql As String, w As TdsWriter, inProc As Boolean, vars As Dictionary(Of String, TVar))
        s = session
        Me.sql = sql
        Me.w = w
        Me.inProc = inProc
        Me.vars = If(vars, New Dictionary(Of String, TVar)(StringComparer.OrdinalIgnoreCase))
    End Sub

    Friend Sub Run()
        toks = Tokenize(sql)
        Dim i As Integer = 0
        Dim list As List(Of Stmt) = ParseList(i, False)
        If i < toks.Count Then Throw New SqlError(156, "Incorrect syntax near the keyword '" & toks(i).Text & "'.")
        ExecList(list)
    End Sub

    ' ================= tokens =================

    Friend Shared Function Tokenize(text As String) As List(Of Tok)
        Dim list As New List(Of Tok)
        Dim i As Integer = 0, n As Integer = text.Length
        While i < n
            Dim c As Char = text(i)
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso text(i + 1) = "-"c Then
                While i < n AndAlso text(i) <> ChrW(10) : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso text(i + 1) = "*"c Then
                ' Block comments end at the first closing marker here and do not nest. SQL Server
                ' nests them, so there a comment inside a comment needs its own closing marker.
                Dim e As Integer = text.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, n, e + 2)
                Continue While
            End If
            Dim t As New Tok With {.Pos = i}
            If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso text(i + 1) = "'"c Then i += 1 : c = "'"c
            If c = "'"c Then
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If text(i) = "'"c Then
                        If i + 1 < n AndAlso text(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(text(i)) : i += 1
                End While
                i += 1
                t.Kind = TK.Str : t.Text = sb.ToString()
            ElseIf c = "["c OrElse c = """"c Then
                Dim close As Char = If(c = "["c, "]"c, """"c)
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If text(i) = close Then
                        If i + 1 < n AndAlso text(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(text(i)) : i += 1
                End While
                i += 1
                t.Kind = TK.QId : t.Text = sb.ToString()
            ElseIf c = "@"c Then
                Dim sys As Boolean = i + 1 < n AndAlso text(i + 1) = "@"c
                Dim st As Integer = i + If(sys, 2, 1)
                Dim e As Integer = st
                While e < n AndAlso (Char.IsLetterOrDigit(text(e)) OrElse "_#$@".IndexOf(text(e)) >= 0) : e += 1 : End While
                t.Kind = If(sys, TK.SysVar, TK.Var)
                t.Text = If(sys, "@@", "") & text.Substring(st, e - st)
                i = e
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (text(i + 1) = "x"c OrElse text(i + 1) = "X"c) Then
                Dim e As Integer = i + 2
                While e < n AndAlso Uri.IsHexDigit(text(e)) : e += 1 : End While
                t.Kind = TK.Hex : t.Text = text.Substring(i + 2, e - i - 2)
                If t.Text.Length Mod 2 = 1 Then t.Text = "0" & t.Text
                i = e
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(text(i + 1))) Then
                Dim e As Integer = i
                While e < n AndAlso (Char.IsDigit(text(e)) OrElse text(e) = "."c) : e += 1 : End While
                If e < n AndAlso (text(e) = "e"c OrElse text(e) = "E"c) Then
                    e += 1
                    If e < n AndAlso (text(e) = "+"c OrElse text(e) = "-"c) Then e += 1
                    While e < n AndAlso Char.IsDigit(text(e)) : e += 1 : End While
                End If
                t.Kind = TK.Num : t.Text = text.Substring(i, e - i)
                i = e
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim e As Integer = i
                While e < n AndAlso (Char.IsLetterOrDigit(text(e)) OrElse "_#$@".IndexOf(text(e)) >= 0) : e += 1 : End While
                t.Kind = TK.Word : t.Text = text.Substring(i, e - i)
                i = e
            Else
                t.Kind = TK.Op
                Dim two As String = If(i + 1 < n, text.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "!<" OrElse two = "!>" OrElse
                        two = "+=" OrElse two = "-=" OrElse two = "*=" OrElse two = "/=" OrElse two = "||" Then
                    t.Text = two : i += 2
                Else
                    t.Text = c.ToString() : i += 1
                End If
            End If
            t.U = t.Text.ToUpperInvariant()
            list.Add(t)
        End While
        Return list
    End Function

    Private Function IsWord(i As Integer, ParamArray words As String()) As Boolean
        If i >= toks.Count OrElse toks(i).Kind <> TK.Word Then Return False
        If words.Length = 0 Then Return True
        Return Array.IndexOf(words, toks(i).U) >= 0
    End Function

    Private Function IsOp(i As Integer, op As String) As Boolean
        Return i < toks.Count AndAlso toks(i).Kind = TK.Op AndAlso toks(i).Text = op
    End Function

    Private Function IsName(i As Integer) As Boolean
        Return i < toks.Count AndAlso (toks(i).Kind = TK.Word OrElse toks(i).Kind = TK.QId)
    End Function

    Private Function MatchParen(i As Integer) As Integer
        Dim depth As Integer = 0
        For j As Integer = i To toks.Count - 1
            If toks(j).Kind = TK.Op Then
                If toks(j).Text = "(" Then depth += 1
                If toks(j).Text = ")" Then
                    depth -= 1
                    If depth = 0 Then Return j
                End If
            End If
        Next
        Throw New SqlError(102, "Incorrect syntax near '('.")
    End Function

    ' Ranges [a,b) separated by commas outside parentheses.
    Private Function SplitArgs(a As Integer, b As Integer) As List(Of Integer())
        Dim list As New List(Of Integer())
        If a >= b Then Return list
        Dim start As Integer = a, i As Integer = a
        While i < b
            If IsOp(i, "(") Then
                i = MatchParen(i) + 1
                Continue While
            End If
            If IsOp(i, ",") Then list.Add(New Integer() {start, i}) : start = i + 1
            i += 1
        End While
        list.Add(New Integer() {start, b})
        Return list
    End Function

    Private Function FindWord(a As Integer, b As Integer, word As String) As Integer
        Dim i As Integer = a
        While i < b
            If IsOp(i, "(") Then
                i = MatchParen(i) + 1
                Continue While
            End If
            If IsWord(i, word) Then Return i
            i += 1
        End While
        Return -1
    End Function

    ' A possibly qualified object name (db.dbo.name, dbo.name, [name]); returns the last part.
    Private Function ReadName(ByRef k As Integer) As String
        Dim name As String = ""
        Do
            If IsName(k) Then name = toks(k).Text : k += 1
            If IsOp(k, ".") Then
                k += 1
                Continue Do
            End If
            Exit Do
        Loop
        If name = "" Then Throw New SqlError(102, "Incorrect syntax: object name expected.")
        Return name
    End Function

    Private Function TypeText(a As Integer, b As Integer) As String
        Dim sb As New StringBuilder
        For i As Integer = a To b - 1
            If sb.Length > 0 AndAlso toks(i).Kind = TK.Word AndAlso toks(i - 1).Kind = TK.Word Then sb.Append(" ")
            sb.Append(toks(i).Text)
        Next
        Return sb.ToString().ToLowerInvariant()
    End Function

    Friend Shared Function IsCharType(t As String) As Boolean
        If t Is Nothing Then Return False
        Dim b As String = t.ToLowerInvariant()
        If b.Contains("(") Then b = b.Substring(0, b.IndexOf("("c))
        Select Case b.Trim()
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext", "sysname", "character varying", "national character varying"
                Return True
        End Select
        Return False
    End Function

    Private Shared Function Quote(v As String) As String
        Return "'" & v.Replace("'", "''") & "'"
    End Function

    Private Shared Function QuoteId(v As String) As String
        Return """" & v.Replace("""", """""") & """"
    End Function

    ' ================= parsing =================

    Private Function ParseList(ByRef i As Integer, inBlock As Boolean) As List(Of Stmt)
        Dim list As New List(Of Stmt)
        While i < toks.Count
            If IsOp(i, ";") Then i += 1 : Continue While
            If inBlock AndAlso IsWord(i, "END") Then Exit While
            list.Add(ParseOne(i))
        End While
        Return list
    End Function

    Private Function ParseOne(ByRef i As Integer) As Stmt
        While IsOp(i, ";") : i += 1 : End While
        If i >= toks.Count Then Throw New SqlError(102, "Incorrect syntax near the end of the batch.")
        Dim st As New Stmt With {.A = i, .Kind = "SQL"}
        Dim t As Tok = toks(i)
        If t.Kind <> TK.Word Then Throw New SqlError(102, "Incorrect syntax near '" & t.Text & "'.")
        Select Case t.U
            Case "BEGIN"
                If IsWord(i + 1, "TRAN", "TRANSACTION") Then
                    i += 2
                    If i < toks.Count AndAlso ((toks(i).Kind = TK.Word AndAlso Not StartWords.Contains(toks(i).Text)) OrElse toks(i).Kind = TK.Var) Then i += 1
                    st.B = i
                    Return st
                End If
                i += 1
                st.Kind = "BLOCK"
                st.Body = ParseList(i, True)
                If Not IsWord(i, "END") Then Throw New SqlError(102, "Incorrect syntax: BEGIN without END.")
                i += 1
                Return st
            Case "IF", "WHILE"
                i += 1
                st.CA = i
                i = CondEnd(i)
                st.CB = i
                st.Kind = t.U
                st.Body = New List(Of Stmt) From {ParseOne(i)}
                If t.U = "IF" Then
                    Dim j As Integer = i
                    While IsOp(j, ";") : j += 1 : End While
                    If IsWord(j, "ELSE") Then
                        i = j + 1
                        st.ElseBody = New List(Of Stmt) From {ParseOne(i)}
                    End If
                End If
                Return st
            Case "CREATE", "ALTER"
                Dim j As Integer = i + 1
                If IsWord(j, "OR") AndAlso IsWord(j + 1, "ALTER") Then j += 2
                If IsWord(j, "PROC", "PROCEDURE", "VIEW", "FUNCTION", "TRIGGER") Then
                    If IsWord(j, "PROC", "PROCEDURE") Then st.Kind = "PROC"
                    st.B = toks.Count
                    i = toks.Count
                    Return st
                End If
        End Select
        st.B = StmtEnd(i)
        i = st.B
        Return st
    End Function

    Private Function StmtEnd(i As Integer) As Integer
        Dim first As String = toks(i).U
        Dim depth As Integer = 0, caseDepth As Integer = 0
        Dim seenSet As Boolean = False, seenValues As Boolean = False, seenSelect As Boolean = False
        Dim j As Integer = i + 1
        While j < toks.Count
            Dim t As Tok = toks(j)
            If t.Kind = TK.Op Then
                If t.Text = "(" Then depth += 1
                If t.Text = ")" Then depth -= 1
                If depth = 0 AndAlso t.Text = ";" Then Exit While
                If depth < 0 Then Exit While
            ElseIf depth = 0 AndAlso t.Kind = TK.Word Then
                Select Case t.U
                    Case "CASE" : caseDepth += 1
                    Case "END"
                        If caseDepth = 0 Then Exit While
                        caseDepth -= 1
                    Case "ELSE"
                        If caseDepth = 0 Then Exit While
                    Case "VALUES" : seenValues = True
                    Case Else
                        If StartWords.Contains(t.U) Then
                            Dim part As Boolean = False
                            If t.U = "SELECT" Then
                                If IsWord(j - 1, "UNION", "ALL", "EXCEPT", "INTERSECT") Then part = True
                                If first = "INSERT" AndAlso Not seenValues AndAlso Not seenSelect Then part = True : seenSelect = True
                            ElseIf t.U = "SET" AndAlso first = "UPDATE" AndAlso Not seenSet Then
                                part = True : seenSet = True
                            ElseIf t.U = "IF" AndAlso first = "DROP" AndAlso j = i + 2 Then
                                part = True
                            End If
                            If Not part Then Exit While
                        End If
                End Select
            End If
            j += 1
        End While
        Return j
    End Function

    Private Function CondEnd(i As Integer) As Integer
        Dim depth As Integer = 0
        Dim j As Integer = i
        While j < toks.Count
            Dim t As Tok = toks(j)
            If t.Kind = TK.Op AndAlso t.Text = "(" Then depth += 1
            If t.Kind = TK.Op AndAlso t.Text = ")" Then depth -= 1
            If depth = 0 AndAlso t.Kind = TK.Word AndAlso StartWords.Contains(t.U) AndAlso j > i Then Exit While
            j += 1
        End While
        Return j
    End Function

    ' ================= execution =================

    Private Sub ExecList(list As List(Of Stmt))
        For Each st As Stmt In list
            If returned OrElse breaking OrElse continuing Then Return
            Select Case st.Kind
                Case "BLOCK" : ExecList(st.Body)
                Case "IF"
                    If Truth(st.CA, st.CB) Then
                        ExecList(st.Body)
                    ElseIf st.ElseBody IsNot Nothing Then
                        ExecList(st.ElseBody)
                    End If
                Case "WHILE"
                    While Not returned AndAlso Truth(st.CA, st.CB)
                        ExecList(st.Body)
                        continuing = False
                        If breaking Then breaking = False : Exit While
                    End While
                Case "PROC" : CreateProc(st.A)
                Case Else : ExecSql(st.A, st.B)
            End Select
        Next
    End Sub

    Private Sub ExecSql(a As Integer, b As Integer)
        Select Case toks(a).U
            Case "SELECT", "WITH"
                If Not AssignSelect(a, b) Then Query(TranslateStmt(a, b), 0, True)
            Case "INSERT"
                Dim k As Integer = a + 1
                If IsWord(k, "INTO") Then k += 1
                Dim table As String = ReadName(k)
                Reset(a, b)
                Query("INSERT INTO " & Tr(If(IsWord(a + 1, "INTO"), a + 2, a + 1), b), &HC3, False)
                If s.RowCount > 0 Then s.LastIdentity = If(HasIdentity(table), Scalar("SELECT last_insert_rowid()"), DBNull.Value)
            Case "UPDATE"
                Query(TranslateStmt(a, b), &HC5, False)
            Case "DELETE"
                Reset(a, b)
                Query("DELETE FROM " & Tr(If(IsWord(a + 1, "FROM"), a + 2, a + 1), b), &HC4, False)
            Case "TRUNCATE"
                Dim k As Integer = a + 2
                ' TRUNCATE becomes a plain DELETE here, so an IDENTITY column keeps counting on
                ' from its old high value. SQL Server's TRUNCATE TABLE resets the identity to its
                ' seed.
                Query("DELETE FROM " & QuoteId(ReadName(k)), 0, False)
            Case "DECLARE" : DeclareVars(a + 1, b)
            Case "SET" : SetStmt(a + 1, b)
            Case "EXEC", "EXECUTE" : Exec(a + 1, b)
            Case "USE"
                Dim k As Integer = a + 1
                Dim name As String = ReadName(k)
                Dim old As String = s.Database
                s.UseDatabase(name, False)
                w.EnvChange(1, s.Database, old)
            Case "CREATE" : Create(a, b)
            Case "DROP" : Drop(a, b)
            Case "ALTER" : Alter(a, b)
            Case "BEGIN" : s.BeginTran(w)
            Case "COMMIT" : s.EndTran("COMMIT", w)
            Case "ROLLBACK" : s.EndTran("ROLLBACK", w)
            Case "RAISERROR"
                Dim k As Integer = a + 1
                If IsOp(k, "(") Then k += 1
                Dim args As List(Of Integer()) = SplitArgs(k, If(IsOp(b - 1, ")"), b - 1, b))
                ' A severity of 10 or less does nothing here, while SQL Server sends the text as
                ' an informational message. Above 10, the first argument is raised as error 50000
                ' exactly as written. SQL Server would also put the later arguments into its
                ' placeholders and look up a numeric message id, and neither happens here.
                Dim sev As Object = If(args.Count > 1, Eval(args(1)(0), args(1)(1)), 16L)
                If Convert.ToInt32(sev) > 10 Then Throw New SqlError(50000, CStr(Eval(args(0)(0), args(0)(1))))
            ' RETURN only stops the batch here and ignores any value after it. SQL Server hands
            ' that value to the caller as the return status.
            Case "RETURN" : returned = True
            Case "BREAK" : breaking = True
            Case "CONTINUE" : continuing = True
            Case "KILL" : Kill(a + 1, b)
            Case "BACKUP" : Backup(a, b)
            Case "RESTORE" : Restore(a, b)
            ' These are accepted and ignored. PRINT sends no message here, while SQL Server sends
            ' its text to the client as an informational message. GRANT, DENY and REVOKE change no
            ' permissions.
            Case "PRINT", "SAVE", "GRANT", "DENY", "REVOKE"
            Case Else
                Throw New SqlError(156, "Incorrect syntax near the keyword '" & toks(a).Text & "'.")
        End Select
    End Sub

    Private Sub DoneCount(curCmd As Integer, count As Long)
        s.RowCount = count
        w.Done(If(inProc, &HFF, &HFD), If(s.NoCount, 0, &H10), curCmd, count)
    End Sub

    ' Runs translated SQL; a SELECT sends its rows, anything else its row count.
    Private Sub Query(sqliteSql As String, curCmd As Integer, isSelect As Boolean)
        PrepareSystemTables()
        Using cmd As New SqliteCommand(sqliteSql, s.Conn())
            BindVars(cmd)
            If isSelect Then
                Dim cols As List(Of ColInfo) = Nothing
                Dim rows As List(Of Object()) = ReadAll(cmd, cols)
                w.ResultSet(cols, rows)
                DoneCount(&HC1, rows.Count)
            Else
                DoneCount(curCmd, cmd.ExecuteNonQuery())
            End If
        End Using
    End Sub

    Private Function Rows(sqliteSql As String) As List(Of Object())
        PrepareSystemTables()
        Using cmd As New SqliteCommand(sqliteSql, s.Conn())
            BindVars(cmd)
            Dim result As New List(Of Object())
            Using r As SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    Dim v(r.FieldCount - 1) As Object
                    For i As Integer = 0 To r.FieldCount - 1
                        v(i) = SafeValue(r, i)
                    Next
                    result.Add(v)
                End While
            End Using
            Return result
        End Using
    End Function

    Private Function Scalar(sqliteSql As String) As Object
        Dim r As List(Of Object()) = Rows(sqliteSql)
        If r.Count = 0 OrElse r(0).Length = 0 Then Return DBNull.Value
        Return r(0)(0)
    End Function

    Private Function Eval(a As Integer, b As Integer) As Object
        Return Scalar("SELECT " & TranslateStmt(a, b))
    End Function

    Private Function Truth(a As Integer, b As Integer) As Boolean
        Dim v As Object = Scalar("SELECT CASE WHEN " & TranslateStmt(a, b) & " THEN 1 ELSE 0 END")
        Return Convert.ToInt64(v) = 1
    End Function

    Private Sub BindVars(cmd As SqliteCommand)
        For Each name As String In used
            Dim v As Object
            If name = "__identity" Then
                v = s.LastIdentity
            ElseIf name = "__rowcount" Then
                v = s.RowCount
            Else
                Dim tv As TVar = Nothing
                If Not vars.TryGetValue(name, tv) Then Throw New SqlError(137, "Must declare the scalar variable ""@" & name & """.")
                v = tv.Value
            End If
            cmd.Parameters.AddWithValue("@" & name, ToSqlite(v))
        Next
    End Sub

    Friend Shared Function ToSqlite(v As Object) As Object
        If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
        If TypeOf v Is Decimal Then Return TdsParamReader.ToStore(CDec(v))
        If TypeOf v Is Single Then Return CDbl(v)
        If TypeOf v Is DateTime Then Return SqlFunctions.DateText(CDate(v))
        If TypeOf v Is Guid Then Return v.ToString()
        Return v
    End Function

    Private Shared Function SafeValue(r As SqliteDataReader, i As Integer) As Object
        Try
            Return r.GetValue(i)
        Catch
            Try
                Return r.GetString(i)
            Catch
                Return DBNull.Value
            End Try
        End Try
    End Function

    ' Reads all rows and decides each column's TDS type from its declared type, else from the values.
    Private Function ReadAll(cmd As SqliteCommand, ByRef cols As List(Of ColInfo)) As List(Of Object())
        Dim result As New List(Of Object())
        cols = New List(Of ColInfo)
        Dim decl As New List(Of String)
        Using r As SqliteDataReader = cmd.ExecuteReader()
            For i As Integer = 0 To r.FieldCount - 1
                Dim c As New ColInfo With {.Name = r.GetName(i)}
                If c.Name Is Nothing OrElse c.Name.Contains("(") OrElse c.Name.StartsWith("@") Then c.Name = ""
                cols.Add(c)
                decl.Add(If(r.GetDataTypeName(i), "").ToLowerInvariant())
            Next
            While r.Read()
                Dim v(r.FieldCount - 1) As Object
                For i As Integer = 0 To r.FieldCount - 1
                    v(i) = SafeValue(r, i)
                Next
                result.Add(v)
            End While
        End Using
        For i As Integer = 0 To cols.Count - 1
            DecideKind(cols(i), decl(i), result, i)
            For Each row As Object() In result
                row(i) = Normalize(cols(i), row(i))
            Next
        Next
        Return result
    End Function

    Friend Shared Function ColumnFor(name As String, decl As String, rows As List(Of Object())) As ColInfo
        Dim c As New ColInfo With {.Name = name}
        DecideKind(c, If(decl, "").ToLowerInvariant(), rows, 0)
        For Each row As Object() In rows
            row(0) = Normalize(c, row(0))
        Next
        Return c
    End Function

    Private Shared ReadOnly dateText As New Regex("^\d{4}-\d\d-\d\d( \d\d:\d\d(:\d\d(\.\d+)?)?)?$")

    Private Shared Sub DecideKind(c As ColInfo, decl As String, rows As List(Of Object()), i As Integer)
        Dim d As String = decl
        Dim longest As Integer = 0, hasLong As Boolean, hasDouble As Boolean, hasString As Boolean, hasBytes As Boolean
        Dim hasDec As Boolean, hasBool As Boolean, hasDate As Boolean, allDateText As Boolean = True, big As Boolean
        Dim maxScale As Integer = 0
        For Each row As Object() In rows
            Dim v As Object = row(i)
            If v Is Nothing OrElse IsDBNull(v) Then Continue For
            If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
                hasLong = True
                Dim l As Long = Convert.ToInt64(v)
                If l > Integer.MaxValue OrElse l < Integer.MinValue Then big = True
                allDateText = False
            ElseIf TypeOf v Is Double OrElse TypeOf v Is Single Then
                hasDouble = True : allDateText = False
            ElseIf TypeOf v Is Decimal Then
                hasDec = True : allDateText = False
                maxScale = Math.Max(maxScale, (Decimal.GetBits(CDec(v))(3) >> 16) And 255)
            ElseIf TypeOf v Is Boolean Then
                hasBool = True : allDateText = False
            ElseIf TypeOf v Is DateTime Then
                hasDate = True : allDateText = False
            ElseIf TypeOf v Is Byte() Then
                hasBytes = True : allDateText = False
            Else
                hasString = True
                Dim sv As String = SqlFunctions.Str(v)
                longest = Math.Max(longest, sv.Length)
                If Not dateText.IsMatch(sv) Then allDateText = False
            End If
        Next
        If d <> "" Then
            Dim m As Match = Regex.Match(d, "^\s*(decimal|numeric)\s*\(\s*(\d+)\s*(?:,\s*(\d+))?\s*\)")
            If d.Contains("bigint") Then
                c.Kind = ColKind.BigInt
            ElseIf d.Contains("int") Then
                c.Kind = If(big, ColKind.BigInt, ColKind.Int)
            ElseIf d = "bit" OrElse d = "boolean" Then
                c.Kind = ColKind.Bit
            ElseIf m.Success Then
                c.Kind = ColKind.Dec
                ' Precision is capped at 28 here, while a SQL Server decimal can reach 38.
                c.Prec = Math.Min(28, CInt(m.Groups(2).Value))
                c.Scale = If(m.Groups(3).Success, CInt(m.Groups(3).Value), 0)
            ElseIf d.StartsWith("decimal") OrElse d.StartsWith("numeric") Then
                c.Kind = ColKind.Dec : c.Prec = 18 : c.Scale = 0
            ElseIf d.Contains("money") Then
                c.Kind = ColKind.Dec : c.Prec = 19 : c.Scale = 4
            ElseIf d.Contains("float") OrElse d.Contains("real") OrElse d.Contains("double") Then
                c.Kind = ColKind.Float
            ElseIf d.Contains("date") OrElse d.Contains("time") Then
                ' Every declared type containing 'date' or 'time', including date and time
                ' themselves, is sent as DateTime here. SQL Server sends date, time, datetime2 and
                ' datetimeoffset as their own types.
                c.Kind = ColKind.DateTime
            ElseIf d.Contains("image") OrElse d.Contains("binary") OrElse d.Contains("blob") Then
                c.Kind = ColKind.VarBinMax
            ElseIf d.Contains("text") OrElse d.Contains("max") OrElse longest > 4000 Then
                c.Kind = ColKind.NVarCharMax
            ElseIf d.Contains("char") OrElse d.Contains("xml") OrElse d.Contains("sysname") OrElse d.Contains("uniqueidentifier") Then
                c.Kind = ColKind.NVarChar
            Else
                d = ""
            End If
            If d <> "" Then
                If (c.Kind = ColKind.Int OrElse c.Kind = ColKind.BigInt OrElse c.Kind = ColKind.Bit) AndAlso (hasString OrElse hasDouble) Then d = ""
                If c.Kind = ColKind.Dec AndAlso hasString Then d = ""
            End If
            If d <> "" Then Return
        End If
        If hasBytes Then
            c.Kind = ColKind.VarBinMax
        ElseIf hasString AndAlso allDateText AndAlso Not (hasLong OrElse hasDouble OrElse hasDec OrElse hasBool) Then
            c.Kind = ColKind.DateTime
        ElseIf hasString Then
            c.Kind = If(longest > 4000, ColKind.NVarCharMax, ColKind.NVarChar)
        ElseIf hasDouble Then
            c.Kind = ColKind.Float
        ElseIf hasDec Then
            c.Kind = ColKind.Dec : c.Prec = 28 : c.Scale = maxScale
        ElseIf hasDate Then
            c.Kind = ColKind.DateTime
        ElseIf hasBool AndAlso Not hasLong Then
            c.Kind = ColKind.Bit
        ElseIf hasLong Then
            c.Kind = If(big, ColKind.BigInt, ColKind.Int)
        Else
            ' No value and no declared type (an expression over no rows): text takes any later value.
            c.Kind = ColKind.NVarChar
        End If
    End Sub

    Private Shared Function Normalize(c As ColInfo, v As Object) As Object
        If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
        Try
            Select Case c.Kind
                Case ColKind.Int : Return Convert.ToInt32(v, CultureInfo.InvariantCulture)
                Case ColKind.BigInt : Return Convert.ToInt64(v, CultureInfo.InvariantCulture)
                Case ColKind.Bit : Return Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0
                Case ColKind.Dec : Return Convert.ToDecimal(v, CultureInfo.InvariantCulture)
                Case ColKind.Float : Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
                Case ColKind.DateTime
                    Dim d As DateTime? = SqlFunctions.ToDate(v)
                    If d Is Nothing Then Return DBNull.Value
                    Return d.Value
                Case ColKind.VarBinMax
                    If TypeOf v Is Byte() Then Return v
                    Return Encoding.Unicode.GetBytes(SqlFunctions.Str(v))
                Case Else
                    If TypeOf v Is DateTime Then Return SqlFunctions.DateText(CDate(v))
                    If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
                    Return SqlFunctions.Str(v)
            End Select
        Catch
            Return DBNull.Value
        End Try
    End Function

    ' SELECT @a = expr, @b = expr FROM ...: assigns from the last row.
    Private Function AssignSelect(a As Integer, b As Integer) As Boolean
        Dim k As Integer = a + 1
        Dim limit As String = Nothing
        Reset(a, b)
        If IsWord(k, "TOP") Then
            If IsOp(k + 1, "(") Then
                Dim e As Integer = MatchParen(k + 1)
                limit = Tr(k + 2, e) : k = e + 1
            Else
                limit = Tr(k + 1, k + 2) : k += 2
            End If
        End If
        If Not (k < toks.Count AndAlso toks(k).Kind = TK.Var AndAlso IsOp(k + 1, "=")) Then Return False
        Dim fromAt As Integer = FindWord(k, b, "FROM")
        Dim listEnd As Integer = If(fromAt < 0, b, fromAt)
        Dim names As New List(Of String), exprs As New List(Of String)
        For Each r As Integer() In SplitArgs(k, listEnd)
            If Not (toks(r(0)).Kind = TK.Var AndAlso IsOp(r(0) + 1, "=")) Then Throw New SqlError(141, "A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations.")
            names.Add(toks(r(0)).Text)
            exprs.Add(Tr(r(0) + 2, r(1)))
        Next
        Dim q As String = "SELECT " & String.Join(", ", exprs) & If(fromAt < 0, "", " " & Tr(fromAt, b)) & If(limit Is Nothing, "", " LIMIT " & limit)
        Dim result As List(Of Object()) = Rows(q)
        If result.Count > 0 Then
            Dim last As Object() = result(result.Count - 1)
            For n As Integer = 0 To names.Count - 1
                Assign(names(n), last(n))
            Next
        End If
        s.RowCount = result.Count
        Return True
    End Function

    Private Sub Assign(name As String, value As Object)
        Dim tv As TVar = Nothing
        If Not vars.TryGetValue(name, tv) Then Throw New SqlError(137, "Must declare the scalar variable ""@" & name & """.")
        tv.Value = Coerce(value, tv.Type)
    End Sub

    Private Sub DeclareVars(a As Integer, b As Integer)
        For Each r As Integer() In SplitArgs(a, b)
            If toks(r(0)).Kind <> TK.Var Then Throw New SqlError(102, "Incorrect syntax near '" & toks(r(0)).Text & "'.")
            Dim k As Integer = r(0) + 1
            If IsWord(k, "AS") Then k += 1
            Dim eq As Integer = k
            While eq < r(1) AndAlso Not IsOp(eq, "=") : eq += 1 : End While
            Dim type As String = TypeText(k, eq)
            If type.StartsWith("table") OrElse type.StartsWith("cursor") Then Throw New SqlError(50000, "The stand-in does not handle table or cursor variables.")
            vars(toks(r(0)).Text) = New TVar(type, DBNull.Value)
            If eq < r(1) Then Assign(toks(r(0)).Text, Eval(eq + 1, r(1)))
        Next
    End Sub

    Private Sub SetStmt(a As Integer, b As Integer)
        If a < toks.Count AndAlso toks(a).Kind = TK.Var Then
            ' Only a plain '=' is accepted. Compound forms such as SET @n += 1 are rejected with
            ' error 102 here, while SQL Server accepts them.
            If Not IsOp(a + 1, "=") Then Throw New SqlError(102, "Incorrect syntax near '" & toks(a + 1).Text & "'.")
            Assign(toks(a).Text, Eval(a + 2, b))
        ElseIf IsWord(a, "NOCOUNT") Then
            s.NoCount = IsWord(a + 1, "ON")
        End If
    End Sub

    Friend Shared Function Coerce(value As Object, type As String) As Object
        If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
        Dim t As String = If(type, "").ToLowerInvariant().Trim()
        Dim baseType As String = If(t.Contains("("), t.Substring(0, t.IndexOf("("c)).Trim(), t)
        Try
            Select Case baseType
                Case "int", "bigint", "smallint", "tinyint"
                    ' Text bound for an integer type is parsed as a decimal and truncated, so
                    ' '1.5' gives 1 here, where SQL Server fails the conversion. No range check is
                    ' made for tinyint, smallint or int, where SQL Server raises an arithmetic
                    ' overflow.
                    If TypeOf value Is String Then Return CLng(Decimal.Parse(CStr(value).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture))
                    If TypeOf value Is Boolean Then Return If(CBool(value), 1L, 0L)
                    If TypeOf value Is Double OrElse TypeOf value Is Decimal Then Return CLng(Fix(Convert.ToDecimal(value)))
                    Return Convert.ToInt64(value)
                Case "bit"
                    If TypeOf value Is String Then
                        Dim sv As String = CStr(value).Trim().ToLowerInvariant()
                        Return If(sv = "true" OrElse (sv <> "false" AndAlso Val(sv) <> 0), 1L, 0L)
                    End If
                    Return If(Convert.ToDouble(value) <> 0, 1L, 0L)
                Case "decimal", "numeric", "money", "smallmoney"
                    Dim d As Decimal = If(TypeOf value Is String, Decimal.Parse(CStr(value).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture), Convert.ToDecimal(value))
                    Dim m As Match = Regex.Match(t, ",\s*(\d+)")
                    If m.Success Then d = Decimal.Round(d, CInt(m.Groups(1).Value))
                    ' money and smallmoney carry no scale in their type text, so they keep every
                    ' decimal place here. SQL Server rounds them to four places.
                    If Not m.Success AndAlso (baseType = "decimal" OrElse baseType = "numeric") Then d = Decimal.Round(d, 0)
                    Return TdsParamReader.ToStore(d)
                Case "float", "real"
                    If TypeOf value Is String Then Return Double.Parse(CStr(value).Trim(), NumberStyles.Float, CultureInfo.InvariantCulture)
                    Return Convert.ToDouble(value)
                Case "datetime", "smalldatetime", "date", "datetime2"
                    Dim d As DateTime? = SqlFunctions.ToDate(value)
                    If d Is Nothing Then Throw New SqlError(241, "Conversion failed when converting date and/or time from character string.")
                    Return SqlFunctions.DateText(If(baseType = "date", d.Value.Date, d.Value))
                Case "varbinary", "binary", "image"
                    Return ToSqlite(value)
            End Select
            If IsCharType(baseType) Then
                Dim sv As String = If(TypeOf value Is DateTime, SqlFunctions.DateText(CDate(value)), SqlFunctions.Str(ToSqlite(value)))
                ' A character type with no length is never cut here. SQL Server gives a declared
                ' varchar or char with no length a length of 1, so DECLARE @s varchar = 'abc'
                ' yields 'a' there.
                Dim m As Match = Regex.Match(t, "\(\s*(\d+)\s*\)")
                If m.Success AndAlso sv.Length > CInt(m.Groups(1).Value) Then sv = sv.Substring(0, CInt(m.Groups(1).Value))
                Return sv
            End If
        Catch ex As SqlError
            Throw
        Catch ex As Exception
            Throw New SqlError(245, "Conversion failed when converting the value '" & SqlFunctions.Str(value) & "' to data type " & baseType & ".")
        End Try
        Return ToSqlite(value)
    End Function

    ' ================= EXEC and procedures =================

    Private Sub Exec(a As Integer, b As Integer)
        If IsOp(a, "(") Then
            Dim e As Integer = MatchParen(a)
            Dim text As Object = Eval(a + 1, e)
            Dim nb As New TSqlBatch(s, SqlFunctions.Str(text), w, inProc, Nothing)
            nb.Run()
            Return
        End If
        Dim k As Integer = a
        ' In EXEC @rc = name, the @rc is skipped and never assigned here. SQL Server stores the
        ' procedure's return status in it.
        If k < b AndAlso toks(k).Kind = TK.Var AndAlso IsOp(k + 1, "=") Then k += 2
        If k < b AndAlso toks(k).Kind = TK.Var Then
            Dim text As Object = Eval(k, k + 1)
            Dim nb As New TSqlBatch(s, SqlFunctions.Str(text), w, inProc, Nothing)
            nb.Run()
            Return
        End If
        Dim name As String = ReadName(k)
        Dim args As New List(Of ProcArg)
        For Each r As Integer() In SplitArgs(k, b)
            Dim arg As New ProcArg()
            Dim e As Integer = r(1)
            If IsWord(e - 1, "OUTPUT", "OUT") Then e -= 1
            Dim st As Integer = r(0)
            If toks(st).Kind = TK.Var AndAlso IsOp(st + 1, "=") Then
                arg.Name = toks(st).Text
                st += 2
            End If
            If IsWord(st) AndAlso e = st + 1 AndAlso toks(st).U = "DEFAULT" Then Continue For
            arg.Value = If(IsWord(st) AndAlso e = st + 1 AndAlso Not IsWord(st, "NULL"), toks(st).Text, Eval(st, e))
            arg.Type = If(TypeOf arg.Value Is String, "nvarchar", If(TypeOf arg.Value Is Double, "float", "bigint"))
            args.Add(arg)
        Next
        If String.Equals(name, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim v As New Dictionary(Of String, TVar)(StringComparer.OrdinalIgnoreCase)
            Dim defs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If args.Count > 1 Then
                For Each d As ParamDef In ParseParamDefs(SqlFunctions.Str(args(1).Value))
                    defs(d.Name) = d.Type
                Next
            End If
            For n As Integer = 2 To args.Count - 1
                Dim pn As String = args(n).Name
                Dim t As String = Nothing
                If Not defs.TryGetValue(pn, t) Then t = args(n).Type
                v(pn) = New TVar(t, Coerce(args(n).Value, t))
            Next
            Dim nb As New TSqlBatch(s, SqlFunctions.Str(args(0).Value), w, True, v)
            nb.Run()
            Return
        End If
        ' The parameter values returned by CallProc are dropped. So an argument marked OUTPUT is
        ' not written back to the caller's variable here, unlike SQL Server.
        CallProc(s, name, args, w)
    End Sub

    Private Shared Function ProcTableExists(c As SqliteConnection) As Boolean
        Using cmd As New SqliteCommand("SELECT count(*) FROM sqlite_master WHERE type = 'table' AND name = '_tds_procs'", c)
            Return Convert.ToInt64(cmd.ExecuteScalar()) > 0
        End Using
    End Function

    Friend Shared Function CallProc(s As Session, name As String, args As List(Of ProcArg), w As TdsWriter) As Dictionary(Of String, TVar)
        Dim c As SqliteConnection = s.Conn()
        Dim paramText As String = Nothing, body As String = Nothing
        If ProcTableExists(c) Then
            Using cmd As New SqliteCommand("SELECT params, body FROM _tds_procs WHERE name = @n", c)
                cmd.Parameters.AddWithValue("@n", name)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    If r.Read() Then paramText = r.GetString(0) : body = r.GetString(1)
                End Using
            End Using
        End If
        If body Is Nothing Then Throw New SqlError(2812, "Could not find stored procedure '" & name & "'.")
        Dim defs As List(Of ParamDef) = ParseParamDefs(paramText)
        Dim v As New Dictionary(Of String, TVar)(StringComparer.OrdinalIgnoreCase)
        Dim given As New Dictionary(Of String, ProcArg)(StringComparer.OrdinalIgnoreCase)
        For n As Integer = 0 To args.Count - 1
            Dim an As String = If(args(n).Name, "").TrimStart("@"c)
            If an = "" Then
                If n >= defs.Count Then Throw New SqlError(8144, "Procedure or function " & name & " has too many arguments specified.")
                an = defs(n).Name
            ElseIf Not defs.Exists(Function(d) String.Equals(d.Name, an, StringComparison.OrdinalIgnoreCase)) Then
                Throw New SqlError(8145, "@" & an & " is not a parameter for procedure " & name & ".")
            End If
            given(an) = args(n)
        Next
        Dim setup As New TSqlBatch(s, "", w, True, v)
        For Each d As ParamDef In defs
            Dim a As ProcArg = Nothing
            If given.TryGetValue(d.Name, a) Then
                v(d.Name) = New TVar(d.Type, Coerce(a.Value, d.Type))
            ElseIf d.DefaultSql IsNot Nothing Then
                setup.toks = Tokenize(d.DefaultSql)
                v(d.Name) = New TVar(d.Type, Coerce(setup.Eval(0, setup.toks.Count), d.Type))
            Else
                Throw New SqlError(201, "Procedure or function '" & name & "' expects parameter '@" & d.Name & "', which was not supplied.")
            End If
        Next
        Dim nb As New TSqlBatch(s, body, w, True, v)
        nb.Run()
        Return v
    End Function

    ' "@a int, @b nvarchar(50) = N'x' OUTPUT" (optionally in parentheses).
    Friend Shared Function ParseParamDefs(text As String) As List(Of ParamDef)
        Dim result As New List(Of ParamDef)
        Dim p As New TSqlBatch(Nothing, text, Nothing, False, Nothing)
        p.toks = Tokenize(If(text, ""))
        Dim a As Integer = 0, b As Integer = p.toks.Count
        If b > 0 AndAlso p.IsOp(0, "(") AndAlso p.MatchParen(0) = b - 1 Then a = 1 : b -= 1
        For Each r As Integer() In p.SplitArgs(a, b)
            If r(0) >= r(1) OrElse p.toks(r(0)).Kind <> TK.Var Then Continue For
            Dim d As New ParamDef With {.Name = p.toks(r(0)).Text}
            Dim k As Integer = r(0) + 1
            If p.IsWord(k, "AS") Then k += 1
            Dim e As Integer = k
            While e < r(1) AndAlso Not p.IsOp(e, "=") AndAlso Not p.IsWord(e, "OUTPUT", "OUT", "READONLY") : e += 1 : End While
            d.Type = p.TypeText(k, e)
            If p.IsOp(e, "=") Then
                Dim de As Integer = e + 1
                While de < r(1) AndAlso Not p.IsWord(de, "OUTPUT", "OUT", "READONLY") : de += 1 : End While
                Dim startPos As Integer = p.toks(e + 1).Pos
                Dim endPos As Integer = If(de < p.toks.Count, p.toks(de).Pos, text.Length)
                If de >= r(1) AndAlso r(1) < p.toks.Count Then endPos = p.toks(r(1)).Pos
                d.DefaultSql = text.Substring(startPos, endPos - startPos)
            End If
            result.Add(d)
        Next
        Return result
    End Function

    Private Sub CreateProc(a As Integer)
        Dim isAlter As Boolean = IsWord(a, "ALTER")
        Dim k As Integer = a + 1
        If IsWord(k, "OR") Then k += 2 : isAlter = True
        k += 1
        Dim name As String = ReadName(k)
        If IsOp(k, ";") Then k += 2
        Dim asAt As Integer = FindWord(k, toks.Count, "AS")
        If asAt < 0 OrElse asAt + 1 >= toks.Count Then Throw New SqlError(102, "Incorrect syntax near '" & name & "'.")
        Dim paramEnd As Integer = asAt
        Dim withAt As Integer = FindWord(k, asAt, "WITH")
        If withAt >= 0 Then paramEnd = withAt
        Dim paramText As String = If(paramEnd > k, sql.Substring(toks(k).Pos, toks(paramEnd).Pos - toks(k).Pos), "")
        Dim body As String = sql.Substring(toks(asAt + 1).Pos)
        Dim c As SqliteConnection = s.Conn()
        Using cmd As New SqliteCommand("CREATE TABLE IF NOT EXISTS _tds_procs (name TEXT PRIMARY KEY COLLATE NOCASE, params TEXT, body TEXT, created TEXT)", c)
            cmd.ExecuteNonQuery()
        End Using
        If Not isAlter Then
            Using cmd As New SqliteCommand("SELECT count(*) FROM sqlite_master WHERE name = @n COLLATE NOCASE", c)
                cmd.Parameters.AddWithValue("@n", name)
                Dim n As Long = Convert.ToInt64(cmd.ExecuteScalar())
                cmd.CommandText = "SELECT count(*) FROM _tds_procs WHERE name = @n"
                n += Convert.ToInt64(cmd.ExecuteScalar())
                If n > 0 Then Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
            End Using
        End If
        Using cmd As New SqliteCommand("INSERT OR REPLACE INTO _tds_procs (name, params, body, created) VALUES (@n, @p, @b, @c)", c)
            cmd.Parameters.AddWithValue("@n", name)
            cmd.Parameters.AddWithValue("@p", paramText)
            cmd.Parameters.AddWithValue("@b", body)
            cmd.Parameters.AddWithValue("@c", SqlFunctions.DateText(DateTime.Now))
            cmd.ExecuteNonQuery()
        End Using
        Interlocked.Increment(s.Server.SchemaVersion)
    End Sub

    ' ================= DDL =================

    Private Sub RunDdl(sqliteSql As String)
        Using cmd As New SqliteCommand(sqliteSql, s.Conn())
            cmd.ExecuteNonQuery()
        End Using
        Interlocked.Increment(s.Server.SchemaVersion)
    End Sub

    Private Sub Create(a As Integer, b As Integer)
        Reset(a, b)
        Dim k As Integer = a + 1
        If IsWord(k, "OR") Then k += 2
        Select Case toks(k).U
            Case "TABLE" : CreateTable(k + 1, b)
            Case "VIEW"
                k += 1
                Dim name As String = ReadName(k)
                Dim asAt As Integer = FindWord(k, b, "AS")
                If asAt < 0 Then Throw New SqlError(102, "Incorrect syntax near '" & name & "'.")
                If IsWord(a, "ALTER") OrElse IsWord(a + 1, "OR") Then RunDdl("DROP VIEW IF EXISTS " & QuoteId(name))
                RunDdl("CREATE VIEW " & QuoteId(name) & " AS " & Tr(asAt + 1, b))
            Case "DATABASE"
                k += 1
                Dim name As String = ReadName(k)
                If s.Server.DbExists(name) Then Throw New SqlError(1801, "Database '" & name & "' already exists. Choose a different database name.")
                Dim old As String = s.Database
                s.UseDatabase(name, True)
                s.Database = old
            Case Else
                Dim ix As Integer = FindWord(k, b, "INDEX")
                If ix < 0 Then Throw New SqlError(156, "Incorrect syntax near the keyword '" & toks(k).Text & "'.")
                Dim unique As Boolean = FindWord(k, ix, "UNIQUE") >= 0
                Dim iname As String = toks(ix + 1).Text
                Dim j As Integer = ix + 3
                Dim table As String = ReadName(j)
                Dim e As Integer = MatchParen(j)
                Dim cols As New List(Of String)
                For Each r As Integer() In SplitArgs(j + 1, e)
                    cols.Add(QuoteId(toks(r(0)).Text) & If(IsWord(r(0) + 1, "DESC"), " DESC", ""))
                Next
                ' INCLUDE columns and a WHERE filter after the column list are ignored. A filtered
                ' index therefore covers every row here, and a filtered UNIQUE index enforces
                ' uniqueness over the whole table, unlike SQL Server.
                RunDdl("CREATE " & If(unique, "UNIQUE ", "") & "INDEX " & QuoteId(table & "__" & iname) & " ON " & QuoteId(table) & " (" & String.Join(", ", cols) & ")")
        End Select
    End Sub

    Private Sub CreateTable(k As Integer, b As Integer)
        Dim name As String = ReadName(k)
        If Not IsOp(k, "(") Then Throw New SqlError(102, "Incorrect syntax near '" & name & "'.")
        Dim e As Integer = MatchParen(k)
        Dim elems As List(Of Integer()) = SplitArgs(k + 1, e)
        Dim identityCol As String = Nothing
        For Each r As Integer() In elems
            If IsName(r(0)) AndAlso Not IsWord(r(0), "CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX") AndAlso FindWord(r(0), r(1), "IDENTITY") > 0 Then identityCol = toks(r(0)).Text
        Next
        Dim parts As New List(Of String)
        Dim clustered As String = ""
        For Each r As Integer() In elems
            Dim j As Integer = r(0)
            If IsWord(j, "CONSTRAINT") Then j += 2
            If IsWord(j, "PRIMARY", "UNIQUE") Then
                Dim isPk As Boolean = IsWord(j, "PRIMARY")
                Dim open As Integer = j
                While open < r(1) AndAlso Not IsOp(open, "(") : open += 1 : End While
                If open >= r(1) Then Continue For
                Dim close As Integer = MatchParen(open)
                Dim cols As New List(Of String)
                For Each cr As Integer() In SplitArgs(open + 1, close)
                    cols.Add(QuoteId(toks(cr(0)).Text) & If(IsWord(cr(0) + 1, "DESC"), " DESC", ""))
                Next
                If isPk AndAlso identityCol IsNot Nothing Then
                    If cols.Count = 1 AndAlso String.Equals(cols(0), QuoteId(identityCol), StringComparison.OrdinalIgnoreCase) Then Continue For
                    isPk = False
                End If
                ' A clustered key keeps the rows in its order, so a plain SELECT returns them so.
                If isPk AndAlso FindWord(j, open, "CLUSTERED") > 0 Then clustered = " WITHOUT ROWID"
                parts.Add(If(isPk, "PRIMARY KEY (", "UNIQUE (") & String.Join(", ", cols) & ")")
            ElseIf IsWord(j, "FOREIGN", "CHECK", "INDEX") Then
                Continue For
            Else
                parts.Add(ColumnDef(r(0), r(1)))
            End If
        Next
        Dim temp As Boolean = name.StartsWith("#")
        RunDdl("CREATE " & If(temp, "TEMP ", "") & "TABLE " & QuoteId(name) & " (" & String.Join(", ", parts) & ")" & clustered)
    End Sub

    Private Function ColumnDef(a As Integer, b As Integer) As String
        Dim name As String = toks(a).Text
        Dim k As Integer = a + 1
        If IsWord(k, "AS") Then Return QuoteId(name) & " AS (" & Tr(k + 1, b) & ")"
        Dim ts As Integer = k
        If IsName(k) Then k += 1
        If IsWord(k, "PRECISION", "VARYING") Then k += 1
        If IsOp(k, "(") Then k = MatchParen(k) + 1
        Dim type As String = TypeText(ts, k)
        Dim identity As Boolean = False
        Dim rest As New List(Of String)
        While k < b
            Select Case If(toks(k).Kind = TK.Word, toks(k).U, "")
                Case "IDENTITY"
                    identity = True : k += 1
                    ' The seed and step in IDENTITY(seed, step) are skipped, so numbering starts
                    ' at 1 and goes up by 1 here. SQL Server starts at the seed and adds the step.
                    If IsOp(k, "(") Then k = MatchParen(k) + 1
                Case "NOT"
                    If IsWord(k + 1, "NULL") Then
                        rest.Add("NOT NULL") : k += 2
                    ElseIf IsWord(k + 1, "FOR") Then
                        k += 3
                    Else
                        k += 1
                    End If
                Case "NULL" : rest.Add("NULL") : k += 1
                ' Any declared COLLATE is skipped, and every character column gets the CI
                ' collation instead. A case-sensitive collation named in the table is therefore
                ' replaced here, unlike SQL Server.
                Case "CONSTRAINT", "COLLATE" : k += 2
                Case "DEFAULT"
                    k += 1
                    Dim st As Integer = k
                    If IsOp(k, "(") Then
                        k = MatchParen(k) + 1
                    ElseIf IsOp(k, "-") OrElse IsOp(k, "+") Then
                        k += 2
                    ElseIf IsWord(k) AndAlso IsOp(k + 1, "(") Then
                        k = MatchParen(k + 1) + 1
                    Else
                        k += 1
                    End If
                    rest.Add("DEFAULT (" & Tr(st, k) & ")")
                Case "PRIMARY"
                    k += 2
                    If Not identity Then rest.Add("PRIMARY KEY")
                Case "UNIQUE" : rest.Add("UNIQUE") : k += 1
                ' Column-level REFERENCES and CHECK clauses are read past and dropped as well, so
                ' neither is enforced here, unlike SQL Server.
                Case "REFERENCES"
                    k += 1
                    ReadName(k)
                    If IsOp(k, "(") Then k = MatchParen(k) + 1
                    While IsWord(k, "ON")
                        k += 2
                        If IsWord(k, "NO", "SET") Then k += 2 Else k += 1
                    End While
                Case "CHECK"
                    k += 1
                    If IsOp(k, "(") Then k = MatchParen(k) + 1
                Case Else : k += 1
            End Select
        End While
        If identity Then Return QuoteId(name) & " INTEGER PRIMARY KEY AUTOINCREMENT"
        Return QuoteId(name) & " " & type & If(IsCharType(type), " COLLATE CI", "") & If(rest.Count > 0, " " & String.Join(" ", rest), "")
    End Function

    Private Sub Drop(a As Integer, b As Integer)
        Reset(a, b)
        Dim kind As String = toks(a + 1).U
        Dim k As Integer = a + 2
        Dim ifExists As Boolean = IsWord(k, "IF") AndAlso IsWord(k + 1, "EXISTS")
        If ifExists Then k += 2
        Dim names As New List(Of String), tables As New List(Of String)
        For Each r As Integer() In SplitArgs(k, b)
            Dim j As Integer = r(0)
            Dim parts As New List(Of String)
            While j < r(1)
                If IsName(j) Then parts.Add(toks(j).Text)
                If IsWord(j, "ON") Then
                    j += 1
                    tables.Add(ReadName(j))
                    Continue While
                End If
                j += 1
            End While
            names.Add(parts(parts.Count - 1))
            If kind = "INDEX" AndAlso parts.Count > 1 AndAlso tables.Count < names.Count Then tables.Add(parts(parts.Count - 2))
        Next
        Select Case kind
            Case "PROC", "PROCEDURE"
                For Each n As String In names
                    Dim gone As Integer = 0
                    If ProcTableExists(s.Conn()) Then
                        Using cmd As New SqliteCommand("DELETE FROM _tds_procs WHERE name = @n", s.Conn())
                            cmd.Parameters.AddWithValue("@n", n)
                            gone = cmd.ExecuteNonQuery()
                        End Using
                    End If
                    If gone = 0 AndAlso Not ifExists Then Throw New SqlError(3701, "Cannot drop the procedure '" & n & "', because it does not exist or you do not have permission.")
                Next
                Interlocked.Increment(s.Server.SchemaVersion)
            Case "TABLE", "VIEW"
                For Each n As String In names
                    ' A missing table or view whose name starts with '#' raises no error here. SQL
                    ' Server reports error 3701 for it, as it does for any other missing table.
                    If Not ifExists AndAlso Convert.ToInt64(Scalar("SELECT count(*) FROM sqlite_master WHERE type = '" & kind.ToLowerInvariant() & "' AND name = " & Quote(n) & " COLLATE NOCASE")) = 0 AndAlso Not n.StartsWith("#") Then
                        Throw New SqlError(3701, "Cannot drop the " & kind.ToLowerInvariant() & " '" & n & "', because it does not exist or you do not have permission.")
                    End If
                    RunDdl("DROP " & kind & " IF EXISTS " & QuoteId(n))
                Next
            Case "INDEX"
                For n As Integer = 0 To names.Count - 1
                    ' IF EXISTS is always added, so a missing index is dropped without error here.
                    ' SQL Server reports error 3701 when IF EXISTS is not given.
                    RunDdl("DROP INDEX IF EXISTS " & QuoteId(If(n < tables.Count, tables(n) & "__", "") & names(n)))
                Next
            Case "DATABASE"
                For Each n As String In names
                    If Not s.Server.DbExists(n) Then
                        If ifExists Then Continue For
                        Throw New SqlError(3701, "Cannot drop the database '" & n & "', because it does not exist or you do not have permission.")
                    End If
                    ' A database in use by other sessions is dropped anyway here, after their
                    ' files are closed. SQL Server refuses to drop a database that is in use.
                    CloseEverywhere(n)
                    File.Delete(s.Server.DbPath(n))
                Next
            Case Else
                Throw New SqlError(156, "Incorrect syntax near the keyword '" & toks(a + 1).Text & "'.")
        End Select
    End Sub

    Private Sub Alter(a As Integer, b As Integer)
        Reset(a, b)
        ' Only ALTER TABLE does anything here. Any other ALTER that reaches this point, such as
        ' ALTER VIEW or ALTER DATABASE, returns with no effect and no error, unlike SQL Server.
        If Not IsWord(a + 1, "TABLE") Then Return
        Dim k As Integer = a + 2
        Dim table As String = ReadName(k)
        If IsWord(k, "WITH") Then k += 2
        If IsWord(k, "ADD") Then
            k += 1
            ' Adding a constraint, ALTER COLUMN and DROP CONSTRAINT all do nothing here. SQL
            ' Server adds the constraint, changes the column or drops the constraint.
            If IsWord(k, "CONSTRAINT", "PRIMARY", "FOREIGN", "UNIQUE", "CHECK", "DEFAULT") Then Return
            For Each r As Integer() In SplitArgs(k, b)
                RunDdl("ALTER TABLE " & QuoteId(table) & " ADD COLUMN " & ColumnDef(r(0), r(1)))
            Next
        ElseIf IsWord(k, "DROP") AndAlso IsWord(k + 1, "COLUMN") Then
            k += 2
            For Each r As Integer() In SplitArgs(k, b)
                RunDdl("ALTER TABLE " & QuoteId(table) & " DROP COLUMN " & QuoteId(toks(r(0)).Text))
            Next
        End If
    End Sub

    ' ================= server statements =================

    Private Sub Kill(a As Integer, b As Integer)
        Dim spid As Integer = Convert.ToInt32(Eval(a, b))
        If spid = s.Spid Then Throw New SqlError(6104, "Cannot use KILL to kill your own process.")
        For Each other As Session In s.Server.LiveSessions()
            If other.Spid = spid AndAlso Not other.Killed Then
                other.Kill()
                Return
            End If
        Next
        Throw New SqlError(6106, "Process ID " & spid & " is not an active process ID.")
    End Sub

    Private Function DiskPath(a As Integer, b As Integer, ByRef dbName As String) As String
        Dim k As Integer = a + 2
        dbName = ReadName(k)
        Dim disk As Integer = FindWord(k, b, "DISK")
        If disk < 0 OrElse Not IsOp(disk + 1, "=") Then Throw New SqlError(102, "Incorrect syntax: TO DISK / FROM DISK expected.")
        Dim e As Integer = FindWord(disk, b, "WITH")
        If e < 0 Then e = b
        Dim p As String = SqlFunctions.Str(Eval(disk + 2, e))
        If Path.DirectorySeparatorChar = "/"c Then p = p.Replace("\"c, "/"c)
        Return p
    End Function

    Private Sub Backup(a As Integer, b As Integer)
        If Not IsWord(a + 1, "DATABASE") Then Return
        Dim name As String = Nothing
        Dim target As String = DiskPath(a, b, name)
        If Not s.Server.DbExists(name) Then Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
        Try
            ' An existing backup file is replaced here, whatever WITH options are given. SQL
            ' Server by default appends a new backup set to the file.
            If File.Exists(target) Then File.Delete(target)
            Using c As New SqliteConnection("Data Source=" & s.Server.DbPath(name) & ";Version=3")
                c.Open()
                Using cmd As New SqliteCommand("PRAGMA busy_timeout = 20000", c)
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "VACUUM INTO " & Quote(target)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            Throw New SqlError(3201, "Cannot open backup device '" & target & "'. " & ex.Message & vbLf & "BACKUP DATABASE is terminating abnormally.")
        End Try
    End Sub

    Private Sub Restore(a As Integer, b As Integer)
        If Not IsWord(a + 1, "DATABASE") Then Throw New SqlError(50000, "The stand-in only handles RESTORE DATABASE.")
        Dim name As String = Nothing
        Dim source As String = DiskPath(a, b, name)
        If Not File.Exists(source) Then Throw New SqlError(3201, "Cannot open backup device '" & source & "'. Operating system error 2(The system cannot find the file specified.)." & vbLf & "RESTORE DATABASE is terminating abnormally.")
        ' A backup of this stand-in is a SQLite file, which begins with these 16 bytes.
        Dim head(15) As Byte
        Using f As FileStream = File.OpenRead(source)
            f.Read(head, 0, 16)
        End Using
        If Encoding.ASCII.GetString(head) <> "SQLite format 3" & ChrW(0) Then
            Throw New SqlError(3241, "The media family on device '" & source & "' is incorrectly formed. SQL Server cannot process this media family." & vbLf & "RESTORE DATABASE is terminating abnormally.")
        End If
        If String.Equals(s.Database, name, StringComparison.OrdinalIgnoreCase) Then
            Throw New SqlError(3101, "Exclusive access could not be obtained because the database is in use." & vbLf & "RESTORE DATABASE is terminating abnormally.")
        End If
        ' Other sessions using the database have their files closed, and they reopen the restored
        ' file on next use. SQL Server instead fails the RESTORE when another session holds the
        ' database.
        CloseEverywhere(name)
        Dim target As String = s.Server.DbPath(name)
        File.Copy(source, target, True)
        If File.Exists(target & "-journal") Then File.Delete(target & "-journal")
        Interlocked.Increment(s.Server.SchemaVersion)
    End Sub

    ' Closes every session's SQLite file of one database; those sessions reopen it on next use.
    Private Sub CloseEverywhere(name As String)
        s.CloseDatabase(name)
        For Each other As Session In s.Server.LiveSessions()
            If other Is s Then Continue For
            SyncLock other.Gate
                other.CloseDatabase(name)
            End SyncLock
        Next
    End Sub

    Private Function HasIdentity(table As String) As Boolean
        Dim v As Object = Scalar("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = " & Quote(table) & " COLLATE NOCASE UNION ALL SELECT sql FROM sqlite_temp_master WHERE type = 'table' AND name = " & Quote(table) & " COLLATE NOCASE")
        Return Not IsDBNull(v) AndAlso CStr(v).ToUpperInvariant().Contains("AUTOINCREMENT")
    End Function

    ' ================= system tables =================

    Private Sub PrepareSystemTables()
        If Not (needObjects OrElse needDatabases OrElse needProcesses) Then Return
        Dim c As SqliteConnection = s.Conn()
        Dim run As Action(Of String, Object()) =
            Sub(q As String, ps As Object())
                Using cmd As New SqliteCommand(q, c)
                    If ps IsNot Nothing Then
                        For n As Integer = 0 To ps.Length - 1
                            cmd.Parameters.AddWithValue("@p" & n, ps(n))
                        Next
                    End If
                    cmd.ExecuteNonQuery()
                End Using
            End Sub
        If needObjects Then
            run("CREATE TEMP TABLE IF NOT EXISTS sysobjects (name TEXT COLLATE CI, id INTEGER, xtype TEXT, type TEXT, uid INTEGER, parent_obj INTEGER, crdate TEXT)", Nothing)
            run("DELETE FROM temp.sysobjects", Nothing)
            run("INSERT INTO temp.sysobjects SELECT name, rowid, CASE type WHEN 'table' THEN 'U' ELSE 'V' END, CASE type WHEN 'table' THEN 'U' ELSE 'V' END, 1, 0, NULL FROM main.sqlite_master WHERE type IN ('table', 'view') AND substr(name, 1, 7) <> 'sqlite_' AND substr(name, 1, 5) <> '_tds_'", Nothing)
            If ProcTableExists(c) Then run("INSERT INTO temp.sysobjects SELECT name, 1000000 + rowid, 'P', 'P', 1, 0, created FROM main._tds_procs", Nothing)
            run("CREATE TEMP TABLE IF NOT EXISTS sys_objects (name TEXT COLLATE CI, object_id INTEGER, type TEXT, type_desc TEXT, schema_id INTEGER)", Nothing)
            run("DELETE FROM temp.sys_objects", Nothing)
            run("INSERT INTO temp.sys_objects SELECT name, id, xtype, CASE xtype WHEN 'U' THEN 'USER_TABLE' WHEN 'V' THEN 'VIEW' ELSE 'SQL_STORED_PROCEDURE' END, 1 FROM temp.sysobjects", Nothing)
        End If
        If needDatabases Then
            run("CREATE TEMP TABLE IF NOT EXISTS sysdatabases (name TEXT COLLATE CI, dbid INTEGER, filename TEXT, crdate TEXT)", Nothing)
            run("DELETE FROM temp.sysdatabases", Nothing)
            run("CREATE TEMP TABLE IF NOT EXISTS sys_databases (name TEXT COLLATE CI, database_id INTEGER)", Nothing)
            run("DELETE FROM temp.sys_databases", Nothing)
            For Each d As KeyValuePair(Of String, Integer) In s.Server.Databases()
                ' The file name in Windows form, as callers cut the folder at the last backslash;
                ' BACKUP and RESTORE turn backslashes back into slashes.
                run("INSERT INTO temp.sysdatabases VALUES (@p0, @p1, @p2, NULL)", New Object() {d.Key, CLng(d.Value), s.Server.DbPath(d.Key).Replace("/"c, "\"c)})
                run("INSERT INTO temp.sys_databases VALUES (@p0, @p1)", New Object() {d.Key, CLng(d.Value)})
            Next
        End If
        If needProcesses Then
            run("CREATE TEMP TABLE IF NOT EXISTS sysprocesses (spid INTEGER, dbid INTEGER, loginame TEXT, hostname TEXT, program_name TEXT, status TEXT, cmd TEXT)", Nothing)
            run("DELETE FROM temp.sysprocesses", Nothing)
            For Each o As Session In s.Server.LiveSessions()
                If o.Killed Then Continue For
                run("INSERT INTO temp.sysprocesses VALUES (@p0, @p1, 'sa', @p2, '', @p3, 'AWAITING COMMAND')", New Object() {CLng(o.Spid), CLng(s.Server.DbId(o.Database)), Environment.MachineName, If(o Is s, "runnable", "sleeping")})
            Next
        End If
    End Sub

    ' ================= translation =================

    Private Sub Reset(a As Integer, b As Integer)
        used = New HashSet(Of String)
        concat = New HashSet(Of Integer)
        needObjects = False : needDatabases = False : needProcesses = False
        For i As Integer = a To b - 1
            If IsOp(i, "+") Then
                ExprText(a, b)
                Exit For
            End If
        Next
    End Sub

    Private Function TranslateStmt(a As Integer, b As Integer) As String
        Reset(a, b)
        Return Tr(a, b)
    End Function

    Private Shared Sub Emit(sb As StringBuilder, text As String)
        If sb.Length > 0 AndAlso sb(sb.Length - 1) <> "."c AndAlso text <> "." Then sb.Append(" "c)
        sb.Append(text)
    End Sub

    Private Function Tr(a As Integer, b As Integer) As String
        Dim sb As New StringBuilder
        Dim topDepth As New List(Of Integer), topText As New List(Of String)
        Dim depth As Integer = 0
        Dim i As Integer = a
        While i < b
            Dim t As Tok = toks(i)
            Select Case t.Kind
                Case TK.Op
                    Select Case t.Text
                        Case "(" : depth += 1 : Emit(sb, "(")
                        Case ")"
                            While topDepth.Count > 0 AndAlso topDepth(topDepth.Count - 1) = depth
                                Emit(sb, "LIMIT " & topText(topText.Count - 1))
                                topDepth.RemoveAt(topDepth.Count - 1) : topText.RemoveAt(topText.Count - 1)
                            End While
                            depth -= 1 : Emit(sb, ")")
                        Case "+" : Emit(sb, If(concat.Contains(i), "||", "+"))
                        Case "!<" : Emit(sb, ">=")
                        Case "!>" : Emit(sb, "<=")
                        Case Else : Emit(sb, t.Text)
                    End Select
                    i += 1
                Case TK.Str : Emit(sb, Quote(t.Text)) : i += 1
                Case TK.Num : Emit(sb, t.Text) : i += 1
                Case TK.Hex : Emit(sb, "X'" & t.Text & "'") : i += 1
                Case TK.Var
                    used.Add(t.Text.ToLowerInvariant())
                    Emit(sb, "@" & t.Text.ToLowerInvariant()) : i += 1
                Case TK.SysVar : Emit(sb, SysVar(t.U)) : i += 1
                Case Else
                    i = TrName(sb, i, b, depth, topDepth, topText)
            End Select
        End While
        For k As Integer = topDepth.Count - 1 To 0 Step -1
            Emit(sb, "LIMIT " & topText(k))
        Next
        Return sb.ToString()
    End Function

    Private Function SysVar(u As String) As String
        Select Case u
            Case "@@IDENTITY" : used.Add("__identity") : Return "@__identity"
            Case "@@ROWCOUNT" : used.Add("__rowcount") : Return "@__rowcount"
            Case "@@SPID" : Return s.Spid.ToString()
            ' @@ERROR is fixed at 0 here, while SQL Server gives the error number of the last
            ' statement. @@NESTLEVEL is also 0, even inside a procedure, where SQL Server counts
            ' the nesting depth.
            Case "@@ERROR", "@@NESTLEVEL" : Return "0"
            ' @@TRANCOUNT is never more than 1 here, while SQL Server counts each nested BEGIN
            ' TRANSACTION.
            Case "@@TRANCOUNT" : Return If(s.TranId <> 0, "1", "0")
            Case "@@FETCH_STATUS" : Return "-1"
            Case "@@SERVERNAME" : Return Quote(Environment.MachineName)
            Case "@@VERSION" : Return Quote("Microsoft SQL Server stand-in (SQLite)")
        End Select
        Throw New SqlError(137, "Must declare the scalar variable """ & u & """.")
    End Function

    Private Sub MarkSystem(name As String)
        Select Case name.ToLowerInvariant()
            Case "sysobjects", "sys_objects" : needObjects = True
            Case "sysdatabases", "sys_databases" : needDatabases = True
            Case "sysprocesses" : needProcesses = True
        End Select
    End Sub

    Private Function TrName(sb As StringBuilder, i As Integer, b As Integer, depth As Integer, topDepth As List(Of Integer), topText As List(Of String)) As Integer
        Dim t As Tok = toks(i)
        If IsOp(i + 1, ".") AndAlso i + 2 < b Then
            If IsOp(i + 2, ".") Then Return i + 3
            If IsName(i + 2) AndAlso String.Equals(toks(i + 2).Text, "dbo", StringComparison.OrdinalIgnoreCase) AndAlso IsOp(i + 3, ".") Then Return i + 4
            If String.Equals(t.Text, "dbo", StringComparison.OrdinalIgnoreCase) Then Return i + 2
            If t.Kind = TK.Word AndAlso t.U = "SYS" AndAlso IsName(i + 2) Then
                Dim n As String = "sys_" & toks(i + 2).Text.ToLowerInvariant()
                If n = "sys_sysprocesses" Then n = "sysprocesses"
                ' sys.tables, sys.views and sys.procedures all read the same table of every object
                ' here, so each lists tables, views and procedures together. In SQL Server, each
                ' lists only its own kind.
                If n = "sys_procedures" OrElse n = "sys_tables" OrElse n = "sys_views" Then n = "sys_objects"
                MarkSystem(n)
                Emit(sb, n)
                Return i + 3
            End If
        End If
        If t.Kind = TK.QId Then
            MarkSystem(t.Text)
            Emit(sb, QuoteId(t.Text))
            Return i + 1
        End If
        Dim u As String = t.U
        If IsOp(i + 1, "(") AndAlso (Not Keywords.Contains(u) OrElse u = "LEFT" OrElse u = "RIGHT") Then
            Dim j As Integer = MatchParen(i + 1)
            Select Case u
                ' GETUTCDATE, SYSDATETIME and CURRENT_TIMESTAMP all give the same value as GETDATE
                ' here. SQL Server returns UTC time for GETUTCDATE and a higher-precision
                ' datetime2 for SYSDATETIME.
                Case "GETDATE", "GETUTCDATE", "SYSDATETIME", "CURRENT_TIMESTAMP" : Emit(sb, "getdate()") : Return j + 1
                Case "ISNULL" : Emit(sb, "ifnull") : Return i + 1
                Case "SUBSTRING" : Emit(sb, "substr") : Return i + 1
                Case "LEFT" : Emit(sb, "tleft") : Return i + 1
                Case "RIGHT" : Emit(sb, "tright") : Return i + 1
                Case "COUNT_BIG" : Emit(sb, "count") : Return i + 1
                ' NEWID gives 32 lower-case hex digits with no hyphens here. SQL Server returns a
                ' uniqueidentifier shown in the hyphenated 8-4-4-4-12 form.
                Case "NEWID" : Emit(sb, "lower(hex(randomblob(16)))") : Return j + 1
                Case "DATEPART", "DATEDIFF", "DATEADD", "DATENAME"
                    Dim args As List(Of Integer()) = SplitArgs(i + 2, j)
                    Dim parts As New List(Of String) From {Quote(SqlFunctions.PartName(toks(args(0)(0)).Text))}
                    For n As Integer = 1 To args.Count - 1
                        parts.Add(Tr(args(n)(0), args(n)(1)))
                    Next
                    Emit(sb, If(u = "DATENAME", "datepart", u.ToLowerInvariant()) & "(" & String.Join(", ", parts) & ")")
                    Return j + 1
                Case "CONVERT"
                    Dim args As List(Of Integer()) = SplitArgs(i + 2, j)
                    Emit(sb, CastSql(Tr(args(1)(0), args(1)(1)), TypeText(args(0)(0), args(0)(1)), If(args.Count > 2, Tr(args(2)(0), args(2)(1)), Nothing)))
                    Return j + 1
                Case "CAST"
                    Dim asAt As Integer = FindWord(i + 2, j, "AS")
                    Emit(sb, CastSql(Tr(i + 2, asAt), TypeText(asAt + 1, j), Nothing))
                    Return j + 1
                Case "OBJECT_ID"
                    ' Only the first argument is used, so an object-type argument such as 'U' is
                    ' ignored here. SQL Server returns NULL when the object is of a different
                    ' type.
                    Dim args As List(Of Integer()) = SplitArgs(i + 2, j)
                    needObjects = True
                    Emit(sb, "(SELECT id FROM temp.sysobjects WHERE name = objname(" & Tr(args(0)(0), args(0)(1)) & "))")
                    Return j + 1
                Case "DB_ID"
                    If j = i + 2 Then
                        Emit(sb, s.Server.DbId(s.Database).ToString())
                    Else
                        Dim dn As String = SqlFunctions.Str(ArgValue(i + 2, j))
                        Emit(sb, If(s.Server.DbExists(dn) OrElse String.Equals(dn, "master", StringComparison.OrdinalIgnoreCase), s.Server.DbId(dn).ToString(), "NULL"))
                    End If
                    Return j + 1
                Case "DB_NAME"
                    ' DB_NAME ignores any argument and always names the current database here. SQL
                    ' Server returns the name of the database with the given id.
                    Emit(sb, Quote(s.Database))
                    Return j + 1
                Case "SERVERPROPERTY"
                    Dim p As String = SqlFunctions.Str(ArgValue(i + 2, j)).ToLowerInvariant()
                    ' Only MachineName and ServerName give a value here, and every other property
                    ' is NULL. SQL Server answers many more, such as ProductVersion and Edition.
                    Emit(sb, If(p = "machinename" OrElse p = "servername", Quote(Environment.MachineName), "NULL"))
                    Return j + 1
                ' SCOPE_IDENTITY and IDENT_CURRENT both read the session's last identity here, and
                ' IDENT_CURRENT's table argument is ignored. SQL Server's IDENT_CURRENT returns
                ' the last identity of that table from any session.
                Case "SCOPE_IDENTITY", "IDENT_CURRENT"
                    used.Add("__identity")
                    Emit(sb, "@__identity")
                    Return j + 1
                ' These names are fixed at 'dbo' whatever argument is given. SQL Server returns
                ' the actual user or login name, such as the connected login for SUSER_SNAME.
                Case "USER_NAME", "SUSER_SNAME", "SUSER_NAME" : Emit(sb, "'dbo'") : Return j + 1
                Case "HOST_NAME" : Emit(sb, Quote(Environment.MachineName)) : Return j + 1
            End Select
            Emit(sb, t.Text)
            Return i + 1
        End If
        Select Case u
            Case "TOP"
                Dim j As Integer = i + 1
                Dim limit As String
                If IsOp(j, "(") Then
                    Dim e As Integer = MatchParen(j)
                    limit = Tr(j + 1, e)
                    j = e + 1
                Else
                    limit = Tr(j, j + 1)
                    j += 1
                End If
                ' TOP ... PERCENT drops the limit, so every row is returned here, while SQL Server
                ' returns that share of the rows. WITH TIES is also skipped, so rows tying with
                ' the last one are not added.
                If IsWord(j, "PERCENT") Then
                    j += 1
                    limit = Nothing
                End If
                If IsWord(j, "WITH") AndAlso IsWord(j + 1, "TIES") Then j += 2
                If limit IsNot Nothing Then
                    topDepth.Add(depth) : topText.Add(limit)
                End If
                Return j
            Case "WITH"
                If IsOp(i + 1, "(") AndAlso IsWord(i + 2, "NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "NOWAIT", "READPAST", "TABLOCK", "TABLOCKX", "PAGLOCK", "XLOCK", "INDEX") Then Return MatchParen(i + 1) + 1
            Case "COLLATE" : Return i + 2
            Case "CURRENT_TIMESTAMP" : Emit(sb, "getdate()") : Return i + 1
        End Select
        MarkSystem(t.Text)
        Emit(sb, t.Text)
        Return i + 1
    End Function

    ' A function argument's value, evaluated without disturbing the statement being translated.
    Private Function ArgValue(a As Integer, b As Integer) As Object
        If b = a + 1 AndAlso toks(a).Kind = TK.Str Then Return toks(a).Text
        Dim u As HashSet(Of String) = used, c As HashSet(Of Integer) = concat
        Dim o As Boolean = needObjects, d As Boolean = needDatabases, p As Boolean = needProcesses
        Try
            Return Eval(a, b)
        Finally
            used = u : concat = c : needObjects = o : needDatabases = d : needProcesses = p
        End Try
    End Function

    Private Shared Function CastSql(expr As String, type As String, style As String) As String
        Dim t As String = type.ToLowerInvariant()
        Dim baseType As String = If(t.Contains("("), t.Substring(0, t.IndexOf("("c)), t).Trim()
        Dim m As Match = Regex.Match(t, "\(\s*(\d+)\s*(?:,\s*(\d+))?\s*\)")
        If IsCharType(baseType) Then
            If style IsNot Nothing Then Return "convstyle(" & expr & ", " & style & ")"
            ' A CAST or CONVERT to a character type with no length is not cut here. SQL Server
            ' gives it a length of 30.
            Dim r As String = "CAST(" & expr & " AS TEXT)"
            If m.Success Then r = "substr(" & r & ", 1, " & m.Groups(1).Value & ")"
            Return r
        End If
        Select Case baseType
            Case "int", "bigint", "smallint", "tinyint" : Return "CAST(" & expr & " AS INTEGER)"
            Case "bit" : Return "(CAST(" & expr & " AS REAL) <> 0)"
            Case "decimal", "numeric"
                Dim scale As String = If(m.Success AndAlso m.Groups(2).Success, m.Groups(2).Value, "0")
                If scale = "0" Then Return "CAST(ROUND(CAST(" & expr & " AS REAL)) AS INTEGER)"
                Return "ROUND(CAST(" & expr & " AS REAL), " & scale & ")"
            Case "money", "smallmoney" : Return "ROUND(CAST(" & expr & " AS REAL), 4)"
            Case "float", "real" : Return "CAST(" & expr & " AS REAL)"
            Case "datetime", "smalldatetime", "datetime2" : Return "todate(" & expr & ")"
            Case "date" : Return "today(" & expr & ")"
        End Select
        Return expr
    End Function

    ' ================= '+' between strings =================

    Private textCols As HashSet(Of String)
    Private numCols As HashSet(Of String)

    Private Function ColumnIsText(name As String) As Boolean
        If textCols Is Nothing Then
            textCols = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            numCols = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim tables As New List(Of String)
            For Each r As Object() In Rows("SELECT name FROM sqlite_master WHERE type IN ('table', 'view')")
                tables.Add(CStr(r(0)))
            Next
            For Each tname As String In tables
                For Each r As Object() In Rows("PRAGMA table_info(" & QuoteId(tname) & ")")
                    If IsCharType(SqlFunctions.Str(r(2))) Then textCols.Add(CStr(r(1))) Else numCols.Add(CStr(r(1)))
                Next
            Next
        End If
        Return textCols.Contains(name) AndAlso Not numCols.Contains(name)
    End Function

    ' Marks the '+' that join text (to become '||'); returns whether [a,b) is one text expression.
    Private Function ExprText(a As Integer, b As Integer) As Boolean
        Dim runPlus As New List(Of Integer)
        Dim runText As Boolean = False, lastOperand As Boolean = False, whole As Boolean = True
        Dim i As Integer = a
        While i < b
            Dim t As Tok = toks(i)
            Dim isOperand As Boolean = False, opText As Boolean = False
            If t.Kind = TK.Op AndAlso t.Text = "(" Then
                Dim j As Integer = MatchParen(i)
                opText = ExprText(i + 1, j)
                isOperand = True : i = j + 1
            ElseIf t.Kind = TK.Op AndAlso t.Text = "+" AndAlso lastOperand Then
                runPlus.Add(i) : lastOperand = False : i += 1
                Continue While
            ElseIf t.Kind = TK.Str Then
                isOperand = True : opText = True : i += 1
            ElseIf t.Kind = TK.Num OrElse t.Kind = TK.Hex OrElse t.Kind = TK.SysVar Then
                isOperand = True : i += 1
            ElseIf t.Kind = TK.Var Then
                Dim tv As TVar = Nothing
                isOperand = True : opText = vars.TryGetValue(t.Text, tv) AndAlso IsCharType(tv.Type) : i += 1
            ElseIf t.Kind = TK.Word AndAlso IsOp(i + 1, "(") AndAlso (Not Keywords.Contains(t.U) OrElse t.U = "LEFT" OrElse t.U = "RIGHT") Then
                Dim j As Integer = MatchParen(i + 1)
                Dim argText As New List(Of Boolean)
                For Each r As Integer() In SplitArgs(i + 2, j)
                    argText.Add(ExprText(r(0), r(1)))
                Next
                Select Case t.U
                    Case "UPPER", "LOWER", "LTRIM", "RTRIM", "SUBSTRING", "LEFT", "RIGHT", "REPLACE", "CHAR", "NCHAR", "STR",
                         "DATENAME", "REPLICATE", "SPACE", "REVERSE", "QUOTENAME", "STUFF", "CONCAT", "DB_NAME", "HOST_NAME"
                        opText = True
                    Case "ISNULL", "COALESCE", "NULLIF"
                        opText = argText.Count > 0 AndAlso argText.Contains(True)
                    Case "CONVERT"
                        Dim args As List(Of Integer()) = SplitArgs(i + 2, j)
                        opText = IsCharType(TypeText(args(0)(0), args(0)(1)))
                    Case "CAST"
                        Dim asAt As Integer = FindWord(i + 2, j, "AS")
                        opText = asAt > 0 AndAlso IsCharType(TypeText(asAt + 1, j))
                End Select
                isOperand = True : i = j + 1
            ElseIf (t.Kind = TK.Word AndAlso Not Keywords.Contains(t.U)) OrElse t.Kind = TK.QId Then
                Dim last As Integer = i
                While IsOp(last + 1, ".") AndAlso last + 2 < b AndAlso IsName(last + 2)
                    last += 2
                End While
                opText = ColumnIsText(toks(last).Text)
                isOperand = True : i = last + 1
            Else
                If runText Then concat.UnionWith(runPlus)
                runPlus.Clear() : runText = False : lastOperand = False : whole = False
                i += 1
                Continue While
            End If
            If isOperand Then
                If lastOperand Then
                    If runText Then concat.UnionWith(runPlus)
                    runPlus.Clear() : runText = False : whole = False
                End If
                runText = runText OrElse opText
                lastOperand = True
            End If
        End While
        If runText Then concat.UnionWith(runPlus)
        Return whole AndAlso runText
    End Function

End Class
