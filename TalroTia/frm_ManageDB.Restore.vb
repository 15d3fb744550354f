' Restores the application's SQL Server database from a chosen backup file and reports progress on
' the form. Restore_DB only touches controls through Me.Invoke, calling the small Set_* helpers.
' Each helper reads a form field that must be assigned just before the call: Str_State, oCursor,
' pVisible or Button_Enabled. Work_State ("B" for backup, "R" for restore) picks which label and
' picture box the helpers update, so it must stay set until the last Invoke. The restore reads the
' database name from the connection string and finds the server's machine name. It then closes
' other sessions on the database, places the backup where the server can read it, and runs RESTORE
' ... WITH REPLACE.
Partial Public Class frm_ManageDB
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "


#End Region
	''' <summary>
	''' Every step runs inside one Try, so any failure, including the custom exceptions thrown
	''' below, ends in the error message box. Finally disposes the command, closes the connection
	''' and clears all pools, so pooled connections whose sessions were killed are not reused.
	''' </summary>
	Private Sub Restore_DB()
		Dim Arr_Split() As String = Nothing
		Dim Is_Shared As Boolean
		Dim Database_Name As String = ""
		Dim strSQL_ As String = ""
		Dim Str_MS_SQL_Con As String = ""
		Dim con1 As System.Data.SqlClient.SqlConnection = New System.Data.SqlClient.SqlConnection()
		Dim comd1 As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand()
		Dim Str_qKill_Proccess, ServerName As String
		ServerName = "" : Database_Name = "" : Str_qKill_Proccess = ""
		Dim SharePath As String = "", ShareName As String = ""
		Dim ds As New DataSet
		Dim searcher As System.Management.ManagementObjectSearcher
		Dim shares As System.Management.ManagementObject
		searcher = New System.Management.ManagementObjectSearcher
		shares = New System.Management.ManagementObject

		' The last segment containing "Database" sets the name, taken from after its "=": for
		' "Data Source=srv;Database=Sales" this is "Sales". If no segment matches, the name stays
		' "".
		Arr_Split = Split(TalroTia.DAL.Globals.App_ConStrings("TalroTia"), ";")
		If Arr_Split.Length > 0 Then
			For Me.i = 0 To Arr_Split.Length - 1
				If InStr(Arr_Split(i), "Database") > 0 Then Database_Name = Mid(Arr_Split(i).Trim, InStr(Arr_Split(i).Trim, "=") + 1)
			Next
		End If
		ds = New System.Data.DataSet
		'Get Name of SQL Server 
		ds = TalroTia.DAL.Globals.GetDataSet("select ServerProperty('MachineName') as mn", "TalroTia")
		If ds.Tables.Count > 0 Then
			If ds.Tables(0).Rows.Count > 0 Then ServerName = ds.Tables(0).Rows(0)("mn")
		End If
		' The connection string's database becomes "master", so the restore runs from a connection
		' outside the target database.
		Str_MS_SQL_Con = (New System.Data.SqlClient.SqlConnectionStringBuilder(TalroTia.DAL.Globals.App_ConStrings("TalroTia")) With {.InitialCatalog = "master"}).ConnectionString
		Try
			con1 = New System.Data.SqlClient.SqlConnection(Str_MS_SQL_Con)
			con1.Open()
			' The 1800 seconds (30 minutes) apply to both the session kill and the restore, since
			' they share this command.
			comd1.CommandTimeout = 1800
			comd1.Connection = con1
			'Kill All Sessiones of Other Users 
			Str_State = "Βήμα 2 από 3: Κλείσιμο συνδέσεων σε Βάση Δεδομένων..."
			' Invoke runs Set_State on the UI thread, which reads the Str_State value assigned
			' just above.
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Set_State))
			Application.DoEvents()
			' Walks the spids connected to the target database in ascending order and kills each
			' one. The restore needs exclusive access, and this connection uses master, so it is
			' not in the list.
			Str_qKill_Proccess = "Declare @spid as int" & vbNewLine & _
			 "select @spid = min(spid) from sysprocesses" & vbNewLine & _
			 "where dbid = db_id('" & Database_Name.Replace("'", "''") & "')" & vbNewLine & _
			"while @spid is not Null" & vbNewLine & _
			"Begin" & vbNewLine & _
			"execute('KILL ' + CONVERT(varchar(10), @spid))" & vbNewLine & _
			"select @spid = min(spid) from sysprocesses" & vbNewLine & _
			"where dbid = db_id('" & Database_Name.Replace("'", "''") & "')" & " AND spid > @spid" & vbNewLine & _
			"End"
			comd1.CommandText = Str_qKill_Proccess
			comd1.ExecuteNonQuery()

			Str_State = "Βήμα 3 από 3: Επαναφορά Βάσης από Αντίγραφο Ασφαλείας..."
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Set_State)) : Application.DoEvents()
			' The server runs on another machine, or its name could not be read. The backup must
			' then be reachable from the server.
			If Not SystemInformation.ComputerName = ServerName Then
				'Check Folder of Server 
				searcher = New System.Management.ManagementObjectSearcher("\\" & ServerName & "\root\CIMV2", "SELECT * FROM Win32_Share")
				For Each shares In searcher.Get()
					If InStr(UCase(shares("Name")), UCase("Share")) <> 0 Then
						SharePath = IIf(shares("Path").ToString.EndsWith("\"), _
						Mid(shares("Path").ToString, 1, shares("Path").ToString.Length - 1), shares("Path").ToString)
						ShareName = shares("Name").ToString : Is_Shared = True
						Exit For
					End If
				Next
				If Is_Shared = False Then
					Throw New Exception("Δεν υπάρχει κοινόχρηστος φάκελος 'Share' στον" & vbNewLine & _
						"υπολογιστή του SQL Server, υπολογιστής " & ServerName)
				Else
					'Copy BackUp to our Server 
					If Not UCase(Bak_Path).StartsWith("\\" & UCase(ServerName)) Then
						' The UNC target uses the share's name. A file of that name already there is
						' replaced unless it was last written at the same time as the chosen one.
						If Not System.IO.File.Exists("\\" & ServerName & "\" & ShareName & "\" & System.IO.Path.GetFileName(Bak_Path)) OrElse System.IO.File.GetLastWriteTime("\\" & ServerName & "\" & ShareName & "\" & System.IO.Path.GetFileName(Bak_Path)) <> System.IO.File.GetLastWriteTime(Bak_Path) Then
							Try
								' On a failed copy, the original error message is replaced by one
								' asking the user to copy the file manually.
								System.IO.File.Copy(Bak_Path, "\\" & ServerName & "\" & ShareName & "\" & System.IO.Path.GetFileName(Bak_Path), True)
							Catch ex As Exception
								Throw New Exception("Για να μπορέσετε να εκτελέσετε την επαναφορά αντιγράψτε" & vbNewLine & _
								  "το αρχείο (*.bak) στον υπολογιστή που βρίσκεται ο SQL Server.")
							End Try
						End If
						' The restore names the file by the share's local path on the server,
						' because SQL Server reads it there. A share at D:\Data and the file x.bak
						' give 'D:\Data\x.bak'. Brackets are doubled in the name and quotes in the
						' path.
						strSQL_ = "Restore Database [" & Database_Name.Replace("]", "]]") & "] From Disk = '" & (SharePath & "\" & System.IO.Path.GetFileName(Bak_Path)).Replace("'", "''") & "' WITH REPLACE"
						comd1.CommandText = strSQL_
						comd1.ExecuteNonQuery()
					Else
						'No Need to Copy 
						strSQL_ = "Restore Database [" & Database_Name.Replace("]", "]]") & "] From Disk = '" & Bak_Path.Replace("'", "''") & "' WITH REPLACE"
						comd1.CommandText = strSQL_
						comd1.ExecuteNonQuery()
					End If
				End If
			Else
				' The server is this machine, so a UNC backup is first copied to this computer's
				' Program Files folder and restored from there.
				If Bak_Path.StartsWith("\\") Then
					'In Case the Backup File is Located on another Computer 
					'We Have to copy the File to Our Computer 
					If Not System.IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & System.IO.Path.GetFileName(Bak_Path)) OrElse System.IO.File.GetLastWriteTime(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & System.IO.Path.GetFileName(Bak_Path)) <> System.IO.File.GetLastWriteTime(Bak_Path) Then
						Try
							System.IO.File.Copy(Bak_Path, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & System.IO.Path.GetFileName(Bak_Path), True)
						Catch ex As Exception
							Throw New Exception("Για να μπορέσετε να εκτελέσετε την επαναφορά αντιγράψτε" & vbNewLine & _
								"το αρχείο (*.bak) στον υπολογιστή σας.")
						End Try
					End If
					strSQL_ = "Restore Database [" & Database_Name.Replace("]", "]]") & "] From Disk = '" & (Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & _
						  "\" & System.IO.Path.GetFileName(Bak_Path)).Replace("'", "''") & "' WITH REPLACE"
					comd1.CommandText = strSQL_
					comd1.ExecuteNonQuery()
					Try
						' The temporary copy is removed only after a successful restore, and a
						' failed delete is ignored. A copy left by a failed run is reused when its
						' write time matches.
						System.IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & System.IO.Path.GetFileName(Bak_Path))
					Catch ex As Exception
					End Try
				Else
					'Run Restore 
					strSQL_ = "Restore Database [" & Database_Name.Replace("]", "]]") & "] From Disk = '" & Bak_Path.Replace("'", "''") & "' WITH REPLACE"
					comd1.CommandText = strSQL_
					comd1.ExecuteNonQuery()
				End If
			End If 'Local Computer 
			Application.DoEvents()
			Str_State = "Η Επαναφορά ολοκληρώθηκε επιτυχώς."
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Set_State))
			' The cursor is reset on both success and failure.
			oCursor = Cursors.Default
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Set_CursorVal))
		Catch ex As Exception
			oCursor = Cursors.Default
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Set_CursorVal))
			Str_State = "Η Επαναφορά απέτυχε."
			Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Set_State))
			MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την επαναφορά" & vbNewLine & _
			   "της βάσης. Αδύνατη ολοκλήρωση διαδικασίας." & vbNewLine & _
				"[" & ex.Message & "]", "Επαναφορά...", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Finally
			comd1.Dispose() : con1.Close() : con1.Dispose()
			System.Data.SqlClient.SqlConnection.ClearAllPools()
		End Try
		' These run whatever the outcome. Work_State is cleared only after the last Invoke,
		' because Set_PictureBox2_3_Visible still reads it.
		Button_Enabled = True
		Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Set_Buttons_Enable))
		pVisible = False
		Me.Invoke(New System.Windows.Forms.MethodInvoker(AddressOf Set_PictureBox2_3_Visible))
		Work_State = ""
	End Sub

	''' <summary>
	''' Any Work_State other than "B" or "R" leaves both labels unchanged.
	''' </summary>
	Private Sub Set_State()
		Select Case Work_State
			Case "B"
				'BackUp 
				lbl_Exec_BackUp.Text = Str_State
			Case "R"
				'Restore 
				lbl_Exec_Restore.Text = Str_State
		End Select
	End Sub

	Private Sub Set_CursorVal()
		Me.Cursor = oCursor
	End Sub

	Private Sub Set_PictureBox2_3_Visible()
		Select Case Work_State
			Case "B"
				PictureBox_Exec_BackUp.Visible = pVisible
			Case "R"
				PictureBox_Exec_Restore.Visible = pVisible
		End Select
	End Sub

	Private Sub Set_Buttons_Enable()
		' All five buttons share one flag, so they are always enabled or disabled together.
		ubt_Exec_BackUp.Enabled = Button_Enabled : ubt_Exec_Restore.Enabled = Button_Enabled
		ubt_Exec_Close.Enabled = Button_Enabled
		ubt_Bak_Path.Enabled = Button_Enabled : ubt_Exec_SaveTo.Enabled = Button_Enabled
	End Sub

	Private Sub ubt_Exec_SaveTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Exec_SaveTo.Click
		Dim dlg As New FolderBrowserDialog : dlg.ShowNewFolderButton = True
		' The dialog opens at the current path when one is filled in.
		If Not txt_SaveTo_Path.Text = "" Then dlg.SelectedPath = txt_SaveTo_Path.Text
		If dlg.ShowDialog = DialogResult.OK Then txt_SaveTo_Path.Text = dlg.SelectedPath
	End Sub

	Private Sub frm_ManageDB_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
		' Marking the event handled stops the default help handling. The "manage" key is then
		' passed to API.ShowHelp.
		hlpevent.Handled = True
		API.ShowHelp("manage")
	End Sub

	Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
		' When no tab is selected, TabPage_Name keeps its previous value.
		If Not TabControl1.SelectedTab Is Nothing Then TabPage_Name = TabControl1.SelectedTab.Name
	End Sub

End Class
