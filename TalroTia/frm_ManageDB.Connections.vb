' Lets the user pick an application, view and store its SQL Server connection string, run its
' activation script, and back up or restore its database. Choosing an entry in cmb_Applications
' sets Appli, clears the connection boxes and refills them by parsing the string held in
' Globals.App_ConStrings. Write_ConStrings writes a string back into TalroTia_config.xml under
' that application's element, then makes Globals reread the file. The activation button runs
' Scripts\<Appli>.sql batch by batch, so an application must be selected first. Backup and restore
' set Work_State and run BackUp_DB and Restore_DB on worker threads; each confirmed restore first
' runs a safety backup and waits for it to end.
Imports System.IO
Imports System.Management
Imports System.Data.SqlClient
Imports System.Xml
Imports TalroTia.DAL

Partial Public Class frm_ManageDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Key of the selected application, copied from cmb_Applications.SelectedValue on each
    ''' selection change. It is the element name looked up and written in the config file and the
    ''' base name of the activation script.
    ''' </summary>
    Dim Appli As String
    ''' <summary>
    ''' Set through the file dialog and from txt_Bak_Path when the restore starts.
    ''' </summary>
    Dim Bak_Path As String

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can attach this class's handlers to these
    ''' controls.
    ''' </summary>
    Friend WithEvents cmb_Applications As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents ubt_ActivateControl As Janus.Windows.EditControls.UIButton
    Friend WithEvents lbl_Info_Control_Active As System.Windows.Forms.Label
    Friend WithEvents ubt_Exec_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents PictureBox_Exec_Restore As System.Windows.Forms.PictureBox
    Friend WithEvents txt_Bak_Path As System.Windows.Forms.TextBox
    Friend WithEvents ubt_Exec_Restore As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Bak_Path As Janus.Windows.EditControls.UIButton
    Friend WithEvents lbl_Exec_Restore As System.Windows.Forms.Label
    Friend WithEvents ubt_Exec_SaveTo As Janus.Windows.EditControls.UIButton
    Friend WithEvents PictureBox_Exec_BackUp As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Exec_BackUp As System.Windows.Forms.Label
    Friend WithEvents ubt_Exec_BackUp As Janus.Windows.EditControls.UIButton

    ''' <summary>
    ''' Stores ConString for the selected application in TalroTia_config.xml, then reloads Globals
    ''' from it. It handles three cases: no file, a configuration root with children, and an empty
    ''' root. Each path rebuilds the whole file as text rather than saving xml_doc, so every entry
    ''' comes out in one shape: the application element wraps one ConString element holding the
    ''' escaped string. Any exception ends in a message box, and the reload is then skipped.
    ''' </summary>
    Private Sub Write_ConStrings(ByVal ConString As String)
        ' After the search loop, False means no child is named Appli, because a match sets it back
        ' to True before leaving the loop.
        Dim Flag As Boolean = True
        Dim xml_doc As New xml.XmlDocument
        Dim xml_elem As Xml.XmlNode
        Dim xml_config As Xml.XmlNodeList
        Dim x, y As Integer

        Dim ConfigBuilder As New System.Text.StringBuilder(1024)
        Try
            'Αν ΔΕΝ υπάρχει το xml Config αρχείο.
            If Not File.Exists(Application.StartupPath & "\TalroTia_config.xml") Then

                ' No file yet, so a fresh document holding only this application is written. The
                ' element name comes straight from the combo's SelectedValue, the same value Appli
                ' holds after a selection.
                ConfigBuilder.Append("<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbCrLf)
                ConfigBuilder.Append("<configuration>" & vbCrLf)
                ConfigBuilder.Append(" <" & cmb_Applications.SelectedValue & ">" & vbCrLf)
                ' Escape turns characters such as & and < into entities, so a connection string
                ' containing them keeps the file well formed.
                ConfigBuilder.Append("  <ConString>" + System.Security.SecurityElement.Escape(ConString) + "</ConString>" & vbCrLf)
                ConfigBuilder.Append(" </" & cmb_Applications.SelectedValue & ">" & vbCrLf)
                ConfigBuilder.Append("</configuration>" & vbCrLf)

                ' The file is written where Read_ConnStrings reads it. File.CreateText overwrites
                ' the whole file in UTF-8, matching the declaration.
                Dim path As String = Application.StartupPath
                Dim objWriter As StreamWriter = File.CreateText(path & "\TalroTia_config.xml")
                'write to file 
                objWriter.Write(ConfigBuilder.ToString())
                'Close file
                objWriter.Close()
            Else
                ' The file exists, so it is parsed and its configuration root taken. Item(0) is
                ' Nothing if the root has another name, and the next line then throws into the
                ' Catch.
                xml_doc.Load(Application.StartupPath & "\TalroTia_config.xml")
                xml_config = xml_doc.SelectNodes("/configuration")

                'Αν υπάρχει το xml Config αρχείο και έχει τουλάχιστον ένα child.
                If xml_config.Item(0).ChildNodes.Count > 0 Then
                    'Αν υπάρχει το xml Config αρχείο, έχει τουλάχιστον ένα child και ΒΡΕΘΕΙ η aplication.
                    For x = 0 To xml_config.Item(0).ChildNodes.Count - 1
                        ' Element names are compared exactly. Example: with children A and B and
                        ' Appli = B, at x = 0 the names differ and Flag turns False. At x = 1 they
                        ' match, so the entry is replaced, the file rewritten, and Flag set back
                        ' to True before the loop exits.
                        If xml_config.Item(0).ChildNodes.Item(x).Name = Appli Then
                            ' The replacement holds the raw string as its text, not a ConString
                            ' child. The rewrite below reads only each child's InnerText, and for
                            ' the stored form <A><ConString>s</ConString></A> that is s, so both
                            ' shapes write the same.
                            xml_elem = xml_doc.CreateElement(Appli)
                            xml_elem.InnerText = ConString
                            xml_config.Item(0).ReplaceChild(xml_elem, xml_config.Item(0).ChildNodes.Item(x))

                            ConfigBuilder = New System.Text.StringBuilder(1024)
                            ConfigBuilder.Append("<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbCrLf)
                            ConfigBuilder.Append("<configuration>" & vbCrLf)
                            For y = 0 To xml_config.Item(0).ChildNodes.Count - 1
                                ' Children with empty text are left out of the rewritten file, so
                                ' writing an empty string for an application drops its entry.
                                If xml_config.Item(0).ChildNodes.Item(y).InnerText <> "" Then
                                    ConfigBuilder.Append(" <" + xml_config.Item(0).ChildNodes.Item(y).Name + ">" & vbCrLf)
                                    ConfigBuilder.Append("  <ConString>" + System.Security.SecurityElement.Escape(xml_config.Item(0).ChildNodes.Item(y).InnerText) + "</ConString>" & vbCrLf)
                                    ConfigBuilder.Append(" </" + xml_config.Item(0).ChildNodes.Item(y).Name + ">" & vbCrLf)
                                End If
                            Next
                            ConfigBuilder.Append("</configuration>" & vbCrLf)

                            Dim path As String = Application.StartupPath
                            Dim objWriter As StreamWriter = File.CreateText(path & "\TalroTia_config.xml")
                            'write to file 
                            objWriter.Write(ConfigBuilder.ToString())
                            'Close file
                            objWriter.Close()
                            Flag = True
                            Exit For
                        Else
                            Flag = False
                        End If
                    Next

                    'Αν υπάρχει το xml Config αρχείο, έχει τουλάχιστον ένα child και ΔΕΝ βρέθηκε η Application.
                    'Κάνε append την νέα περιγραφή της application.
                    If Flag = False Then
                        ' No child matched, so the new entry is appended and every child
                        ' rewritten. Example: children A and B with Appli = C give a file with A,
                        ' B and C. Unlike the replace branch, this loop keeps children with empty
                        ' text and writes them as empty ConString elements.
                        xml_elem = xml_doc.CreateElement(Appli)
                        xml_elem.InnerText = ConString
                        xml_config.Item(0).AppendChild(xml_elem)

                        ConfigBuilder = New System.Text.StringBuilder(1024)
                        ConfigBuilder.Append("<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbCrLf)
                        ConfigBuilder.Append("<configuration>" & vbCrLf)
                        For x = 0 To xml_config.Item(0).ChildNodes.Count - 1
                            ConfigBuilder.Append(" <" + xml_config.Item(0).ChildNodes.Item(x).Name + ">" & vbCrLf)
                            ConfigBuilder.Append("  <ConString>" + System.Security.SecurityElement.Escape(xml_config.Item(0).ChildNodes.Item(x).InnerText) + "</ConString>" & vbCrLf)
                            ConfigBuilder.Append(" </" + xml_config.Item(0).ChildNodes.Item(x).Name + ">" & vbCrLf)
                        Next
                        ConfigBuilder.Append("</configuration>" & vbCrLf)

                        Dim path As String = Application.StartupPath
                        Dim objWriter As StreamWriter = File.CreateText(path & "\TalroTia_config.xml")
                        'write to file 
                        objWriter.Write(ConfigBuilder.ToString())
                        'Close file
                        objWriter.Close()
                    End If
                Else
                    'Αν υπάρχει το xml Config αρχείο και ΔΕΝ έχει ούτε ένα child.
                    ConfigBuilder = New System.Text.StringBuilder(1024)
                    ' Root present but empty, so the same single-entry document is written as when
                    ' the file is missing.
                    ConfigBuilder.Append("<?xml version=""1.0"" encoding=""utf-8"" ?>" & vbCrLf)
                    ConfigBuilder.Append("<configuration>" & vbCrLf)
                    ConfigBuilder.Append(" <" & cmb_Applications.SelectedValue & ">" & vbCrLf)
                    ConfigBuilder.Append("  <ConString>" + System.Security.SecurityElement.Escape(ConString) + "</ConString>" & vbCrLf)
                    ConfigBuilder.Append(" </" & cmb_Applications.SelectedValue & ">" & vbCrLf)
                    ConfigBuilder.Append("</configuration>" & vbCrLf)

                    Dim path As String = Application.StartupPath
                    Dim objWriter As StreamWriter = File.CreateText(path & "\TalroTia_config.xml")
                    'write to file 
                    objWriter.Write(ConfigBuilder.ToString())
                    'Close file
                    objWriter.Close()
                End If
            End If
            'Διάβασε ξανά το xml config file.
            Globals.Read_ConnStrings()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        End Sub
    ''' <summary>
    ''' Keeps the form in step with the chosen application. With nothing selected, lbl_Status_SQL
    ''' shows a red italic warning. Otherwise the activation button and its label are hidden only
    ''' for TalroTia itself; for other applications the button is shown, but the label's visibility
    ''' is left as it was.
    ''' </summary>
    Private Sub cmb_Applications_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Applications.SelectedIndexChanged
        If cmb_Applications.SelectedItem Is Nothing Then
            lbl_Status_SQL.ForeColor = Color.Red
            lbl_Status_SQL.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Italic)
            lbl_Status_SQL.Text = "Προσοχή : Δεν έχετε επιλέξει εφαρμογή."
        Else
            Appli = cmb_Applications.SelectedValue

            ' The boxes are cleared first because Load_ConStrings fills only the parts it finds.
            ' The password box is never refilled.
            Me.txt_Database.Text = ""
            Me.txt_Passwd.Text = ""
            Me.txt_SQLServer.Text = ""
            Me.txt_UserName.Text = ""
            Me.Load_ConStrings(Appli)

            If Appli = "TalroTia" Then
                Me.ubt_ActivateControl.Visible = False
                Me.lbl_Info_Control_Active.Visible = False
            Else
                Me.ubt_ActivateControl.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the server, database and user boxes by splitting the stored string on semicolons. For
    ''' each part containing one of the key words, it takes everything after the part's first equals
    ''' sign. Example: Server=SRV1;Database=Shop;User ID=sa;Password=x gives SRV1, Shop and sa, and
    ''' the password part matches no test. A part keyed as Data Source leaves the server box empty.
    ''' The whole stored string then goes to Check_SQL_Conn.
    ''' </summary>
    Private Sub Load_ConStrings(ByVal App As String)
        Dim ConString As String = ""
        Dim splitString() As String = Nothing
        ConString = Globals.App_ConStrings(App)

        splitString = Split(ConString, ";")
        If splitString.Length > 0 Then
            For i = 0 To splitString.Length - 1
                If InStr(splitString(i), "Server") > 0 Then
                    ' InStr and Mid count from 1, so Mid starting one past the = begins just after
                    ' it. In Server=SRV1 the = is at 7 and the result starts at 8.
                    txt_SQLServer.Text = Mid(splitString(i), InStr(splitString(i), "=") + 1)
                End If
                If InStr(splitString(i), "Database") > 0 Then
                    txt_Database.Text = Mid(splitString(i), InStr(splitString(i), "=") + 1)
                End If
                If InStr(splitString(i), "User ID") > 0 Then
                    txt_UserName.Text = Mid(splitString(i), InStr(splitString(i), "=") + 1)
                End If
            Next
        End If
        Check_SQL_Conn(Globals.App_ConStrings(App))
    End Sub
    ''' <summary>
    ''' Checking Chk_V checks and enables chk_BackUp_ReCon and unchecks Chk_RV, so the two are never
    ''' on together. Unchecking Chk_V changes nothing.
    ''' </summary>
    Private Sub Chk_V_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_V.CheckedChanged
        If Chk_V.Checked Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
            Chk_RV.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' chk_FK, chk_Ind and Chk_Rep each check and enable chk_BackUp_ReCon when checked. Unchecking
    ''' any of them leaves it as is; only the chk_Cons and Chk_RV handlers clear it again.
    ''' </summary>
    Private Sub chk_FK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FK.CheckedChanged
        If chk_FK.Checked Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Recomputes chk_BackUp_ReCon from three options. It is checked and enabled if any of chk_FK,
    ''' chk_Ind or Chk_Rep is on, and unchecked and disabled otherwise. chk_Cons's own state plays
    ''' no part.
    ''' </summary>
    Private Sub chk_Cons_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Cons.CheckedChanged
        If chk_FK.Checked Or chk_Ind.Checked Or Chk_Rep.Checked Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
        Else
            chk_BackUp_ReCon.Checked = False
            chk_BackUp_ReCon.Enabled = False
        End If
    End Sub
    Private Sub chk_Ind_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Ind.CheckedChanged
        If chk_Ind.Checked Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
        End If
    End Sub
    Private Sub Chk_Rep_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Rep.CheckedChanged
        If Chk_Rep.Checked Then
            chk_BackUp_ReCon.Checked = True
            chk_BackUp_ReCon.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' While Chk_V is on, Chk_RV is unchecked at once. That raises this event again, and the second
    ''' pass only sets False once more. With Chk_V off, chk_BackUp_ReCon is recomputed the same way
    ''' as in the chk_Cons handler.
    ''' </summary>
    Private Sub Chk_RV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_RV.CheckedChanged
        If Chk_V.Checked Then
            Chk_RV.Checked = False
        Else
            If chk_FK.Checked Or chk_Ind.Checked Or Chk_Rep.Checked Then
                chk_BackUp_ReCon.Checked = True
                chk_BackUp_ReCon.Enabled = True
            Else
                chk_BackUp_ReCon.Checked = False
                chk_BackUp_ReCon.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the SQL script named after the selected application from the Scripts folder. Dir
    ''' returns an empty string when the file is missing, and the handler then returns without any
    ''' message. ubt_SQL_Save_Click runs after the reader opens but outside the Try.
    ''' </summary>
    Private Sub ubt_ActivateControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_ActivateControl.Click
        Dim FileLine As String = ""
        If Dir(Application.StartupPath & "\Scripts\" + Appli + ".sql") = "" Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim path As New StreamReader(Application.StartupPath & "\Scripts\" + Appli + ".sql")

        ubt_SQL_Save_Click(Nothing, Nothing)

        Try
            Do While path.Peek() >= 0
                Dim ScriptLine As String = path.ReadLine()
                If InStr(ScriptLine, "--") <> 0 Then
                    ' Everything from the first -- onward is cut. A line such as GO -- end
                    ' therefore trims to GO and still ends a batch.
                    ScriptLine = ScriptLine.Substring(0, ScriptLine.IndexOf("--"))
                End If
                ' Lines pile up until a line holding only GO. The text before it then runs as one
                ' batch through Globals.SetDataSet for Appli. Lines after the last GO are read but
                ' never run, so each script must end with GO.
                If ScriptLine.Trim() = "GO" Then
                    Call Globals.SetDataSet(FileLine, Appli)
                    FileLine = ""
                Else
                    FileLine = FileLine + ScriptLine & vbCrLf
                End If
            Loop
            path.Close()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Ενεργοποίηση επιτυχής.", "Εκτέλεση αρχείου Scripts...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Reached only when every batch ran without an exception. A failing batch stops the
            ' run, shows the error and leaves the button enabled, and the batches before it have
            ' already executed.
            ubt_ActivateControl.Enabled = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Πρόβλημα αρχείου Scripts...")
            path.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reports whether the database holds any object whose name contains usp_MIS by counting
    ''' matching sysobjects rows; CHARINDEX gives 0 when the text is absent. A closed connection, an
    ''' empty result or any error returns False. The Finally block closes and disposes cn in every
    ''' case, including the early return, so the caller cannot reuse the connection.
    ''' </summary>
    Private Function Check_Control_Activated(ByVal cn As SqlClient.SqlConnection) As Boolean
        Dim dr As SqlClient.SqlDataReader = Nothing
        Dim cmd As New SqlClient.SqlCommand
        Try
            If cn.State = ConnectionState.Closed Then
                Return False
            End If
            cmd = New SqlClient.SqlCommand("select count(*) as cnt from sysobjects where charindex ('usp_MIS', [name]) > 0", cn)
            dr = cmd.ExecuteReader
            If dr.Read Then
                If dr("cnt") > 0 Then
                    Check_Control_Activated = True
                Else
                    Check_Control_Activated = False
                End If
            Else
                Check_Control_Activated = False
            End If
            cmd.Dispose()
            dr.Close()
        Catch ex As Exception
            Return False
        Finally
            cn.Close()
            cn.Dispose()
        End Try
    End Function
#Region "BackUp - Restore DB"
    ''' <summary>
    ''' Starts a backup on a worker thread with Work_State set to B. An empty save path asks for
    ''' confirmation first, since the copy then goes to the database's folder; answering No cancels.
    ''' The five action buttons are disabled here and not re-enabled by this handler. The Catch sees
    ''' only failures in starting the thread, not errors inside BackUp_DB.
    ''' </summary>
    Private Sub ubt_Exec_BackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Exec_BackUp.Click
        If Me.txt_SaveTo_Path.Text = "" Then
            If MessageBox.Show("Το αντίγραφο θα αποθηκευτεί στον φάκελο της Βάσης." & vbCrLf & "Θέλετε να συνεχίσετε;", "Δημιουργία Αντίγραφου...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Me.ubt_Exec_Restore.Enabled = False
        Me.ubt_Exec_Close.Enabled = False
        Me.ubt_Exec_BackUp.Enabled = False
        Me.ubt_Exec_SaveTo.Enabled = False
        Me.ubt_Bak_Path.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.PictureBox_Exec_BackUp.Visible = True
            Me.lbl_Exec_BackUp.Text = "Δημιουργία Αντίγραφου Ασφαλείας της Βάσης Δεδομένων..."
            ' DoEvents lets the picture and label repaint before the work begins.
            Application.DoEvents()
            Work_State = "B"

            BackUp_DB_Thread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf BackUp_DB))
            BackUp_DB_Thread.Start()
            Application.DoEvents()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Me.lbl_Exec_BackUp.Text = ""
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την δημιουργία αντίγραφου" & vbCrLf & "ασφαλείας της βάσης. Αδύνατη ολοκλήρωση διαδικασίας." & vbCrLf & "[" + ex.Message + "]", "Δημιουργία Αντίγραφου...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ubt_Exec_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Exec_Close.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens a .bak picker starting from the text already in the box, if any. Choosing a file
    ''' stores it in Bak_Path and the box and enables the restore button; cancelling changes
    ''' nothing.
    ''' </summary>
    Private Sub ubt_Bak_Path_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Bak_Path.Click
        Dim fBrowser As New OpenFileDialog
        If Me.txt_Bak_Path.Text <> "" Then
            fBrowser.InitialDirectory = Me.txt_Bak_Path.Text
        End If
        fBrowser.Filter = "Files(*.bak)|*.bak"
        If fBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            Bak_Path = fBrowser.FileName
            Me.txt_Bak_Path.Text = fBrowser.FileName
            Me.ubt_Exec_Restore.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Restores from the file in txt_Bak_Path after the user confirms that all database users will
    ''' be disconnected. It runs a safety backup on BackUp_DB_Thread and waits for it. It then
    ''' starts Restore_DB on its own thread and returns without waiting.
    ''' </summary>
    Private Sub ubt_Exec_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Exec_Restore.Click
        If Me.txt_Bak_Path.Text = "" Then
            Exit Sub
        End If
        If MessageBox.Show("Όλοι οι χρήστες της βάσης θα αποσυνδεθούν." & vbCrLf & "Αποθηκεύστε τις εργασίες σας και κλείστε όλες τις εφαρμογές που έχουν πρόσβαση στην Βάση Δεδομένων." & vbCrLf & "Θέλετε να συνεχίσετε;", "Επαναφορά Βάσης...", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' The restore reads the file named in the box, picked or typed.
        Bak_Path = Me.txt_Bak_Path.Text
        ' Work_State is already R while the safety backup runs, unlike the B set by the backup
        ' button, so BackUp_DB sees the restore state.
        Work_State = "R"
        Me.Cursor = Cursors.WaitCursor
        Me.PictureBox_Exec_Restore.Visible = True
        Try
            Me.lbl_Exec_Restore.Text = "Βήμα 1 από 3: Δημιουργία σημείου αναφοράς..."
            Application.DoEvents()
            'Δημιουργία ενός αντίγραφου ασφαλείας πριν την επαναφορά.
            BackUp_DB_Thread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf BackUp_DB))
            BackUp_DB_Thread.Start()
            ' The UI thread keeps serving the backup's Invoke calls until the safety backup ends,
            ' however it ends. The restore below starts either way, because exceptions inside
            ' BackUp_DB never reach this Catch.
            Do While BackUp_DB_Thread.IsAlive
                Application.DoEvents()
                ' The short sleep keeps the polling loop from spinning the processor while the
                ' backup thread lives.
                System.Threading.Thread.Sleep(20)
            Loop
            Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Work_State = "R"
        ' The action buttons are disabled only here, after the safety backup, so they stay enabled
        ' while step 1 runs and DoEvents keeps handling input.
        Me.ubt_Exec_Restore.Enabled = False
        Me.ubt_Exec_Close.Enabled = False
        Me.ubt_Exec_BackUp.Enabled = False
        Me.ubt_Exec_SaveTo.Enabled = False
        Me.ubt_Bak_Path.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Application.DoEvents()
            Me.PictureBox_Exec_Restore.Visible = True
            Restore_DB_Thread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf Restore_DB))
            Restore_DB_Thread.Start()
            Application.DoEvents()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Me.lbl_Exec_Restore.Text = ""
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την επαναφορά" & vbCrLf & "της βάσης. Αδύνατη ολοκλήρωση διαδικασίας." & vbCrLf & "[" + ex.Message + "]", "Επαναφορά...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
End Class
