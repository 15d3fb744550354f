' Lets the user build, test and save a SQL Server connection string, upgrade the TalroTia
' database, and re-run chosen groups of scripts from a separate update database. Load reads the
' saved backup folder and Update_MaxVer from the update database; the reconstruction options are
' enabled only when that read succeeds. ubt_Update_Click checks the user against Torlafen_User and
' then calls Update_Scripts with an empty Kind. ubt_Reconstr_Click calls Update_Scripts once for
' each checked category. Update_Scripts leaves Curr_S_ID and j behind for the error message, and
' it moves Database_Ver up. The Closing handler later compares Database_Ver with Update_MaxVer to
' decide whether the application must quit.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Windows.Forms.Form
Imports System.ComponentModel
Imports System.Threading
Imports TalroTia.DAL


Partial Public Class frm_ManageDB
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents chk_FK As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Ind As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Cons As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_V As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_RV As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Rep As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_Reconst_Info As System.Windows.Forms.Label
    Friend WithEvents ubt_Update As Janus.Windows.EditControls.UIButton
    Friend WithEvents lbl_Status_SQL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Info As System.Windows.Forms.Label
    Friend WithEvents txt_Passwd As System.Windows.Forms.TextBox
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents txt_Database As System.Windows.Forms.TextBox
    Friend WithEvents txt_SQLServer As System.Windows.Forms.TextBox
    Friend WithEvents txt_User_Update As System.Windows.Forms.TextBox
    Friend WithEvents txt_Passwd_Update As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chk_BackUp_Update As System.Windows.Forms.CheckBox
    Friend WithEvents chk_BackUp_ReCon As System.Windows.Forms.CheckBox
    Friend WithEvents txt_SaveTo_Path As System.Windows.Forms.TextBox

