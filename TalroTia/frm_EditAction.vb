' Edit form for a single Action record, reached either by ID or by stepping through the IDs array
' with the toolbar. The InitData overloads fill the fields, set the Delete/Edit buttons and
' refresh the toolbar's navigation and record counter. Whether txt_ActionID is read-only is shared
' state: it marks a stored record, so SaveRecord updates it, and Delete is allowed. When the field
' is editable the record is new, so SaveRecord inserts it and appends its ID to IDs. Call
' PreloadData before InitData so the application combo has a data source when SelectedValue is
' assigned.
Imports TalroTia.DAL
Public Class frm_EditAction
    Inherits TalroTia.frm_EditBase
    ''' <summary>
    ''' Ordered Action IDs that the First/Previous/Next/Last buttons step through; Nothing turns
    ''' navigation off.
    ''' </summary>
    Public IDs() As Integer
    ''' <summary>
    ''' Zero-based position in IDs of the record shown; NewAction sets it to -1 while a new record
    ''' is being entered.
    ''' </summary>
    Public CurrentIndex As Integer
    ''' <summary>
    ''' Set by every field change handler. It is reset after InitData because filling the fields
    ''' fires those same handlers.
    ''' </summary>
    Public Changed As Boolean = False
    ''' <summary>
    ''' Set after a successful save or delete and never cleared in this form.
    ''' </summary>
    Public ChangesMade As Boolean = False
#Region "Open / Initialize"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Queries by ID. An unstored ID is valid only for stored records, so exactly one result shows
    ''' that record read-only. Any other result count opens a blank, editable form.
    ''' </summary>
    Public Overloads Sub InitData(ByVal ActionID As Integer)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim a() As Objects.Action
        a = Load_Data.LoadAllActionFromDb(CStr(ActionID), "", "", "", -1).ToArray
        If a.Length = 1 Then
            If a(0).ActionID = 0 Then
                Toolbar1.bt_Delete.Enabled = False
                Toolbar1.bt_Edit.Enabled = False
            Else
                Toolbar1.bt_Delete.Enabled = True
                Toolbar1.bt_Edit.Enabled = True
            End If

            Call Me.InitData(a(0))

            Changed = False
            Call Me.EnableFields(False)
        Else
            Dim o As Objects.Action = Nothing
            Call Me.InitData(o)
            Changed = False
            Call Me.EnableFields(True)
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Nothing clears every field. Otherwise the Action's values are copied into the controls, and
    ''' a null date is shown through BindableValue as DBNull.
    ''' </summary>
    Public Overloads Sub InitData(ByVal o As Objects.Action)
        If Not o Is Nothing Then
            If o.ActionID = 0 Then
                Toolbar1.bt_Delete.Enabled = False
                Toolbar1.bt_Edit.Enabled = False
            Else
                Toolbar1.bt_Delete.Enabled = True
                Toolbar1.bt_Edit.Enabled = True
            End If

            Me.txt_ActionID.Text = o.ActionID
            Me.txt_ActionDescr.Text = o.ActionDescr
            Me.cmb_Application.SelectedValue = o.AppID
            If o.ActionDateIn_IsNull Then
                Me.txt_ActionDateIn.BindableValue = DBNull.Value
            Else
                Me.txt_ActionDateIn.Value = o.ActionDateIn
            End If
        Else
            Toolbar1.bt_Delete.Enabled = False
            Toolbar1.bt_Edit.Enabled = False
            Me.txt_ActionID.Text = ""
            Me.txt_ActionDescr.Text = ""
            Me.cmb_Application.SelectedValue = Nothing
            Me.cmb_Application.Text = ""
            Me.txt_ActionDateIn.BindableValue = DBNull.Value

        End If
        Me.EnableNavigation()
        ShowRec()

    End Sub

    Public Sub LoadApps()
        Dim a() As Objects.Application
        ' The second filter argument limits the list to applications matching "TalroTia"; empty
        ' strings and -1 fill the other filters.
        a = Load_Data.LoadAllApplicationFromDb("", "TalroTia", "", "", "", "", -1).ToArray
        ' ValueMember and DisplayMember are set before DataSource, so the binding applies them
        ' from the start; AppID becomes SelectedValue and AppText is shown.
        cmb_Application.ValueMember = "AppID"
        cmb_Application.DisplayMember = "AppText"
        cmb_Application.DataSource = a
    End Sub

#End Region

#Region "Toolbar1"

    Private Sub ToolBar1_ButtonClick(ByVal sTag As TalroTia.API.ButtonTag) Handles Toolbar1.ButtonClick
        Select Case sTag
            Case TalroTia.API.ButtonTag.tagNext
                Me.MoveNext()
                ShowRec()
            Case TalroTia.API.ButtonTag.tagPrevious
                Me.MovePrevious()
                ShowRec()
            Case TalroTia.API.ButtonTag.tagFirst
                Me.MoveFirst()
                ShowRec()
            Case TalroTia.API.ButtonTag.tagLast
                Me.MoveLast()
                ShowRec()
            Case TalroTia.API.ButtonTag.tagDelete
                DeleteAction()
            Case TalroTia.API.ButtonTag.tagEdit
                EnableFields(True)
                ' After the other fields are unlocked the ID field is relocked; a read-only ID is
                ' what makes SaveRecord update this record instead of inserting it.
                Me.txt_ActionID.ReadOnly = True
            Case TalroTia.API.ButtonTag.tagNew
                Me.CheckForChanges()
                NewAction()
            Case TalroTia.API.ButtonTag.tagSave
                If SaveRecord() Then
                    ' Reloading the saved ID from the database puts the form back into read-only
                    ' mode with the stored values.
                    Me.InitData(CType(Me.txt_ActionID.Text, Integer))
                End If
            Case TalroTia.API.ButtonTag.tagRefresh
            Case TalroTia.API.ButtonTag.tagExit
                Me.Close()
            Case TalroTia.API.ButtonTag.tagNextRecord
                Me.Close()
                ' The form closes first, so F8 goes to whichever window takes focus next.
                System.Windows.Forms.SendKeys.Send("{F8}")
        End Select
    End Sub

    Private Sub NewAction()
        Dim o As Objects.Action = Nothing
        Call Me.InitData(o)
        Changed = False
        Call Me.EnableFields(True)
        ' At -1, EnableNavigation turns off First and Previous; Next and Last stay on whenever IDs
        ' has entries, so Next moves to index 0.
        Me.CurrentIndex = -1
        Call Me.EnableNavigation()
        ' Changed was reset above, so this default date can fire ValueChanged and mark the new
        ' record as changed.
        Me.txt_ActionDateIn.Value = System.DateTime.Today
    End Sub

    Private Sub DeleteAction()
        ' An empty ID or an editable ID field means the record is new and unsaved, so there is
        ' nothing to delete.
        If Me.txt_ActionID.Text = "" Or Me.txt_ActionID.ReadOnly = False Then
            System.Windows.Forms.MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Return
        End If

        Dim i As System.Windows.Forms.DialogResult
        i = System.Windows.Forms.MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)
        If i <> System.Windows.Forms.DialogResult.Yes Then Return
        Try
            ' On success the form sets ChangesMade and closes; on an exception it stays open and
            ' shows the error message.
            Provide_Data.DeleteSqlAction(Me.txt_ActionID.Text, Nothing, Nothing)
            Me.ChangesMade = True
            Me.Close()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Needs IDs to be non-null; EnableNavigation turns these buttons off when it is Nothing. The
    ''' index is checked again after CheckForChanges, which runs in the base form.
    ''' </summary>
    Public Sub MoveFirst()
        If Me.CurrentIndex <> 0 Then
            CheckForChanges()
            If Me.CurrentIndex <> 0 Then
                Me.CurrentIndex = 0
            End If
            Me.InitData(Me.IDs(Me.CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MoveLast()
        ' Example: with three IDs and CurrentIndex 1, the index becomes 2 and ID IDs(2) is loaded.
        If Me.CurrentIndex <> Me.IDs.Length - 1 Then
            CheckForChanges()
            If Me.CurrentIndex <> Me.IDs.Length - 1 Then
                Me.CurrentIndex = Me.IDs.Length - 1
            End If
            Me.InitData(Me.IDs(Me.CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MoveNext()
        If Me.CurrentIndex < Me.IDs.Length - 1 Then
            CheckForChanges()
            If Me.CurrentIndex < Me.IDs.Length - 1 Then
                Me.CurrentIndex = Me.CurrentIndex + 1
            End If
            Me.InitData(Me.IDs(Me.CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MovePrevious()
        If Me.CurrentIndex > 0 Then
            CheckForChanges()
            If Me.CurrentIndex > 0 Then
                Me.CurrentIndex = Me.CurrentIndex - 1
            End If
            Me.InitData(Me.IDs(Me.CurrentIndex))
            EnableNavigation()
        End If
    End Sub


    ''' <summary>
    ''' Save is offered only while editing and Help only while viewing. The ID field follows bEnable
    ''' here, so the Edit button has to relock it afterward.
    ''' </summary>
    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        Toolbar1.SaveEnabled = bEnable
        Toolbar1.HelpEnabled = Not bEnable
        Me.txt_ActionID.ReadOnly = Not bEnable
        Me.txt_ActionDescr.ReadOnly = Not bEnable
        Me.txt_ActionDateIn.Enabled = bEnable
        Me.cmb_Application.Enabled = bEnable
    End Sub

    Private Sub EnableNavigation()

        If Me.IDs Is Nothing Then
            Toolbar1.FirstEnabled = False
            Toolbar1.LastEnabled = False
            Toolbar1.NextEnabled = False
            Toolbar1.PreviousEnabled = False
        Else
            ' Example: with three IDs and CurrentIndex 2, First and Previous are on while Next and
            ' Last are off.
            Toolbar1.FirstEnabled = Me.CurrentIndex > 0
            Toolbar1.LastEnabled = Me.CurrentIndex < Me.IDs.Length - 1
            Toolbar1.NextEnabled = Me.CurrentIndex < Me.IDs.Length - 1
            Toolbar1.PreviousEnabled = Me.CurrentIndex > 0
        End If
    End Sub


#End Region

#Region "Change"
    Private Sub txt_ActionID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ActionID.TextChanged
        Changed = True
    End Sub

    Private Sub txt_ActionDescr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ActionDescr.TextChanged
        Changed = True
    End Sub

    Private Sub cmb_Application_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Application.SelectedIndexChanged
        Changed = True
    End Sub


    Private Sub txt_ActionDateIn_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ActionDateIn.ValueChanged
        Changed = True
    End Sub

#End Region

#Region "Preload Data"
    Public Sub PreloadData()
        LoadApps()
    End Sub

#End Region

#Region "KeyDown"

    Private Sub frm_EditAction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F2 AndAlso Toolbar1.bt_Edit.Enabled Then
            ' F2 acts only when the Edit button is enabled, so a blank record cannot be switched
            ' to edit mode from the keyboard.
            ToolBar1_ButtonClick(TalroTia.API.ButtonTag.tagEdit)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolBar1_ButtonClick(TalroTia.API.ButtonTag.tagNew)
        ElseIf e.KeyCode = Keys.F10 Then
            ToolBar1_ButtonClick(TalroTia.API.ButtonTag.tagSave)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ToolBar1_ButtonClick(TalroTia.API.ButtonTag.tagHelp)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Passes the zero-based CurrentIndex straight to the toolbar, including -1 for a new record.
    ''' </summary>
    Private Sub ShowRec()
        If Me.IDs Is Nothing Then
            Toolbar1.TotalRec = 0
        Else
            Toolbar1.TotalRec = Me.IDs.Length
        End If
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub


