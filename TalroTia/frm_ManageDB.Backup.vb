' Backs up the SQL Server database named in the "TalroTia" connection string to a .bak file whose
' name carries the current date and time. The database's file folder and the server's machine name
' are read first, then the target is chosen: the user's folder if it is on the server, a server
' share whose name contains "Share" (found through WMI) if it is not, or else the database's own
' folder. After the share route the file is copied to the user's folder and deleted from the
' share. Status, cursor and control changes are written to shared fields and then applied through
' Me.Invoke helpers.
Imports System.Management
Imports TalroTia.DAL


Partial Public Class frm_ManageDB
    Inherits System.Windows.Forms.Form

#Region " Vars "
    ''' <summary>
    ''' Form-level counter, used here as the loop index over the connection-string parts.
    ''' </summary>
    Dim i As Integer

    ''' <summary>
    ''' Status text, set just before Me.Invoke calls Set_State.
    ''' </summary>
    Dim Str_State As String

    ''' <summary>
    ''' Cursor value, set just before Me.Invoke calls Set_CursorVal.
    ''' </summary>
    Dim oCursor As Cursor

    ''' <summary>
    ''' Visibility flag, set just before Me.Invoke calls Set_PictureBox2_3_Visible.
    ''' </summary>
    Dim pVisible As Boolean

    ''' <summary>
    ''' BackUp_DB reports success and restores controls only when this is "B", and it clears the
    ''' value to "" on exit.
    ''' </summary>
    Dim Work_State As String

    ''' <summary>
    ''' Enabled flag, set just before Me.Invoke calls Set_Buttons_Enable.
    ''' </summary>
    Dim Button_Enabled As Boolean

    ''' <summary>
    ''' Controls are restored at the end only when this equals "TabPage4".
    ''' </summary>
    Dim TabPage_Name As String

    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
#End Region