#Region "Declarations"

    ''' <summary>
    ''' Used as the For counter in Update_Scripts; it is a field so that ubt_Update_Click can report
    ''' j + 1, the position of the row being run when the failure happened.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Holds the S_ID of the row being run; the Catch in Update_Scripts does not reset it, so after
    ''' a failure it still holds the S_ID of the failing statement.
    ''' </summary>
    Dim Curr_S_ID As Integer
    ''' <summary>
    ''' Together with Restore_DB_Thread, only read in the Closing handler, which cancels the close
    ''' while either thread is Running.
    ''' </summary>
    Dim BackUp_DB_Thread As Thread
    Dim Restore_DB_Thread As Thread
    ''' <summary>
    ''' Set just before Application.Exit, so if Closing is raised again during the exit the upgrade
    ''' prompt is not shown a second time.
    ''' </summary>
    Dim App_Exiting As Boolean

#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frm_ManageDB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The backup folder saved on closing comes back; without the TalroTia database there is none.
        Try
            ' Only the first item of the returned collection is used; any error is swallowed and
            ' the text box keeps its designer value.
            Dim col As TalroTia.Objects.DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", App_ID, "Def_BackRestore_Folder", "", -1)
            If col.Count > 0 Then txt_SaveTo_Path.Text = CType(col.Item(0), TalroTia.Objects.DefaultValue).DefValue
        Catch ex As Exception
        End Try
        ' Upgrade and reconstruction read the update database, so they work only when one is set.
        If "" & Update_ConString <> "" Then
            Try
                ' Update_MaxVer is assigned before the checkboxes are enabled, so if
                ' MaxUpdateVersion throws the reconstruction options stay disabled.
                Update_MaxVer = MaxUpdateVersion(Update_ConString)
                chk_FK.Enabled = True : chk_Ind.Enabled = True : chk_Cons.Enabled = True
                Chk_V.Enabled = True : Chk_RV.Enabled = True : Chk_Rep.Enabled = True
            Catch ex As Exception
            End Try
        End If
    End Sub

#Region "Update_Scripts"

    ''' <summary>
    ''' Runs scripts of the update database (Update_ConString) on the TalroTia database in S_ID
    ''' order: for the upgrade (Kind "") those after Database_Ver, otherwise those SQL selects.
    ''' Backs the database up first when asked. On failure Curr_S_ID and j name the script.
    ''' </summary>
    Private Function Update_Scripts(ByVal Kind As String, ByVal SQL As String, ByVal BackUp As Boolean) As Boolean
        Dim dt As New DataTable
        ' Upgrade progress goes to ProgressBar1 and every reconstruction kind uses ProgressBar2;
        ' IIf returns Object, which is converted to ProgressBar on assignment.
        Dim Bar As ProgressBar = IIf(Kind = "", ProgressBar1, ProgressBar2)
        ' No OleDb object is made without an update database: under Mono it cannot run.
        If "" & Update_ConString = "" Then Return False
        Try
            Using cn As New System.Data.OleDb.OleDbConnection(Update_ConString)
                ' For reconstruction the caller's SQL gets " order by S_ID" appended, so it must
                ' be a complete select with no ORDER BY of its own; for the upgrade this text is
                ' replaced below.
                Dim cmd As New System.Data.OleDb.OleDbCommand(SQL & " order by S_ID", cn)
                If Kind = "" Then
                    ' OleDb binds ? markers by position, so the two parameters must be added in
                    ' this order; S_ID > Database_Ver picks only newer scripts, e.g. at version
                    ' 120 the rows run from S_ID 121 on.
                    cmd.CommandText = "select * from scripts where S_Data = -1 and S_App_ID = ? and S_ID > ? and S_Statement <> '' and S_Statement is not Null order by S_ID"
                    cmd.Parameters.AddWithValue("@S_App_ID", App_ID)
                    cmd.Parameters.AddWithValue("@S_ID", Database_Ver)
                End If
                Dim da As New System.Data.OleDb.OleDbDataAdapter(cmd)
                ' The whole script list is read and the update connection closed before any
                ' statement runs.
                da.Fill(dt)
            End Using
            ' The backup comes after the script list is read, so an unreadable update database
            ' fails before any backup is made.
            If BackUp Then
                ' BackUp_DB sets Str_State only when it fails (Work_State is empty here).
                Str_State = ""
                BackUp_DB()
                If Str_State <> "" Then Return False
            End If
            ' With no rows Maximum becomes 0 and the loop is skipped, yet True is still returned
            ' and, for the upgrade, Database_Ver is still raised.
            Bar.Maximum = dt.Rows.Count
            Bar.Value = 0
            For j = 0 To dt.Rows.Count - 1
                Curr_S_ID = dt.Rows(j)("S_ID")
                ' An exception from any statement ends the loop and goes to the Catch, so later
                ' rows are not run and Curr_S_ID and j still point at that statement.
                SetDataSet(dt.Rows(j)("S_Statement"), "TalroTia")
                Bar.Value = j + 1
                Lbl_Comp.Text = "Ολοκληρώθηκαν : " & j + 1 & " / " & dt.Rows.Count
                ' The loop runs on the UI thread; DoEvents lets the bar and the count label
                ' repaint between statements.
                Application.DoEvents()
            Next
            ' Database_Ver is set to the maximum read at load, not to the S_ID of the last row
            ' run.
            If Kind = "" Then Database_Ver = Update_MaxVer
            Return True
        Catch ex As Exception
            ' Every error, including a failed read of the script list, is reported only as False.
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Opens a connection only to test the given string and reports the result in lbl_Status_SQL;
    ''' Finally disposes the connection whether or not Open succeeded.
    ''' </summary>
    Private Sub Check_SQL_Conn(ByVal ConString As String)
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = ConString
            cn.Open()
            Me.lbl_Status_SQL.ForeColor = Color.Black
            Me.lbl_Status_SQL.Font = New Font("Tahoma", 8, FontStyle.Regular)
            Me.lbl_Status_SQL.Text = "Επιτυχής σύνδεση."
            ' A module's database shows whether its usp_MIS procedures are installed.
            If Appli <> "TalroTia" Then
                Me.lbl_Info_Control_Active.ImageList = Me.ImageList1
                Me.lbl_Info_Control_Active.ImageIndex = 0
                ' The indicator is hidden when the check returns False, and the Catch also hides
                ' it if the check throws.
                Me.lbl_Info_Control_Active.Visible = Check_Control_Activated(cn)
            End If
        Catch ex As Exception
            Me.lbl_Status_SQL.ForeColor = Color.Red
            Me.lbl_Status_SQL.Font = New Font("Tahoma", 8, FontStyle.Italic)
            Me.lbl_Status_SQL.Text = "Αδύνατη δημιουργία σύνδεσης."
            Me.lbl_Info_Control_Active.Visible = False
        Finally
            cn.Dispose()
        End Try
    End Sub

    Private Sub ubt_SQL_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_SQL_Save.Click
        Dim str As String = ""
        ' A rejection needs both the server and the database box to be empty; with either one
        ' filled the string is still built.
        If txt_Database.Text = "" And txt_SQLServer.Text = "" Then
            Me.lbl_Status_SQL.ForeColor = Color.Red
            Me.lbl_Status_SQL.Font = New Font("Tahoma", 8, FontStyle.Italic)
            Me.lbl_Status_SQL.Text = "Αδύνατη δημιουργία σύνδεσης."
            Exit Sub
        End If
        ' The same connection string as ubt_Check_SQLConn_Click builds, stored encrypted.
        str = "Persist Security Info=False;"
        ' Integrated security is used only when both user name and password are empty, e.g. server
        ' S1 and database D1 with no login give "Persist Security Info=False;Integrated
        ' Security=SSPI;Server=S1;Database=D1". A user name with an empty password goes to SQL
        ' login.
        If txt_UserName.Text = "" And txt_Passwd.Text = "" Then
            str += "Integrated Security=SSPI;"
            str += "Server=" & txt_SQLServer.Text & ";Database=" & txt_Database.Text & ""
        Else
            str += "Server=" & txt_SQLServer.Text & ";Database=" & txt_Database.Text & ";"
            str += "User ID=" & txt_UserName.Text & ";Password=" & txt_Passwd.Text
        End If
        ' Nothing here opens the connection, so the string is saved whether or not the server can
        ' be reached.
        Write_ConStrings(Encrypt_Constring(str))
    End Sub

