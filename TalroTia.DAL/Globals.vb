Imports System.Xml
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports TalroTia.Objects


''' <summary>
''' Shared helpers and process-wide state for the data layer. Connection strings are read from an
''' XML file beside the executable, decoded, test-opened and kept in App_ConStrings.
''' GetNewConnection then opens a fresh SqlConnection from that table for each SQL Server helper, so
''' Read_ConnStrings must run before any of them. Connection-string values and user passwords are
''' stored in a reversible '#'-separated hex form written by EncryptText and read back by
''' DecryptText. Shared fields such as Argies, Do_Trace and App_ID carry settings into the
''' working-day, trace and update-version helpers.
''' </summary>
Public Class Globals

    ''' <summary>
    ''' OLE DB connection string that MaxUpdateVersion opens to read the Scripts table; it must be
    ''' set before that call.
    ''' </summary>
    Public Shared Update_ConString As String
    Public Shared Database_Ver As Integer
    Public Shared Update_MaxVer As Integer
    Public Shared UserName As String
    Public Shared User_ID As Integer
    Public Shared Email_Server As String
    Public Shared Email_UserName As String
    Public Shared Email_Passwd As String
    Public Shared Email_ServerOS_Linux As Boolean
    Public Shared Dimos As String
    Public Shared Mode_Demo As Boolean
    ''' <summary>
    ''' Two-dimensional table of dates read by Check_Argies: column 0 of each row holds a date
    ''' string, and the row count is taken as Length / 2, so rows are expected to have two columns.
    ''' It must be assigned before any working-day calculation, or reading its Length fails.
    ''' </summary>
    Public Shared Argies(,) As String
    Public Shared Assembly_Ver As String
    Public Shared Framework_Ver As String
    Public Shared WinTemp_Folder As String
    Public Shared Application_Name As String = "M.I.S. ΔΗΜΑΡΧΟΥ"
    ''' <summary>
    ''' Maps a database name such as "TalroTia" to its decoded connection string. Read_ConnStrings
    ''' fills it with only the entries whose connection opened, and GetNewConnection reads it,
    ''' getting Nothing for a missing name.
    ''' </summary>
    Public Shared App_ConStrings As New Hashtable
    ''' <summary>
    ''' Identifies this application in the Scripts query of MaxUpdateVersion and in every record
    ''' written by Trace.
    ''' </summary>
    Public Shared App_ID As Integer = 101
    ''' <summary>
    ''' Gate for Trace: while False nothing is written. Check_Trace_State sets it from the Do_T
    ''' column.
    ''' </summary>
    Public Shared Do_Trace As Boolean = False
    ''' <summary>
    ''' Clear_Resources deletes the path held in the first column of each row. The table is created
    ''' with no columns, so a column must be added before rows can be.
    ''' </summary>
    Public Shared Files_To_Delete As New DataTable("Files_To_Delete")

    Sub New()


    End Sub
    Public Shared Sub Save_Group_Settings(ByVal sender As Object, ByVal e As EventArgs)
    End Sub


    ''' <summary>
    ''' Fills App_ConStrings from TalroTia_config.xml in the startup folder; a missing file raises
    ''' an exception instead of leaving the table partly filled.
    ''' </summary>
    Public Shared Sub Read_ConnStrings()
        Dim sqc As New SqlConnection, xmlCS As New XmlDocument, j As Integer
        Dim m As XmlNodeList

        ' Clearing first makes a repeated call rebuild the table rather than hit duplicate-key
        ' errors on Add.
        App_ConStrings.Clear()
        Try
            If Not IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\TalroTia_config.xml") Then Throw New Exception("Το αρχείο ρυθμίσεων για τις συνδέσεις των βάσεων δεν βρέθηκε.")

            xmlCS.Load(System.Windows.Forms.Application.StartupPath & "\TalroTia_config.xml")

            ' Only the first /configuration element is used; if the file has none, m(0) is Nothing
            ' and the resulting exception is rethrown.
            m = xmlCS.SelectNodes("/configuration")

            For j = 0 To m(0).ChildNodes.Count - 1
                ' Child elements with other names are ignored. For each known name the value is
                ' decoded, a connection is opened as a test, and only then is the decoded string
                ' stored. If decoding, opening or Add fails, the entry for that name is removed,
                ' so an unreachable database is simply absent. A second element with the same name
                ' makes Add throw, and the catch then removes the entry kept from the first one.
                Select Case m(0).ChildNodes.Item(j).Name
                    Case "TalroTia"
                        Try
                            sqc = New SqlConnection(Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Open()
                            App_ConStrings.Add("TalroTia", Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Close()
                            sqc.Dispose()
                        Catch ex As Exception
                            App_ConStrings.Remove("TalroTia")
                            sqc.Dispose()
                        End Try

                    Case "Torlafen_Gardetro"
                        Try
                            sqc = New SqlConnection(Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Open()
                            App_ConStrings.Add("Torlafen_Gardetro", Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Close()
                            sqc.Dispose()
                        Catch ex As Exception
                            App_ConStrings.Remove("Torlafen_Gardetro")
                            sqc.Dispose()
                        End Try

                    Case "Protocol"
                        Try
                            sqc = New SqlConnection(Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Open()
                            App_ConStrings.Add("Protocol", Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Close()
                            sqc.Dispose()
                        Catch ex As Exception
                            App_ConStrings.Remove("Protocol")
                            sqc.Dispose()
                        End Try

                    Case "Fleet_Manage"
                        Try
                            sqc = New SqlConnection(Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Open()
                            App_ConStrings.Add("Fleet_Manage", Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Close()
                            sqc.Dispose()
                        Catch ex As Exception
                            App_ConStrings.Remove("Fleet_Manage")
                            sqc.Dispose()
                        End Try

                    Case "TorlafenOik"
                        Try
                            sqc = New SqlConnection(Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Open()
                            App_ConStrings.Add("TorlafenOik", Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Close()
                            sqc.Dispose()
                        Catch ex As Exception
                            App_ConStrings.Remove("TorlafenOik")
                            sqc.Dispose()
                        End Try

                    Case "Kliseis"
                        Try
                            sqc = New SqlConnection(Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Open()
                            App_ConStrings.Add("Kliseis", Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Close()
                            sqc.Dispose()
                        Catch ex As Exception
                            App_ConStrings.Remove("Kliseis")
                            sqc.Dispose()
                        End Try

                    Case "TorlafenOTA"
                        Try
                            sqc = New SqlConnection(Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Open()
                            App_ConStrings.Add("TorlafenOTA", Decrypt_Constring(m(0).ChildNodes.Item(j).InnerText))
                            sqc.Close()
                            sqc.Dispose()
                        Catch ex As Exception
                            App_ConStrings.Remove("TorlafenOTA")
                            sqc.Dispose()
                        End Try

                End Select
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites stored user passwords into the EncryptText form. With no argument every row of
    ''' TorlaFen_User is processed, otherwise only rows whose UserPass equals pUserPass. Each update
    ''' runs through GetDataSet on a second connection while this reader stays open on cnn.
    ''' </summary>
    Public Shared Sub Fix_OLDUserPASSWDS(Optional ByVal pUserPass As String = "")
        Dim cnn As SqlConnection
        cnn = GetNewConnection("TalroTia")
        Dim comm As New SqlCommand
        Dim objUser As New AppUser
        Dim y As Integer, st As String = "", Ekat() As String = Nothing, st_New As String = ""
        Dim b As Object

        Try
            If pUserPass = "" Then
                comm = New SqlCommand("SELECT * from TorlaFen_User", cnn)
            Else
                comm = New SqlCommand("SELECT * from TorlaFen_User where UserPass = @UserPass", cnn)
                comm.Parameters.AddWithValue("@UserPass", pUserPass)

            End If
            Dim sdr As SqlDataReader = comm.ExecuteReader
            While sdr.Read
                st = ""
                objUser = New AppUser
                objUser.UserID = Convert.ToInt32(sdr("UserID"))
                objUser.UserPass = "" & sdr("UserPass")

                If objUser.UserPass <> "" Then
                    ' A value counts as hex form only if it contains '#' and ends with it, leaving
                    ' the last Split element empty. Each hex token is turned back into its
                    ' character with no shift applied: "41#42#" gives "AB", which is then encoded
                    ' as "46#47#". Anything else is taken as plain text and encoded directly.
                    Ekat = Split(objUser.UserPass, "#")
                    If InStr(objUser.UserPass, "#", CompareMethod.Text) <> 0 AndAlso Ekat(Ekat.Length - 1) = "" Then
                        For y = 0 To Ekat.Length - 1
                            If Ekat(y) <> "" Then st &= Chr(Val("&H" & Ekat(y)))
                        Next
                        ' If the first recovered character compares equal to Nothing, that is the
                        ' null character, the stored text is kept and encoded as it stands.
                        b = st(0)
                        If b = Nothing Then st_New = CStr(objUser.UserPass) Else st_New = st

                    Else
                        st_New = objUser.UserPass
                    End If

                    ' A hex-form value is read back without the -5 shift, so running this again on
                    ' an already converted row shifts it again: "46#47#" becomes "4B#4C#".
                    st_New = EncryptText(st_New)
                    ' GetDataSet is used here only to execute the UPDATE; the DataSet it returns
                    ' is discarded.
                    GetDataSet("update Torlafen_User set UserPass = '" & st_New & "' where UserID=" & objUser.UserID, "TalroTia")
                End If


            End While
            sdr.Close()
            Return
        Catch excp As Exception
            Throw excp
        Finally
            comm.Dispose()
            cnn.Close()
            cnn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Deletes each file listed in the first column of Files_To_Delete. The rows themselves are
    ''' kept, so a second call tries the same paths again.
    ''' </summary>
    Public Shared Sub Clear_Resources()
        Dim i As Integer
        For i = 0 To Files_To_Delete.Rows.Count - 1
            IO.File.Delete(Files_To_Delete.Rows(i).Item(0))
        Next
    End Sub
    ''' <summary>
    ''' Removes the picture rows belonging to record pID of table pTable; a Nothing table name is
    ''' sent as an empty string. The DELETE is run through ExecuteReader, and closing the connection
    ''' in Finally ends it.
    ''' </summary>
    Public Shared Sub DeleteSqlTorlafen_Pic(ByVal pID As String, ByVal pTable As String)
        Dim cnn As SqlConnection
        cnn = GetNewConnection("TalroTia")
        Try
            Dim comm As New SqlCommand("Delete from Torlafen_Pic where RecID=@RecID and TableName=@TableName", cnn)
            comm.Parameters.AddWithValue("@RecID", pID)
            comm.Parameters.AddWithValue("@TableName", If(pTable, ""))
            comm.ExecuteReader()

            comm.Dispose()
            Return

        Catch excp As Exception

            Throw excp
        Finally
            cnn.Close()
            cnn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the next report tag as at least two digits: the current maximum Tag_Name plus one,
    ''' left-padded with "0" when it is one character long. For example, maximum 7 gives "08",
    ''' maximum 12 gives "13", and an empty table or a NULL maximum gives "01".
    ''' </summary>
    Public Shared Function MaxReport_TagName() As String
        Dim cnn As SqlConnection
        cnn = GetNewConnection("TalroTia")
        Dim sdr As SqlDataReader
        Dim t As String
        Try
            Dim comm As New SqlCommand("select max(Tag_Name) as M_T from Torlafen_Reports", cnn)
            sdr = comm.ExecuteReader

            If sdr.Read Then

                If Not Convert.DBNull Is sdr("M_T") Then
                    ' sdr("M_T") + 1 is late-bound numeric addition, so the stored tag must
                    ' convert to a number.
                    t = sdr("M_T") + 1
                    t = IIf(t.Length = 1, 0 & t, t)
                Else
                    t = "01"
                End If

            Else
                t = "01"

            End If
            Return t

        Catch excp As Exception
            Throw excp
        Finally
            cnn.Close()
            cnn.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Counts working days after dt1 up to and including dt2, skipping Saturdays, Sundays and dates
    ''' found by Check_Argies. Example: Friday to the following Monday steps through Saturday and
    ''' Sunday (skipped) and Monday (counted), giving 1. When dt1 is not earlier than dt2 the loop
    ''' never runs and the result is 0.
    ''' </summary>
    Public Shared Function Compute_Ergasimes(ByVal dt1 As DateTime, ByVal dt2 As DateTime) As Integer
        Dim x As Integer = 1, z As Integer
        Dim dtmp1, dtmp2 As DateTime
        If dt1.Equals("") OrElse dt2.Equals("") Then
        Else
            dtmp1 = dt1
            dtmp2 = dt2
            Do While dtmp1 < dtmp2
                dtmp1 = dtmp1.AddDays(1)
                ' The empty Then branch makes this an "unless": z grows only when the day is
                ' neither a weekend day nor a listed date.
                If dtmp1.DayOfWeek = DayOfWeek.Sunday OrElse dtmp1.DayOfWeek = DayOfWeek.Saturday OrElse _
                Check_Argies(dtmp1) Then Else z += 1
            Loop
            Compute_Ergasimes = z
        End If
    End Function
    ''' <summary>
    ''' Returns the next sequence number for a field of Prot_Main. "M_AAProtok" is numbered within
    ''' year M_Etos, and "M_AADieyth" within year M_Etos and M_D_ID value DieythID. The result is
    ''' MAX + 1, or 1 when no row matches and MAX is NULL. Any other Field leaves the command text
    ''' empty, so ExecuteReader fails and the exception is rethrown.
    ''' </summary>
    Public Shared Function Get_Field_Max(ByVal Field As String, ByVal M_Etos As String, ByVal DieythID As String) As Integer
        Dim cnn As SqlConnection
        cnn = GetNewConnection("TalroTia")
        Dim comm As New SqlCommand
        Dim Sq_Que As String = ""
        Try
            comm.Connection = cnn
            If Field = "M_AAProtok" Then
                ' Field goes into the SQL text directly; the If chain admits only the two known
                ' column names.
                Sq_Que = "select max(" & Field & ") as MAX_AA from Prot_Main where M_Etos=@M_Etos"
                comm.Parameters.AddWithValue("@M_Etos", M_Etos)
            ElseIf Field = "M_AADieyth" Then
                Sq_Que = "select max(" & Field & ") as MAX_AA from Prot_Main where M_Etos=@M_Etos AND M_D_ID=@M_D_ID"
                comm.Parameters.AddWithValue("@M_Etos", M_Etos)
                comm.Parameters.AddWithValue("@M_D_ID", DieythID)
            End If

            comm.CommandText = Sq_Que
            Dim sdr As SqlDataReader
            sdr = comm.ExecuteReader
            If sdr.Read Then
                If sdr.Item(0) Is DBNull.Value Then
                    Get_Field_Max = 1
                Else
                    Get_Field_Max = sdr.Item(0) + 1
                End If
            End If
            sdr.Close()
        Catch excp As Exception
            Throw excp
        Finally
            comm.Dispose()
            cnn.Close()
            cnn.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns True when dt falls on a date in column 0 of Argies. Dates are compared as yyyy-MM-dd
    ''' text, so times of day are ignored. Each Argies(x, 0) must convert to a date, or the
    ''' exception is rethrown.
    ''' </summary>
    Public Shared Function Check_Argies(ByVal dt As DateTime) As Boolean
        Dim x As Integer
        Try
            If Not dt.Equals("") Then
                ' Argies.Length / 2 is the row count for a two-column array: 10 elements give rows
                ' 0 to 4.
                For x = 0 To Argies.Length / 2 - 1
                    If Convert.ToDateTime(Argies(x, 0)).ToString("yyyy-MM-dd") = Convert.ToDateTime(dt).ToString("yyyy-MM-dd") Then
                        Return True
                    End If
                Next
            End If
        Catch excp As Exception
            Throw excp
        End Try
    End Function

    ''' <summary>
    ''' Returns the date d working days after dt, skipping weekends and Argies dates; d = 0 gives
    ''' DateTime.MinValue and a negative d returns dt unchanged. dttemp walks forward one day at a
    ''' time while add counts the days since dt last moved. A non-working day decrements x so it
    ''' does not use up one of the d days.
    ''' </summary>
    Public Shared Function Compute_DueDate(ByVal dt As DateTime, ByVal d As Integer) As DateTime
        Dim x As Integer, add As Integer = 1
        Dim dttemp As DateTime = dt
        If d = 0 Then Compute_DueDate = DateTime.MinValue : Exit Function
        For x = 1 To d
            dttemp = dttemp.AddDays(1)
            If dttemp.DayOfWeek = DayOfWeek.Sunday OrElse dttemp.DayOfWeek = DayOfWeek.Saturday OrElse _
            Check_Argies(dttemp) Then
                x -= 1
                add += 1
            Else
                ' Example: dt is a Friday and d = 1. Saturday and Sunday push add to 3, Monday
                ' moves dt by 3 to that Monday and resets add, and the loop ends.
                dt = dt.AddDays(add)
                add = 1
            End If
        Next
        Return dt
    End Function
    ''' <summary>
    ''' Opens an OLE DB connection with Update_ConString and returns the highest S_ID in Scripts for
    ''' this App_ID where S_Data = -1 and the S_Statement test passes, or 0 when none match. Finally
    ''' closes the reader and releases the connection, also after the early Return.
    ''' </summary>
    Public Shared Function MaxUpdateVersion(ByVal STRPath As String) As Integer
        Dim objDR As OleDb.OleDbDataReader = Nothing
        Dim currCnn As New OleDb.OleDbConnection
        Dim currCmd As System.Data.OleDb.OleDbCommand

        currCnn.ConnectionString = Update_ConString
        Try
            currCnn.Open()
            currCmd = New OleDb.OleDbCommand("SELECT max(S_ID) as MaxID from Scripts where (S_Statement is not Null or S_Statement <> '') and S_Data = -1 and S_App_ID = " & App_ID, currCnn)
            objDR = currCmd.ExecuteReader
            currCmd.Dispose()
            If objDR.Read Then
                Return IIf(objDR("MaxID") Is DBNull.Value, 0, objDR("MaxID"))
            End If

        Catch excp As Exception
            Throw excp
        Finally
            If Not objDR Is Nothing Then objDR.Close()
            currCnn.Close()
            currCnn.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Inserts or updates the default value named pDefValueName for application pAppID. If the
    ''' lookup returns no item, a new one is added and the id from AddSqlDefaultValue is returned;
    ''' otherwise the first match gets pDefValue and the result stays -1.
    ''' </summary>
    Public Shared Function SetDefaultValue(ByVal pAppID As Integer, ByVal pDefValueName As String, ByVal pDefValue As String) As Integer
        Dim cnt As Integer = -1 'counter

        Dim item As DefaultValue
        Dim col As DefaultValueCollection

        col = Load_Data.LoadAllDefaultValueFromDb("", pAppID, pDefValueName, "", -1)
        If col.Count = 0 Then
            item = New DefaultValue
            item.AppID = pAppID
            item.DefValueName = pDefValueName
            item.DefValue = pDefValue
            cnt = CInt(Provide_Data.AddSqlDefaultValue(item))
        Else
            item = CType(col.Item(0), DefaultValue)
            item.DefValue = pDefValue
            Provide_Data.UpdateSqlDefaultValue(item)
        End If
        Return cnt
    End Function

    ''' <summary>
    ''' Returns the rows of Torlafen_Signatures with S_Def = 1 in a new DataSet; the table is empty
    ''' when none match.
    ''' </summary>
    Public Shared Function Get_Def_Signature() As DataSet
        Dim cnn As SqlConnection
        cnn = GetNewConnection("TalroTia")
        Dim dAdap As New SqlDataAdapter
        Dim dset As New DataSet
        Try
            dAdap = New SqlDataAdapter("select * from Torlafen_Signatures where S_Def = 1", cnn)
            dAdap.Fill(dset)

        Catch excp As Exception
            Throw excp
        Finally
            dAdap.Dispose()
            cnn.Close()
            cnn.Dispose()
        End Try
        Return dset
    End Function
    ''' <summary>
    ''' Encodes the values of the Server, Database, User ID and Password parts of a connection
    ''' string with EncryptText; other parts pass through unchanged. A part matches when the keyword
    ''' occurs anywhere in it, and its value is everything after the first '='. Parts are rejoined
    ''' with ';', so a trailing ';' survives. Example: "Server=AB;Database=X" becomes
    ''' "Server=46#47#;Database=5D#".
    ''' </summary>
    Public Shared Function Encrypt_Constring(ByVal s As String) As String
        Dim Ekat() As String = Nothing
        Dim i As Integer, R As String = ""
        Ekat = Split(s, ";")
        If Ekat.Length > 0 Then
            For i = 0 To Ekat.Length - 1
                ' An encoded value holds only hex digits and '#', so a part rewritten here cannot
                ' match one of the later keyword tests in the same pass.
                If InStr(Ekat(i), "Server") > 0 Then
                    Ekat(i) = "Server=" & EncryptText(Mid(Ekat(i), InStr(Ekat(i), "=") + 1))
                End If
                If InStr(Ekat(i), "Database") > 0 Then
                    Ekat(i) = "Database=" & EncryptText(Mid(Ekat(i), InStr(Ekat(i), "=") + 1))
                End If
                If InStr(Ekat(i), "User ID") > 0 Then
                    Ekat(i) = "User ID=" & EncryptText(Mid(Ekat(i), InStr(Ekat(i), "=") + 1))
                End If
                If InStr(Ekat(i), "Password") > 0 Then
                    Ekat(i) = "Password=" & EncryptText(Mid(Ekat(i), InStr(Ekat(i), "=") + 1))
                End If
            Next
            R &= Ekat(0)
            For i = 1 To Ekat.Length - 1
                R &= ";" & Ekat(i)

            Next
        End If
        Return R
    End Function
    ''' <summary>
    ''' Reverses Encrypt_Constring on the same four keyword parts. DecryptText returns a value
    ''' unchanged when it is not in '#'-terminated hex form, so a configuration holding plain
    ''' connection strings passes through as it is.
    ''' </summary>
    Public Shared Function Decrypt_Constring(ByVal s As String) As String
        Dim Ekat() As String = Nothing
        Dim i As Integer, R As String = ""
        Ekat = Split(s, ";")
        If Ekat.Length > 0 Then
            For i = 0 To Ekat.Length - 1
                If InStr(Ekat(i), "Server") > 0 Then
                    Ekat(i) = "Server=" & DecryptText(Mid(Ekat(i), InStr(Ekat(i), "=") + 1))
                End If
                If InStr(Ekat(i), "Database") > 0 Then
                    Ekat(i) = "Database=" & DecryptText(Mid(Ekat(i), InStr(Ekat(i), "=") + 1))
                End If
                If InStr(Ekat(i), "User ID") > 0 Then
                    Ekat(i) = "User ID=" & DecryptText(Mid(Ekat(i), InStr(Ekat(i), "=") + 1))
                End If
                If InStr(Ekat(i), "Password") > 0 Then
                    Ekat(i) = "Password=" & DecryptText(Mid(Ekat(i), InStr(Ekat(i), "=") + 1))
                End If
            Next
            R &= Ekat(0)
            For i = 1 To Ekat.Length - 1
                R &= ";" & Ekat(i)

            Next
        End If
        Return R
    End Function
    ''' <summary>
    ''' Writes each character as the hexadecimal of its Asc code plus 5, followed by '#'. Example:
    ''' "A" (65) becomes 70, written "46#". An empty string gives an empty result.
    ''' </summary>
    Public Shared Function EncryptText(ByVal str As String) As String
        Dim x As Integer, R As String = ""

        For x = 1 To Len(str)
            R = R & Hex(Asc(Mid(str, x, 1)) + 5) & "#"
        Next
        Return R
    End Function

    ''' <summary>
    ''' Undoes EncryptText. The input is decoded only when it contains '#' and ends with it; each
    ''' non-empty token is read as hex, reduced by 5 and turned into a character, so "46#" gives
    ''' "A". Input in any other form, or whose first decoded character is the null character, is
    ''' returned unchanged.
    ''' </summary>
    Public Shared Function DecryptText(ByVal str As String) As String
        Dim x As Integer, R As String = ""
        Dim Ekat() As String = Split(str, "#")

        If InStr(str, "#", CompareMethod.Text) <> 0 AndAlso Ekat(Ekat.Length - 1) = "" Then
            For x = 0 To Ekat.Length - 1
                If Ekat(x) <> "" Then R &= Chr(Val("&H" & Ekat(x)) - 5)
            Next
            Dim b As Object = R(0)
            If b = Nothing Then Return str Else Return CStr(R)
        Else
            Return str
        End If


    End Function
    ''' <summary>
    ''' Stores path, or an empty string for Nothing, in the Icon_Dimou column of every row of
    ''' Torlafen_Ota_Params, since the UPDATE has no WHERE clause.
    ''' </summary>
    Public Shared Sub Icon_Dimou(ByVal path As String)
        Dim sqc As SqlConnection
        sqc = GetNewConnection("TalroTia")
        Dim sc As SqlCommand = New SqlCommand
        sc.Connection = sqc
        sc.CommandText = "Update Torlafen_Ota_Params set Icon_Dimou = @Icon_Dimou"
        sc.Parameters.AddWithValue("@Icon_Dimou", If(path, ""))
        Dim sdr As SqlDataReader = sc.ExecuteReader
        sdr.Close()
        sc.Dispose()
        sqc.Dispose()
        sqc.Close()
    End Sub

    ''' <summary>
    ''' Writes enable into Do_T on every row of Torlafen_Ota_Params. Check_Trace_State reads it
    ''' back, treating 0 as off and any other value as on; Do_Trace itself is not changed here.
    ''' </summary>
    Public Shared Sub Enable_Trace(ByVal enable As Integer)
        Dim sqc As SqlConnection
        sqc = GetNewConnection("TalroTia")
        Dim sc As SqlCommand = New SqlCommand
        sc.Connection = sqc
        sc.CommandText = "Update Torlafen_Ota_Params set Do_T = " & enable
        Dim sdr As SqlDataReader = sc.ExecuteReader
        sdr.Close()
        sc.Dispose()
        sqc.Dispose()
        sqc.Close()
    End Sub
    ''' <summary>
    ''' Sets Do_Trace from Do_T of the first row returned: 0 turns tracing off and any other value
    ''' turns it on. An empty table leaves it off. Call this before relying on Trace, which writes
    ''' nothing while Do_Trace is False.
    ''' </summary>
    Public Shared Sub Check_Trace_State()
        Dim sqc As SqlConnection
        sqc = GetNewConnection("TalroTia")
        Dim sc As SqlCommand = New SqlCommand
        sc.Connection = sqc
        sc.CommandText = "Select Do_T from Torlafen_Ota_Params"
        Dim sdr As SqlDataReader = sc.ExecuteReader
        If sdr.Read Then
            Dim q As Integer = sdr("Do_T")
            If q = 0 Then
                Do_Trace = False
            Else
                Do_Trace = True
            End If
        Else
            Do_Trace = False
        End If
        sdr.Close()
        sc.Dispose()
        sqc.Dispose()
        sqc.Close()
    End Sub
    ''' <summary>
    ''' Looks up serial sn in the file spath and returns a status code. It returns 9318 when the
    ''' file does not exist and 9918 when no line carries sn. It returns 9945 when sn is found only
    ''' with a version below ver, and 2222 as soon as a line with sn has a version at or above ver.
    ''' Versions are compared as trimmed strings.
    ''' </summary>
    Public Shared Function Check_Sn(ByVal sn As String, ByVal ver As String, ByVal spath As String) As Integer
        Dim np As Integer
        If Dir(spath) <> "" Then
            Dim i, mark As Integer, s, s1, s2 As String, ekat() As String
            Dim sr As IO.StreamReader
            np = 1
            sr = New IO.StreamReader(spath)
            Do
                s = sr.ReadLine
                s2 = ""
                s1 = ""
                mark = 0
                ' Each line is a '#'-separated list of numbers, each standing for the character
                ' one code higher, and decoding stops at the first empty token. Characters before
                ' the first 31 (a space once decoded) form the serial s2. That token and
                ' everything after it form the version s1, so Trim removes the leading space.
                ' Example: "82#83#31#49#" gives serial "ST" and version "2".
                ekat = Split(s, "#")
                For i = 0 To UBound(ekat)
                    If Len(ekat(i)) = 0 Then Exit For
                    If ekat(i) <> 31 And mark = 0 Then
                        s2 = s2 & Chr(ekat(i) + 1)
                    Else
                        s1 = s1 & Chr(ekat(i) + 1)
                        mark = 1
                    End If
                Next
                If s2 = sn Then
                    If Trim(s1) >= ver Then
                        np = 3
                        Exit Do
                    Else
                        ' np = 2 does not end the search, so a later line with the same serial and
                        ' a high enough version can still give 2222.
                        np = 2
                    End If
                End If
            Loop While Not s Is Nothing
            sr.Close()
            If np = 1 Then
                Return 9918
            ElseIf np = 2 Then
                Return 9945
            Else
                Return 2222
            End If
        Else
            Return 9318
        End If
    End Function
    ''' <summary>
    ''' Returns how many rows the first 20 of Table yield, so the result is between 0 and 20; Table
    ''' goes into the SQL text as given.
    ''' </summary>
    Public Shared Function Demo_Count(ByVal Table As String) As Single
        Dim cnn As SqlConnection, dta As SqlDataAdapter, dset As DataSet, i As Single
        cnn = GetNewConnection("TalroTia")
        dta = New SqlDataAdapter("Select top 20 * from " & Table, cnn)
        dset = New DataSet
        dta.Fill(dset)

        If Not dta Is Nothing AndAlso Not dset.Tables Is Nothing Then
            i = dset.Tables(0).Rows.Count
        End If
        dta.Dispose()
        dset.Dispose()
        cnn.Dispose()
        cnn.Close()

        Return i
    End Function

    ''' <summary>
    ''' Writes audit records through Provide_Data.AddSqlTrace while Do_Trace is on. o, and OLD_o for
    ''' updates, is late-bound and must expose value(), item(), table_name and length, with value(0)
    ''' the record id. "Delete" writes one record; "Insert" writes one per column with its new
    ''' value; "UpDate" writes one per column whose old and new values differ. Other Tipos values
    ''' write nothing, and any exception is printed to the console rather than raised.
    ''' </summary>
    Public Shared Function Trace(ByVal Tipos As String, ByVal OLD_o As Object, ByVal o As Object) As Boolean
        If Not Do_Trace Then Exit Function
        Try
            If Tipos = "Delete" Then
                Dim newT As New TalroTia.Objects.Trace
                newT.Trace_App_ID = App_ID
                newT.Trace_UserID = User_ID
                newT.Trace_RecID = o.value(0)
                newT.Trace_Procedure = "ΔΙΑΓΡΑΦΗ ΣΕ ΠΙΝΑΚΑ: " & o.table_name
                newT.Trace_Column_Name = ""
                newT.Trace_Old_Value = ""
                newT.Trace_New_Value = ""
                Provide_Data.AddSqlTrace(newT)

            Else
                Dim i As Integer
                ' i runs to length - 2 because columns start at position 1: item(i + 1) gives each
                ' column's name and value(i + 1) its value.
                For i = 0 To o.length - 2
                    Select Case Tipos
                        Case "Insert"
                            Dim newT As New TalroTia.Objects.Trace
                            newT.Trace_App_ID = App_ID
                            newT.Trace_UserID = User_ID
                            newT.Trace_RecID = o.value(0)
                            newT.Trace_Procedure = "ΕΙΣΑΓΩΓΗ ΣΕ ΠΙΝΑΚΑ: " & o.table_name
                            newT.Trace_Column_Name = o.item(i + 1)
                            newT.Trace_Old_Value = ""
                            newT.Trace_New_Value = o.value(i + 1)
                            Provide_Data.AddSqlTrace(newT)
                        Case "UpDate"
                            If OLD_o.value(i + 1) <> o.value(i + 1) Then

                                Dim newT As New TalroTia.Objects.Trace
                                newT.Trace_App_ID = App_ID
                                newT.Trace_UserID = User_ID
                                newT.Trace_RecID = o.value(0)
                                newT.Trace_Procedure = "ΕΝΗΜΕΡΩΣΗ ΠΙΝΑΚΑ: " & o.table_name
                                newT.Trace_Column_Name = o.item(i + 1)
                                newT.Trace_Old_Value = OLD_o.value(i + 1)
                                newT.Trace_New_Value = o.value(i + 1)
                                Provide_Data.AddSqlTrace(newT)
                            End If


                    End Select
                Next
            End If
        Catch excp As Exception
            Console.WriteLine(excp.Message)
        End Try
    End Function

    ''' <summary>
    ''' Checks a nine-digit number by its last digit. The first eight digits are weighted 256, 128,
    ''' down to 2 (2 to the power 8 - i), summed and taken mod 11, with 10 mapped to 0; the result
    ''' must equal the ninth digit. Example: "123456783" sums to 1004, and 1004 mod 11 = 3 matches
    ''' the final 3, so it is valid. Anything not exactly nine digits returns False.
    ''' </summary>
    Public Shared Function AFM_IsValid(ByVal VatId As String) As Boolean
        Dim i As Byte, Mod11 As Integer, Ypoloipo As Single, tmp As Integer = 0
        If Not VatId Like "[0-9][0-9][0-9][0-9][0-9][0-9][0-9][0-9][0-9]" Then Return False
        For i = 0 To 7
            tmp += 2 ^ (8 - i) * CType(VatId.Substring(i, 1), Integer)
        Next

        Ypoloipo = tmp Mod 11
        If Ypoloipo = 10 Then Mod11 = 0 Else Mod11 = Ypoloipo
        If Mod11 <> CType(VatId.Substring(8, 1), Integer) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Opens a new SqlConnection for the connection string stored under App. Open failures are only
    ''' written to the console, so the caller gets a closed connection and the error surfaces at the
    ''' first command. The caller owns the connection and must close and dispose it.
    ''' </summary>
    Public Shared Function GetNewConnection(ByVal App As String) As SqlConnection
        Dim s As New SqlConnection(App_ConStrings(App))
        Try
            s.Open()
        Catch ex_connection_failure As SqlException
            Console.WriteLine(ex_connection_failure.Message)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

        Return s
    End Function
    Public Shared Function LastIdentity(ByVal cn As SqlConnection) As Long
        Dim o As Long = -1

        Dim objDR As SqlDataReader = Nothing

        objDR = New SqlCommand("SELECT @@IDENTITY as NewID", cn).ExecuteReader
        If objDR.Read() Then
            o = Convert.ToInt32(objDR("NewID"))
        End If
        objDR.Close()
        Return o
    End Function

    ''' <summary>
    ''' Runs sql on one connection to app, split into batches at each "-GO-" marker, and fills every
    ''' batch into the same DataSet in order. It also runs statements that return no rows, as
    ''' Fix_OLDUserPASSWDS does with an UPDATE. Example: "select 1-GO-select 2" runs two separate
    ''' queries.
    ''' </summary>
    Public Shared Function GetDataSet(ByVal sql As String, ByVal app As String) As DataSet
        Dim s As SqlConnection = GetNewConnection(app)
        Dim ds As New DataSet
        Dim dta As New SqlDataAdapter
        Try
            Dim i As Integer, k() As String = Split(sql, "-GO-")
            For i = 0 To k.Length - 1
                dta = New SqlDataAdapter(k(i), s)
                dta.Fill(ds)
            Next
        Catch excp As Exception
            Throw excp
        End Try

        dta.Dispose()
        s.Close()
        s.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Executes sql as a single command with no result set and without the "-GO-" splitting of
    ''' GetDataSet; CommandTimeout = 0 lets it run with no time limit.
    ''' </summary>
    Public Shared Sub SetDataSet(ByVal sql As String, ByVal app As String)
        Dim s As SqlConnection = GetNewConnection(app)
        Dim dcmd As New SqlCommand
        Try
            dcmd.CommandText = sql
            dcmd.CommandTimeout = 0
            dcmd.Connection = s
            dcmd.ExecuteNonQuery()
        Catch excp As Exception
            Throw excp
        Finally
            dcmd.Dispose()
            s.Close()
            s.Dispose()
        End Try
    End Sub

End Class