#Region " BackUp_DB "
    Private Sub BackUp_DB()
        ' Becomes True once a server share is chosen as the backup target, and goes back to False
        ' if copying from that share fails, so the share copy is not deleted.
        Dim Err_Flag As Boolean
        Dim oSearch As ManagementObjectSearcher = New ManagementObjectSearcher()
        Dim oReturn As ManagementObject = New ManagementObject()
        Dim SQLCommand As String = ""
        Dim Db_Path As String = ""
        Dim BackUp_DB_Path As String = ""
        Dim BackUp_DB_Name As String = ""
        Dim ds As New DataSet
        Dim conStr() As String = Nothing
        Dim Server_Name As String = ""
        Dim Server_Host_Name As String = ""
        Dim Shared_Folder As String = ""

        Try

            'ΛΗΨΗ Ον/ΝΟΜΑΤΟΣ Βάσης...
            conStr = Split(App_ConStrings.Item("TalroTia"), ";")

            If conStr.Length > 0 Then

                For i = 0 To conStr.Length - 1
                    ' Only parts containing "Database" count, and the last one wins; for example
                    ' "Database=Talro" yields "Talro" (everything after the first "=").
                    If InStr(conStr(i), "Database") > 0 Then
                        BackUp_DB_Name = Mid(conStr(i).Trim, InStr(conStr(i).Trim, "=") + 1)
                    End If
                Next

            End If

            'ΛΗΨΗ ΦΑΚΕΛΟΥ Βάσης...
            ds = GetDataSet("select [filename] from master.dbo.sysdatabases where [name] = '" & Replace(BackUp_DB_Name, "'", "''") & "'", "TalroTia")

            ' Without a matching row, Db_Path stays "", so the database-folder fallbacks get only
            ' the file name.
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                Db_Path = ds.Tables(0).Rows(0)("filename")
                ' Cuts the data file path after its last backslash; for example "D:\Data\x.mdf"
                ' becomes "D:\Data\".
                Db_Path = Mid(Db_Path, 1, InStrRev(Db_Path, "\"))
            End If

            'ΛΗΨΗ ΟΝΟΜΑΤΟΣ ΥΠΟΛΟΓΙΣΤΗ SERVER...
            ds = GetDataSet("select ServerProperty('MachineName') as mn", "TalroTia")

            ' The server's own machine name is needed to tell local from remote and to build the
            ' share's UNC path.
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                Server_Host_Name = ds.Tables(0).Rows(0)("mn")
            End If

            'ΔΗΜΙΟΥΡΓΙΑ ΑΝΤΙΓΡΑΦΟΥ ΒΑΣΗΣ...
            If txt_SaveTo_Path.Text <> "" Then

                'Δημιουργία αντιγράφου σε άλλον υπολογιστή...
                If System.Windows.Forms.SystemInformation.ComputerName <> Server_Host_Name AndAlso Not txt_SaveTo_Path.Text.StartsWith("\\" & Server_Host_Name) Then

                    ' WMI queries the server's Win32_Share list; the first share whose name
                    ' contains "SHARE", compared case-insensitively, is used.
                    Try

                        oSearch = New ManagementObjectSearcher("\\" & Server_Host_Name & "\root\CIMV2", "SELECT * FROM Win32_Share")
                        Using oResults As ManagementObjectCollection = oSearch.Get()
                        For Each oReturn In oResults
                            If InStr(UCase(oReturn("Name")), UCase("Share")) <> 0 Then
                                ' The share's local Path on the server is used because SQL Server
                                ' writes the file itself. The name is the executable name plus
                                ' _BackUp_day_month_year__hour_minute_second.bak with no zero
                                ' padding, so day 5, month 3, 14:07:09 gives
                                ' _BackUp_5_3_<year>__14_7_9.bak.
                                BackUp_DB_Path = IIf(oReturn("Path").ToString.EndsWith("\"), CStr(oReturn("Path").ToString), CStr(oReturn("Path").ToString & "\")) & System.IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly.Location) & "_BackUp_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "__" & Now.TimeOfDay.Hours & "_" & Now.TimeOfDay.Minutes & "_" & Now.TimeOfDay.Seconds & ".bak"
                                Shared_Folder = oReturn("Name").ToString
                                Err_Flag = True
                                Exit For
                            End If
                        Next
                        End Using

                    Catch ex As Exception

                        ' Any WMI failure becomes this message, which the outer Catch shows; the
                        ' backup is not attempted.
                        Throw New Exception("Για να ολοκληρώσετε την δημιουργία του αντίγραφου βάσης," _
                              & vbNewLine _
                              & "επιλέξτε έναν φάκελο που να βρίσκεται στον υπολογιστή του SQL Server, υπολογιστής " & Server_Host_Name)

                    Finally
                        ' Runs whether or not the search failed.
                        oSearch.Dispose()
                    End Try

                    ' With no matching share, the user is warned and the file goes to the database
                    ' folder on the server.
                    If Not Err_Flag Then

                        MessageBox.Show("Το Αντίγραφο θα αποθηκευτεί στον φάκελο της βάσης, επειδή δεν" _
                                    & vbNewLine _
                                    & "υπάρχει κοινόχρηστος φάκελος 'Share' στον υπολογιστή του SQL Server.", _
                                      "Αποθήκευση αντίγραφου...", _
                                      MessageBoxButtons.OK, _
                                      MessageBoxIcon.Warning)

                        BackUp_DB_Path = IIf(Db_Path.EndsWith("\"), CStr(Db_Path), CStr(Db_Path & "\")) & System.IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly.Location) & "_BackUp_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "__" & Now.TimeOfDay.Hours & "_" & Now.TimeOfDay.Minutes & "_" & Now.TimeOfDay.Seconds & ".bak"

                    End If

                Else
                    ' Reached when this PC is the server, or the path already starts with the
                    ' server's UNC name, so SQL Server can write there directly.
                    BackUp_DB_Path = IIf(txt_SaveTo_Path.Text.EndsWith("\"), CStr(txt_SaveTo_Path.Text), CStr(txt_SaveTo_Path.Text & "\")) & System.IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly.Location) & "_BackUp_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "__" & Now.TimeOfDay.Hours & "_" & Now.TimeOfDay.Minutes & "_" & Now.TimeOfDay.Seconds & ".bak"
                End If

            Else

                'Δημιουργία αντιγράφου στον ίδιο φάκελο που είναι αποθηκευμένη η βάση...
                BackUp_DB_Path = IIf(Db_Path.EndsWith("\"), CStr(Db_Path), CStr(Db_Path & "\")) & System.IO.Path.GetFileNameWithoutExtension(System.Reflection.Assembly.GetExecutingAssembly.Location) & "_BackUp_" & Now.Day & "_" & Now.Month & "_" & Now.Year & "__" & Now.TimeOfDay.Hours & "_" & Now.TimeOfDay.Minutes & "_" & Now.TimeOfDay.Seconds & ".bak"

            End If

            'ΔΗΜΙΟΥΡΓΙΑ ΑΝΤΙΓΡΑΦΟΥ ΒΑΣΗΣ...
            SQLCommand = "use master" _
                    & vbNewLine _
                    & "declare @dt as nvarchar(100)" _
                    & vbNewLine _
                    & "declare @d as datetime" _
                    & vbNewLine _
                    & "declare @name_of_bk as nvarchar(500)" _
                    & vbNewLine _
                    & "set @d = getdate()" _
                    & vbNewLine _
                    & "set @dt = cast(day(@d) as varchar(5)) + '_' + cast(month(@d) as varchar(5)) + '_' + cast(year(@d) as varchar(5)) + '__' + cast(datepart(hour, @d) as varchar(5)) + '_' + cast(datepart(minute, @d) as varchar(5)) + '_' + cast(datepart(second, @d) as varchar(5))" _
                    & vbNewLine _
                    & "set @name_of_bk = '" & Replace(BackUp_DB_Path, "'", "''") & "'" _
                    & vbNewLine _
                    & "backup database [" & Replace(BackUp_DB_Name, "]", "]]") & "] to Disk = @name_of_bk"

            ' Runs the backup on the server. Quotes in the path and "]" in the name are doubled so
            ' they stay inside their literal and brackets.
            SetDataSet(SQLCommand, "TalroTia")

            'Μετακίνηση αντιγράφου, από τον κοινόχρηστο φάκελο, στον τοπικό...
            If Err_Flag Then
                ' Upper-cases both sides; if the user's folder is the share itself, the file is
                ' already in place and no copy or delete happens.
                If UCase(IIf(txt_SaveTo_Path.Text.EndsWith("\"), CStr(txt_SaveTo_Path.Text), CStr(txt_SaveTo_Path.Text & "\")) & System.IO.Path.GetFileName(BackUp_DB_Path)) _
                   <> UCase("\\" & Server_Host_Name & "\" & Shared_Folder & "\" & System.IO.Path.GetFileName(BackUp_DB_Path)) Then

                    Try
                        ' Reads the file back through the share's UNC path and writes it under the
                        ' same file name in the user's folder.
                        System.IO.File.Copy("\\" & Server_Host_Name & "\" & Shared_Folder & "\" & System.IO.Path.GetFileName(BackUp_DB_Path), IIf(txt_SaveTo_Path.Text.EndsWith("\"), CStr(txt_SaveTo_Path.Text), CStr(txt_SaveTo_Path.Text & "\")) & System.IO.Path.GetFileName(BackUp_DB_Path))
                    Catch ex As Exception
                        ' Clearing the flag leaves the only copy on the share and skips the delete
                        ' below.
                        Err_Flag = False
                        MessageBox.Show("Το Αντίγραφο θα το βρείτε στον κοινόχρηστο φάκελο '" & Shared_Folder & "' στον SQL Server, υπολογιστής " & Server_Host_Name & "." _
                                & vbNewLine _
                                & "[" & ex.Message & "]", _
                                          "Αδύνατη Mετακίνηση Αντίγραφου στον Τοπικό Φάκελο...", _
                                          MessageBoxButtons.OK, _
                                          MessageBoxIcon.Error)

                    End Try

                    'Διαγραφή του αντιγράφου από τον κοινόχρηστο φάκελο...
                    Try
                        ' A failed delete is ignored; the copy already succeeded.
                        If Err_Flag Then System.IO.File.Delete("\\" & Server_Host_Name & "\" & Shared_Folder & "\" & System.IO.Path.GetFileName(BackUp_DB_Path))
                    Catch ex As Exception
                    End Try

                End If
            End If

            ' Success is reported only in backup mode, and only if no exception reached the outer
            ' Catch.
            If Work_State = "B" Then
                Str_State = "Το αντίγραφο δημιουργήθηκε επιτυχώς."
                Me.Invoke(New MethodInvoker(AddressOf Set_State))
                oCursor = Cursors.Default
                Me.Invoke(New MethodInvoker(AddressOf Set_CursorVal))
            End If

        Catch ex As Exception
            ' Any failure above ends here: the cursor is reset, failure status is set and the
            ' exception text is shown.
            oCursor = Cursors.Default
            Me.Invoke(New MethodInvoker(AddressOf Set_CursorVal))

            Str_State = "Η δημιουργία του αντίγραφου απέτυχε."
            Me.Invoke(New MethodInvoker(AddressOf Set_State))

            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την δημιουργία του αντίγραφου" _
                            & vbNewLine _
                            & "της βάσης. Αδύνατη ολοκλήρωση διαδικασίας." _
                            & vbNewLine _
                            & "[" & ex.Message & "]", _
                              "Δημιουργία αντίγραφου...", _
                              MessageBoxButtons.OK, _
                              MessageBoxIcon.Error)
        End Try

        ' Runs after success and after failure alike, so TabPage4's pictures and buttons are
        ' restored either way.
        If TabPage_Name = "TabPage4" And Work_State = "B" Then

            pVisible = False
            Me.Invoke(New MethodInvoker(AddressOf Set_PictureBox2_3_Visible))

            Button_Enabled = True
            Me.Invoke(New MethodInvoker(AddressOf Set_Buttons_Enable))

        End If

        ' Cleared on every exit path, so a later call needs Work_State set to "B" again to report
        ' success.
        Work_State = ""

    End Sub

#End Region

End Class