#Region "Reconstruction"

    ''' <summary>
    ''' The checked categories run in a fixed order: FK, indexes, constraints, views, refresh views,
    ''' reports. A failure in one does not stop the next. FK, Ind and Rep request a backup when
    ''' chk_BackUp_ReCon is checked, so one click can make up to three backups; Cons, V and RV never
    ''' back up.
    ''' </summary>
    Private Sub ubt_Reconstr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Reconstr.Click

        lbl_Reconst_Info.Text = ""
        Me.ProgressBar2.Value = 0
        ' All results start False; for unchecked categories this has no effect, since the
        ' colouring below also tests Checked.
        Dim FK_Result, Ind_Result, Cons_Result, Rep_Result, V_Result, RV_Result As Boolean

        If Me.chk_FK.Checked Then
            Try
                ' Update_Scripts catches its own errors and returns False, so this Try guards only
                ' the call itself.
                If Not Update_Scripts("FK", _
                                      "select * from scripts where S_FKs = -1 and S_App_ID = " & _
                                      App_ID & " and S_Statement <> '' and S_Statement is not Null" _
                                      , IIf(Me.chk_BackUp_ReCon.Checked, True, False)) Then
                    FK_Result = False
                Else
                    FK_Result = True
                End If
            Catch ex As Exception
                FK_Result = False
            End Try
        End If

        If Me.chk_Ind.Checked Then
            Try
                If Not Update_Scripts("Ind", _
                                      "select * from scripts where S_Indexes = -1 and S_App_ID = " & _
                                      App_ID & " and S_Statement <> '' and S_Statement is not Null" _
                                      , IIf(Me.chk_BackUp_ReCon.Checked, True, False)) Then
                    Ind_Result = False
                Else
                    Ind_Result = True
                End If
            Catch ex As Exception
                Ind_Result = False
            End Try
        End If

        If Me.chk_Cons.Checked Then
            Try
                If Not Update_Scripts("Cons", _
                                      "select * from scripts where S_Cons = -1 and S_App_ID = " & _
                                      App_ID & " and S_Statement <> '' and S_Statement is not Null", False) Then
                    Cons_Result = False
                Else
                    Cons_Result = True
                End If
            Catch ex As Exception
                Cons_Result = False
            End Try
        End If


        If Me.Chk_V.Checked Then
            Try
                If Not Update_Scripts("V", _
                                      "select * from scripts where S_Views = -1 and S_App_ID = " & _
                                      App_ID & " and S_Statement <> '' and S_Statement is not Null", False) Then
                    V_Result = False
                Else
                    V_Result = True
                End If
            Catch ex As Exception
                V_Result = False
            End Try
        End If

        If Me.Chk_RV.Checked Then
            Try
                If Not Update_Scripts("RV", _
                                      "select * from scripts where S_RefreshViews = -1 and S_App_ID = " & _
                                      App_ID & " and S_Statement <> '' and S_Statement is not Null", False) Then
                    RV_Result = False
                Else
                    RV_Result = True
                End If
            Catch ex As Exception
                RV_Result = False
            End Try
        End If

        If Me.Chk_Rep.Checked Then
            Try
                If Not Update_Scripts("Rep", _
                                      "select * from scripts where S_Reports = -1 and S_App_ID = " & _
                                      App_ID & " and S_Statement <> '' and S_Statement is not Null" _
                                      , IIf(Me.chk_BackUp_ReCon.Checked, True, False)) Then
                    Rep_Result = False
                Else
                    Rep_Result = True
                End If
            Catch ex As Exception
                Rep_Result = False
            End Try
        End If

        ' A checked category whose scripts failed turns red; unchecked or successful ones go back
        ' to black, which clears red left from an earlier click.
        If Not FK_Result And chk_FK.Checked Then
            chk_FK.ForeColor = Color.Red
        Else
            chk_FK.ForeColor = Color.Black
        End If

        If Not Ind_Result And chk_Ind.Checked Then
            chk_Ind.ForeColor = Color.Red
        Else
            chk_Ind.ForeColor = Color.Black
        End If

        If Not Cons_Result And chk_Cons.Checked Then
            chk_Cons.ForeColor = Color.Red
        Else
            chk_Cons.ForeColor = Color.Black
        End If

        If Not V_Result And Chk_V.Checked Then
            Chk_V.ForeColor = Color.Red
        Else
            Chk_V.ForeColor = Color.Black
        End If

        If Not RV_Result And Chk_RV.Checked Then
            Chk_RV.ForeColor = Color.Red
        Else
            Chk_RV.ForeColor = Color.Black
        End If

        If Not Rep_Result And Chk_Rep.Checked Then
            Chk_Rep.ForeColor = Color.Red
        Else
            Chk_Rep.ForeColor = Color.Black
        End If
    End Sub

