' Provides a form for viewing, creating, editing and deleting Torlafen_Signatures records, each
' with a title, a text and a default flag. A caller fills IDs and CurrentIndex and calls InitData
' with an ID, which loads the row and shows it read-only. Toolbar buttons and function keys all go
' through ToolBar1_ButtonClick, which drives navigation, editing, saving and deleting. OLD_o holds
' the last shown values so Globals.Trace can record before-and-after pairs. Changed tracks unsaved
' edits; ChangesMade tells the caller that a save or delete reached the database.
Imports TalroTia.Objects
Imports TalroTia.DAL
Imports TalroTia.API
Public Class frm_EditTorlafen_Signatures
    Inherits frm_EditBase

#Region " Public Field Declarations... "

    ''' <summary>
    ''' Record IDs the navigation buttons step through, filled by the caller; a save that inserts
    ''' appends the new ID here.
    ''' </summary>
    Public IDs() As Integer
    ''' <summary>
    ''' Zero-based position in IDs of the shown record; -1 while a new, unsaved record is on screen.
    ''' </summary>
    Public CurrentIndex As Int32
    Public Changed As Boolean = False
    Public ChangesMade As Boolean = False
    ''' <summary>
    ''' Snapshot of the shown record, passed to Globals.Trace as the old values on insert, update
    ''' and delete.
    ''' </summary>
    Private OLD_o As Torlafen_Signatures = New Torlafen_Signatures

#End Region

#Region " Control, Initialization and Shut Down... "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub InitData(ByVal pID As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim Signs() As Torlafen_Signatures
        Signs = Load_Data.LoadAllTorlafen_SignaturesFromDb(pID, "", -1).ToArray
        ' Exactly one match shows the record read-only; zero or several matches give a blank,
        ' editable form.
        If Signs.Length = 1 Then
            'Initialize Program the normal way
            InitData(Signs(0))
            ' Reset after InitData because filling the controls fires the change handlers, which
            ' set Changed to True.
            Changed = False
            EnableFields(False)
        Else
            'Empty form!
            Dim New_o As Torlafen_Signatures = Nothing
            InitData(New_o)
            Changed = False
            EnableFields(True)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub InitData(ByVal o As Torlafen_Signatures)
        ' Permissions are re-read on every display, so New, Edit and Delete follow the current
        ' user's actions.
        Read_Actions()
        'Check if there is nothing to show
        If o IsNot Nothing Then
            txt_ID.Text = o.S_ID
            txt_Title.Text = o.S_Title
            txt_S_Text.text = o.S_Text
            chk_Def.Checked = o.S_Def
            OLD_o.S_ID = o.S_ID
            OLD_o.S_Title = o.S_Title
            OLD_o.S_Text = o.S_Text
            OLD_o.S_Def = o.S_Def
        Else
            txt_ID.Text = ""
            txt_Title.Text = ""
            txt_S_Text.Text = ""
            chk_Def.Checked = False
        End If
        EnableNavigation()
        ShowRec()
    End Sub

    Public Overrides Function SaveRecord() As Boolean
        Dim newID As Integer


        Dim S_o As New Torlafen_Signatures
        Try


            ' Title and text are required; on failure the empty field gets focus and nothing is
            ' written.
            If txt_Title.Text = "" Then
                MessageBox.Show("Το πεδίο 'Τίτλος' δεν μπορεί να είναι κενό.", _
                             "Σφάλμα Αποθήκευσης...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txt_Title.Focus()
                Return False
            End If

            If txt_S_Text.Text = "" Then
                MessageBox.Show("Το πεδίο 'Κείμενο' δεν μπορεί να είναι κενό.", _
                             "Σφάλμα Αποθήκευσης...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txt_S_Text.Focus()
                Return False
            End If

            ' An empty ID box means the record has never been stored, so it is inserted; otherwise
            ' it is updated.
            If txt_ID.Text = "" Then
                ' This is the first time that record is being saved (Insert)...
                S_o.S_ID = txt_ID.Text
                S_o.S_Title = txt_Title.Text
                S_o.S_Text = txt_S_Text.Text
                S_o.S_Def = chk_Def.Checked


                newID = Provide_Data.AddSqlTorlafen_Signatures(S_o)
                txt_ID.Text = newID.ToString
                S_o.S_ID = txt_ID.Text
                Globals.Trace("Insert", OLD_o, S_o)
                ' Add the ID in the index array
                If IDs Is Nothing Then
                    ReDim IDs(0)
                Else
                    ReDim Preserve IDs(IDs.Length)
                End If
                IDs(IDs.Length - 1) = newID
                CurrentIndex = IDs.Length - 1
            Else
                ' This is the second time or more that the record is being saved (Update)...
                S_o.S_ID = txt_ID.Text
                S_o.S_Title = txt_Title.Text
                S_o.S_Text = txt_S_Text.Text
                S_o.S_Def = chk_Def.Checked

                Provide_Data.UpdateSqlTorlafen_Signatures(S_o)
                Globals.Trace("UpDate", OLD_o, S_o)
            End If
            ' Set only after a successful insert or update, so the caller knows the data changed.
            ChangesMade = True

            Return True
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

#End Region

#Region "Toolbar Event Handling... "

    Private Sub ToolBar1_ButtonClick(ByVal sTag As ButtonTag) Handles Toolbar1.ButtonClick
        Dim success As Boolean
        Select Case sTag
            Case ButtonTag.tagNext
                MoveNext()
                ShowRec()
            Case ButtonTag.tagPrevious
                MovePrevious()
                ShowRec()
            Case ButtonTag.tagFirst
                MoveFirst()
                ShowRec()
            Case ButtonTag.tagLast
                MoveLast()
                ShowRec()
            Case ButtonTag.tagDelete
                DeleteRecord()
            Case ButtonTag.tagEdit
                If Toolbar1.bt_Edit.Enabled Then EnableFields(True)
            Case ButtonTag.tagNew
                ' Gives the user a chance to deal with pending edits before the form is cleared.
                CheckForChanges()
                NewRecord()



            Case ButtonTag.tagSave
                success = SaveRecord()
                If success Then
                    ' Reloads the saved row by the ID now in txt_ID, which returns the form to
                    ' read-only display.
                    InitData(txt_ID.Text)
                End If
            Case ButtonTag.tagClose
                Me.Close()
            Case ButtonTag.tagCloseWindow
                Me.Close()

                ' Closes the form, then sends F8 to whichever window takes focus next.
                SendKeys.Send("{F8}")

            Case ButtonTag.tagHelp
                ShowHelp("Signatures")
        End Select
    End Sub

#End Region

#Region "User Defined Functions... "

    Private Sub NewRecord()
        ' Does nothing unless the user holds the New permission, as set by Read_Actions.
        If Not Toolbar1.bt_New.Enabled Then Exit Sub
        Dim New_o As Torlafen_Signatures = Nothing
        InitData(New_o)
        Changed = False
        EnableFields(True)
        ' -1 marks a record outside IDs; EnableNavigation then disables First and Previous.
        CurrentIndex = -1
        EnableNavigation()
    End Sub


    Private Sub DeleteRecord()

        'Ask for confirmation...
        If txt_ID.Text = "" Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If

        Dim s As DialogResult
        s = MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If s <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Try
            Provide_Data.DeleteSqlTorlafen_Signatures(txt_ID.Text)
            Dim nt_o As New Torlafen_Signatures
            nt_o.S_ID = txt_ID.Text
            ' Only the ID is set on the new-values object, so the trace shows a removed record.
            Globals.Trace("Delete", OLD_o, nt_o)

            ChangesMade = True
            ' The form closes after a delete, so it never shows a deleted record.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
        End Try
    End Sub

    Public Sub MoveFirst()
        ' Each Move method calls CheckForChanges first, then loads the target ID through InitData,
        ' which re-reads it from the database.
        If CurrentIndex <> 0 Then
            CheckForChanges()
            If CurrentIndex <> 0 Then CurrentIndex = 0
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MoveLast()
        If CurrentIndex <> IDs.Length - 1 Then
            CheckForChanges()
            If CurrentIndex <> IDs.Length - 1 Then CurrentIndex = IDs.Length - 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MoveNext()
        ' Example: with 5 IDs and CurrentIndex 4, the test 4 < 4 fails and nothing happens.
        If CurrentIndex < IDs.Length - 1 Then
            CheckForChanges()
            If CurrentIndex < IDs.Length - 1 Then CurrentIndex = CurrentIndex + 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Sub MovePrevious()
        If CurrentIndex > 0 Then
            CheckForChanges()
            If CurrentIndex > 0 Then CurrentIndex = CurrentIndex - 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        ' Save is available only while the fields are editable.
        Toolbar1.SaveEnabled = bEnable
        txt_Title.ReadOnly = Not bEnable
        txt_S_Text.ReadOnly = Not bEnable
        chk_Def.Enabled = bEnable
    End Sub

    Private Sub EnableNavigation()
        If IDs Is Nothing Then
            Toolbar1.FirstEnabled = False
            Toolbar1.LastEnabled = False
            Toolbar1.NextEnabled = False
            Toolbar1.PreviousEnabled = False
        Else
            ' Example: one ID with CurrentIndex -1 after New gives First and Previous off (-1 > 0
            ' is false) and Next and Last on (-1 < 0 is true).
            Toolbar1.FirstEnabled = CurrentIndex > 0
            Toolbar1.LastEnabled = CurrentIndex < IDs.Length - 1
            Toolbar1.NextEnabled = CurrentIndex < IDs.Length - 1
            Toolbar1.PreviousEnabled = CurrentIndex > 0
        End If
    End Sub

#End Region

#Region " Other Event Handling... "
    ''' <summary>
    ''' Function-key shortcuts reuse the toolbar handler, so they follow the same permission checks.
    ''' </summary>
    Private Sub frm_EditTorlafen_Signatures_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F2 Then
            ToolBar1_ButtonClick(ButtonTag.tagEdit)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolBar1_ButtonClick(ButtonTag.tagNew)
        ElseIf e.KeyCode = Keys.F10 Then
            ToolBar1_ButtonClick(ButtonTag.tagSave)
            ' Marked handled so the key is not processed further after the save or help action.
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ToolBar1_ButtonClick(ButtonTag.tagHelp)
            e.Handled = True
        End If
    End Sub
#End Region

#Region " Display Record... "

    Private Sub Read_Actions()
        Toolbar1.NewEnabled = API.HasAction(SELECTED_APPLICATION.NEW_ROW)
        Toolbar1.EditEnabled = API.HasAction(SELECTED_APPLICATION.EDIT_ROW)
        Toolbar1.DeleteEnabled = API.HasAction(SELECTED_APPLICATION.DELETE)
    End Sub

    ''' <summary>
    ''' One handler serves all three editable controls.
    ''' </summary>
    Private Sub txt_Title_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Title.TextChanged, txt_S_Text.TextChanged, chk_Def.CheckedChanged
        Changed = True
    End Sub

    Private Sub ShowRec()
        If IDs Is Nothing Then
            Toolbar1.TotalRec = 0
        Else
            Toolbar1.TotalRec = IDs.Length
        End If
        ' CurrentIndex is zero-based and is -1 for a new record, and it is passed to the toolbar
        ' unchanged.
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub

#End Region
End Class
