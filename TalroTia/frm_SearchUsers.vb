' Provides a user search screen that loads users into a Janus grid, filtered by the name box and
' capped by a row limit, and opens an edit dialog for existing or new users. ShowData is the
' single reload path. It runs on load, on Search, on Refresh and after any dialog that reports
' changes, and it restores the previously selected UserID after rebinding. The toolbar,
' double-click and key handlers all lead to the same EditUser, NewUser and Close actions. The Card
' and Edit toolbar buttons are enabled only while tab index 1 is selected.
Imports TalroTia.DAL
Imports TalroTia.Objects

Public Class frm_SearchUsers
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub


    Private Sub frm_SearchUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.cmb_Count.Items.Add("50")
        Me.cmb_Count.Items.Add("100")
        Me.cmb_Count.Items.Add("500")
        Me.cmb_Count.Items.Add("1000")
        Me.cmb_Count.Items.Add("50000")
        ' No limit is preselected, so unless the box already holds numeric text, the first
        ' ShowData uses the 1000000 fallback.
        Me.cmb_Count.SelectedIndex = -1

        ShowData()
        Me.TabControl1.SelectedIndex = 1

    End Sub

    Private Sub ShowData()
        ' A value of -1 means no row was selected, so the Find after rebinding is skipped.
        Dim SelUserID As Long = -1

        Dim Row As Janus.Windows.GridEX.GridEXRow = Me.GridEX1.GetRow
        If Not Row Is Nothing Then
            SelUserID = Row.Cells("UserID").Value
        End If

        Dim Count As Integer
        Try
            ' Empty or non-numeric text falls back to 1000000. Text that passes IsNumeric but
            ' fails conversion, such as "99999999999", which overflows Int32, is caught and gets
            ' the same limit.
            If IsNumeric(Me.cmb_Count.Text) Then
                Count = Convert.ToInt32(Me.cmb_Count.Text)
            Else
                Count = 1000000
            End If
        Catch ex As Exception
            Count = 1000000
        End Try


        ' Only the name text is used as a filter. The other criteria are passed empty, and Count
        ' caps the number of rows returned.
        Dim users() As AppUser = Load_Data.LoadAllAppUserFromDb("", "", "", Me.txt_Name.Text, "", "", Count).ToArray

        Me.GridEX1.DataSource = users

        ' Rebinding resets the grid position, so the previously selected user is searched for by
        ' UserID and selected again.
        If Not SelUserID = -1 Then
            Me.GridEX1.Find(Me.GridEX1.RootTable.Columns("UserID"), Janus.Windows.GridEX.ConditionOperator.Equal, SelUserID, -1, 1)
        End If

    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        Me.TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Me.tbt_Card.Enabled = (Me.TabControl1.SelectedIndex = 1)
        Me.tbt_Edit.Enabled = (Me.TabControl1.SelectedIndex = 1)
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        Me.txt_Name.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        If e.Button.Tag = "CARD" Then
            If Me.GridEX1.View = Janus.Windows.GridEX.View.Table Then
                Me.GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else : Me.GridEX1.View = Janus.Windows.GridEX.View.Table
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditUser()
        ElseIf e.Button.Tag = "NEW" Then
            NewUser()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            'No help yet..
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If

    End Sub

    Private Sub EditUser()
        Dim Row As Janus.Windows.GridEX.GridEXRow = Me.GridEX1.GetRow
        If Row Is Nothing Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' Collects the UserID of every grid row in grid order and passes them, with the current
        ' row position, to the edit dialog.
        Dim IDs(Me.GridEX1.RowCount - 1) As Integer
        For i As Integer = 0 To Me.GridEX1.RowCount - 1
            IDs(i) = Me.GridEX1.GetRow(i).Cells("UserID").Value
        Next


        ' The row's DataRow is the AppUser object bound from the users array in ShowData.
        Dim user As AppUser = CType(Row.DataRow, AppUser)

        Dim frm As New frm_EditAppUser
        frm.CurrentIndex = Me.GridEX1.Row
        frm.IDs = IDs

        frm.InitData(user.UserID)

        ' The wait cursor is reset before the modal dialog opens, because ShowDialog blocks until
        ' the dialog closes.
        Me.Cursor = Cursors.Default
        Dim re As DialogResult = frm.ShowDialog(Me)
        ' The grid is reloaded only when the dialog reports changes, which avoids needless
        ' database queries.
        If frm.ChangesMade Then
            Me.ShowData()
        End If
        frm.Dispose()
    End Sub

    Private Sub NewUser()
        Dim frm As New frm_EditAppUser
        ' Passing -1 instead of a real UserID opens the dialog for a new user.
        frm.InitData(-1)
        Dim re As DialogResult = frm.ShowDialog(Me)
        If frm.ChangesMade Then
            Me.ShowData()
        End If
        frm.Dispose()
    End Sub

    Private Sub frm_SearchUsers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then
            Me.TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("SearchUsers")
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditUser()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' Escape is also handled here so that the form closes while the grid has focus.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub
End Class