#End Region

#Region "Save"

    Private Sub cmb_Application_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Application.KeyPress
        ' Discards every typed character, so an application can only be chosen from the list.
        e.Handled = True
    End Sub


    Public Overrides Function SaveRecord() As Boolean
        Dim oAct As New Objects.Action
        Try
            ' An editable ID field means a new record: it is inserted and its ID is appended to
            ' IDs.
            If Me.txt_ActionID.ReadOnly = False Then
                ' Text is converted to the ID's type. Text that cannot be converted throws, and
                ' the Catch below reports the error and returns False.
                oAct.ActionID = Me.txt_ActionID.Text
                oAct.ActionDescr = Me.txt_ActionDescr.Text
                oAct.AppID = Me.cmb_Application.SelectedValue
                If Me.txt_ActionDateIn.BindableValue Is DBNull.Value Then
                    oAct.ActionDateIn = Nothing
                Else
                    oAct.ActionDateIn = Me.txt_ActionDateIn.Value
                End If
                Provide_Data.AddSqlAction(oAct)
                If IDs Is Nothing Then
                    ReDim IDs(0)
                Else
                    ' VB's ReDim takes the upper bound, so IDs(IDs.Length) grows the array by one.
                    ' Three IDs become four, and the new ID goes at index 3.
                    ReDim Preserve IDs(IDs.Length)
                End If
                IDs(IDs.Length - 1) = CInt(Me.txt_ActionID.Text)
                Me.CurrentIndex = IDs.Length - 1
            Else
                ' A read-only ID field means a stored record, which is updated in place without
                ' changing IDs or CurrentIndex.
                oAct.ActionID = Me.txt_ActionID.Text
                oAct.ActionDescr = Me.txt_ActionDescr.Text
                oAct.AppID = Me.cmb_Application.SelectedValue
                If Me.txt_ActionDateIn.BindableValue Is DBNull.Value Then
                    oAct.ActionDateIn = Nothing
                Else
                    oAct.ActionDateIn = Me.txt_ActionDateIn.Value
                End If
                Provide_Data.UpdateSqlAction(oAct)
            End If
            ChangesMade = True
            Return True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbCrLf & vbCrLf & ex.Message)
            ' Returning False keeps the Save button from reloading the record, so the user's edits
            ' stay on screen.
            Return False
        End Try
    End Function

#End Region

    Private Sub frm_EditAction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Disabling the New button does not block the F3 key, which calls tagNew directly from the
        ' KeyDown handler.
        Toolbar1.bt_New.Enabled = False
    End Sub
End Class
