Imports System.IO
Imports System.Data.SqlClient

''' <summary>
''' Starts the SQL Server stand-in once for the test run, on a free port with a new data folder,
''' creates every database from db/*.sql and then Scripts/*.sql, and points
''' Globals.App_ConStrings at it, as the program's config would.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestDb

    Private server As SqlServer.TdsServer
    Public Root As String
    Public DataFolder As String

    Public Sub Ready()
        SyncLock GetType(TestDb)
            If server Is Nothing Then
                Dim d As String = AppDomain.CurrentDomain.BaseDirectory
                Do Until File.Exists(Path.Combine(d, "TalroTia.sln"))
                    d = Path.GetDirectoryName(d.TrimEnd(Path.DirectorySeparatorChar))
                Loop
                Root = d
                DataFolder = Path.Combine(Path.GetTempPath(), "talrotia-tests-" & Guid.NewGuid().ToString("N"))
                Directory.CreateDirectory(DataFolder)
                server = New SqlServer.TdsServer(DataFolder, 0)
                For Each folder As String In New String() {"db", "Scripts"}
                    If Not Directory.Exists(Path.Combine(Root, folder)) Then Continue For
                    For Each f As String In Directory.GetFiles(Path.Combine(Root, folder), "*.sql").OrderBy(Function(x) x)
                        server.RunScript(Path.GetFileNameWithoutExtension(f), File.ReadAllText(f))
                    Next
                Next
                server.Start()
                ' Under the test host the program's "exe folder" (Application.StartupPath) is the
                ' host's: give it the files the build puts beside TalroTia.exe.
                For Each folder As String In New String() {"Help", "Scripts", "news"}
                    CopyFolder(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, folder), Path.Combine(Application.StartupPath, folder))
                Next
                Directory.CreateDirectory(Path.Combine(Application.StartupPath, "1032"))
            End If
            For Each key As String In New String() {"TalroTia", "Torlafen_Gardetro", "Protocol", "TorlafenOik", "TorlafenOTA", "Fleet_Manage", "Kliseis"}
                Globals.App_ConStrings(key) = ConString(key)
            Next
        End SyncLock
    End Sub

    Private Sub CopyFolder(src As String, dest As String)
        For Each f As String In Directory.GetFiles(src, "*", SearchOption.AllDirectories)
            Dim target As String = Path.Combine(dest, f.Substring(src.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            File.Copy(f, target, True)
        Next
    End Sub

    Public Function ConString(key As String) As String
        Return "Server=127.0.0.1," & server.Port & ";Database=" & key & ";User ID=sa;Password=sa"
    End Function

    ''' <summary>Runs SQL on a key's database, with @p0, @p1, ... bound to args; returns the rows affected.</summary>
    Public Function Exec(key As String, sql As String, ParamArray args() As Object) As Integer
        Using cn As New SqlConnection(ConString(key))
            cn.Open()
            Using cmd As New SqlCommand(sql, cn)
                For i As Integer = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(args(i), DBNull.Value))
                Next
                Return cmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

    ''' <summary>The first column of the first row, or Nothing.</summary>
    Public Function Scalar(key As String, sql As String, ParamArray args() As Object) As Object
        Using cn As New SqlConnection(ConString(key))
            cn.Open()
            Using cmd As New SqlCommand(sql, cn)
                For i As Integer = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(args(i), DBNull.Value))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Module