#End Region

#Region "Update"

    Private Sub ubt_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Update.Click
        Dim ds As New DataSet
        Dim _Passwd As String = ""
        Dim _User As String = ""
        _User = txt_User_Update.Text
        ' The password is first compared in its encrypted form. If no table or no row comes back,
        ' the query is run again with the password as typed, so a match on either form lets the
        ' upgrade go ahead.
        _Passwd = EncryptText(txt_Passwd_Update.Text)

        Dim Result As Boolean
        ' Single quotes in both inputs are doubled before they are placed in the query text.
        ds = GetDataSet("select * from Torlafen_User where UserName = '" & Replace(_User, "'", "''") & "' and UserPass = '" & Replace(_Passwd, "'", "''") & "'", "TalroTia")
        If ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then
                Result = True
            Else
                ds = GetDataSet("select * from Torlafen_User where UserName = '" & Replace(_User, "'", "''") & "' and UserPass = '" & Replace(Me.txt_Passwd_Update.Text, "'", "''") & "'", "TalroTia")
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then Result = True Else Result = False
                Else
                    Result = False
                End If
            End If
        Else
            ds = GetDataSet("select * from Torlafen_User where UserName = '" & Replace(_User, "'", "''") & "' and UserPass = '" & Replace(Me.txt_Passwd_Update.Text, "'", "''") & "'", "TalroTia")
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then Result = True Else Result = False
            Else
                Result = False
            End If
        End If
        If Not Result Then
            MessageBox.Show("Αδύνατη επιβεβαίωση χρήστη", "Εκτέλεση...", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Together these two exits stop the click, with no message, whenever Database_Ver >=
        ' Update_MaxVer.
        If Database_Ver = Update_MaxVer Then Exit Sub
        If Database_Ver > Update_MaxVer Then Exit Sub


        Cursor = Cursors.WaitCursor
        ' On success the button is disabled, so the same upgrade cannot be started again from this
        ' form.
        If Update_Scripts("", "", IIf(Me.chk_BackUp_Update.Checked, True, False)) Then
            Cursor = Cursors.Default
            Lbl_Info.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            Lbl_Info.ForeColor = Color.Black
            Lbl_Info.Text = "Η αναβάθμιση ολοκληρώθηκε με επιτυχία"
            Label7.Text = ""

            ubt_Update.Enabled = False
        Else
            Cursor = Cursors.Default
            Lbl_Info.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Italic)
            Lbl_Info.ForeColor = Color.Red
            ' j is zero-based, e.g. a failure on the fifth row with S_ID 130 shows "(Error #130 -
            ' 5)".
            Lbl_Info.Text = "Η αναβάθμιση απέτυχε. (Error #" & Curr_S_ID & " - " & j + 1 & ")"
        End If

        Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Builds the same string as ubt_SQL_Save_Click but only tests it, without saving.
    ''' </summary>
    Private Sub ubt_Check_SQLConn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Check_SQLConn.Click
        Dim str As String = ""
        If txt_Database.Text = "" And txt_SQLServer.Text = "" Then
            Me.lbl_Status_SQL.ForeColor = Color.Red
            Me.lbl_Status_SQL.Font = New Font("Tahoma", 8, FontStyle.Italic)
            Me.lbl_Status_SQL.Text = "Αδύνατη δημιουργία σύνδεσης."
            Exit Sub
        End If
        str = "Persist Security Info=False;"
        If txt_UserName.Text = "" And txt_Passwd.Text = "" Then
            str += "Integrated Security=SSPI;"
            str += "Server=" & txt_SQLServer.Text & ";Database=" & txt_Database.Text & ""
        Else
            str += "Server=" & txt_SQLServer.Text & ";Database=" & txt_Database.Text & ";"
            str += "User ID=" & txt_UserName.Text & ";Password=" & txt_Passwd.Text
        End If
        Check_SQL_Conn(str)
    End Sub


#Region "TabControl"

    ''' <summary>
    ''' The help topic is chosen by the selected tab's caption, so the captions must match these
    ''' literals; other tabs open no help.
    ''' </summary>
    Private Sub TabControl1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TabControl1.KeyDown
        If e.KeyCode = Keys.F1 Then
            Select Case Me.TabControl1.SelectedTab.Text
                Case "Επανακαθορισμός"
                    API.ShowHelp("Define_Database")
                Case "Αναβάθμιση"
                    API.ShowHelp("update_database")
            End Select
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Each of the three close buttons only calls Close, so all of them go through the Closing
    ''' checks.
    ''' </summary>
    Private Sub UiButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton2.Click
        Me.Close()
    End Sub

    Private Sub UiButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton1.Click
        Me.Close()
    End Sub

    Private Sub UiButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton3.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The updates dialog is shown modally and disposed once it closes; this form then repaints.
    ''' </summary>
    Private Sub ubt_Update_Report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Update_Report.Click
        Dim frm As New frm_View_App_Updates
        frm.ShowDialog()
        frm.Dispose()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The steps are ordered. A running backup or restore thread cancels the close before anything
    ''' is saved. Then the folder is stored. Then an unfinished upgrade lets the user either stay on
    ''' the form or end the whole application.
    ''' </summary>
    Private Sub frm_ManageDB_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not BackUp_DB_Thread Is Nothing Then
            ' Only the Running state is tested; a thread in WaitSleepJoin, for example, does not
            ' stop the close.
            If BackUp_DB_Thread.ThreadState = ThreadState.Running Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        If Not Restore_DB_Thread Is Nothing Then
            If Restore_DB_Thread.ThreadState = ThreadState.Running Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        Try
            ' Any error while storing the folder is swallowed so it cannot block closing;
            ' frm_ManageDB_Load reads this same key back.
            SetDefaultValue(App_ID, "Def_BackRestore_Folder", txt_SaveTo_Path.Text)
        Catch ex As Exception

        End Try


        ' The upgrade counts as unfinished while Database_Ver is below Update_MaxVer. Cancel keeps
        ' the form open; OK ends the application.
        If Database_Ver < Update_MaxVer And Not App_Exiting Then
            If MessageBox.Show("Η ενημέρωση της Βάσης Δεδομένων δεν ολοκληρώθηκε." & vbNewLine _
               & "Η εφαρμογή θα τερματιστεί.", "Τερματισμός Εφαρμογής...", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            Else
                App_Exiting = True
                Application.Exit()
            End If
        End If

        ' When the form's DialogResult is Retry, closing is cancelled too, after the folder has
        ' been stored.
        If DialogResult = Windows.Forms.DialogResult.Retry Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub


End Class
