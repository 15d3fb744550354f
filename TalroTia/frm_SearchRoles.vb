' Windows Forms search screen for roles. On load it fills a result-count combo and an application
' combo, runs a first query into GridEX1 and switches to the results tab. ShowData is the single
' query path: it is called on load, by the search button, by the REFRESH toolbar button and after
' an edit dialog reports changes. It reads the name text, selected application and count, fetches
' roles through Load_Data, binds them to the grid as a RoleCollection and re-finds the previously
' current RoleID. Both editing and creating open frm_EditRole, calling PreloadData and then
' InitData before ShowDialog.
Imports TalroTia.DAL
Imports TalroTia.Objects

Public Class frm_SearchRoles
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by LoadApps and used as the data source of cmb_Application.
    ''' </summary>
    Private Apps() As TalroTia.Objects.Application

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frm_SearchRoles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Pleythos Apotelesmaton se combobox
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' With no selection the combo text is empty, so ShowData falls back to its 1000000 default
        ' on the first query.
        cmb_Count.SelectedIndex = -1
        'Fortw8ei oi efarmogew pou 8a emfanistoyn 
        LoadApps()
        ShowData()

        TabControl1.SelectedIndex = 1

    End Sub

    Private Sub LoadApps()
        Apps = Load_Data.LoadAllApplicationFromDb("", "TalroTia", "", "", "", "", -1).ToArray
        cmb_Application.DisplayMember = "AppText"
        cmb_Application.ValueMember = "AppID"
        cmb_Application.DataSource = Apps
        ' Clearing the selection and text means ShowData passes an empty AppID, so the first query
        ' has no application filter.
        cmb_Application.SelectedIndex = -1
        cmb_Application.Text = ""
    End Sub

    Private Sub ShowData()

        ' Remembers the current role so the same role can be found again after the grid is
        ' rebound; -1 means no row was current.
        Dim LastActionID As Long = -1
        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If Not row Is Nothing Then LastActionID = row.Cells("RoleID").Value

        Dim Name As String = txt_Name.Text

        Dim AppID As String = ""
        ' SelectedValue yields AppID because ValueMember was set to it in LoadApps.
        If cmb_Application.SelectedIndex <> -1 Then AppID = cmb_Application.SelectedValue

        Dim arr_Roles() As Role

        'Pleithos Eggrafwn sto grid
        Dim Count As Integer
        ' For example, "500" gives 500, while empty text or "abc" gives 1000000. "99999999999"
        ' passes IsNumeric but overflows Int32 in Convert.ToInt32, so the Catch also gives
        ' 1000000.
        Try
            If IsNumeric(cmb_Count.Text) Then
                Count = Convert.ToInt32(cmb_Count.Text)
            Else
                Count = 1000000
            End If
        Catch ex As Exception
            Count = 1000000
        End Try

        arr_Roles = Load_Data.LoadAllRoleFromDb("", Name, AppID, Count).ToArray

        Dim arr_Actions As New RoleCollection
        arr_Actions.AddArray(arr_Roles)

        GridEX1.DataSource = arr_Actions

        If LastActionID <> -1 Then
            GridEX1.Find(GridEX1.RootTable.Columns("RoleID"), Janus.Windows.GridEX.ConditionOperator.Equal, LastActionID)
        End If

    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Both buttons are enabled only while the results tab (index 1) is shown.
        ToolBarButton3.Enabled = (TabControl1.SelectedIndex = 1)
        ToolBarButton2.Enabled = (TabControl1.SelectedIndex = 1)
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        cmb_Application.SelectedIndex = -1
        cmb_Application.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If

        ElseIf e.Button.Tag = "EDIT" Then
            EditRecord()

        ElseIf e.Button.Tag = "NEW" Then
            NewRecord()

        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()

        ElseIf e.Button.Tag = "HELP" Then
            API.ShowHelp("SearchRoles")

        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()

        End If

    End Sub

    Private Sub EditRecord()

        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If row Is Nothing Then Return

        Cursor = Cursors.WaitCursor
        ' Collects the RoleID of every grid row in grid order. CurrentIndex then marks the clicked
        ' row's position in that list; with three rows, ids holds indexes 0 to 2.
        Dim ids((GridEX1.RowCount - 1)) As Integer
        For i As Integer = 0 To GridEX1.RowCount - 1
            ids(i) = GridEX1.GetRow(i).Cells("RoleID").Value
        Next

        Dim thisRole As Role = row.DataRow

        Dim frm As New frm_EditRole
        frm.CurrentIndex = GridEX1.Row
        frm.IDs = ids
        frm.PreloadData()

        'Fortwnei ta stoixeia tou rolou sth forma
        frm.InitData(thisRole.RoleID)

        Cursor = Cursors.Default
        Dim result As DialogResult = frm.ShowDialog(Me)

        ' The grid is refreshed only when the dialog reports changes, and ShowData then re-finds
        ' the edited role through its remembered RoleID.
        If frm.ChangesMade Then

            'Periexei tyxon allages opote kanei eggrafh
            ShowData()

        End If
        ' Dispose is needed because a form shown with ShowDialog is not disposed when it closes.
        frm.Dispose()

    End Sub

    Private Sub NewRecord()

        ' A new record passes -1 to InitData and sets neither IDs nor CurrentIndex, unlike
        ' EditRecord.
        Dim frm As New frm_EditRole

        'Fortwnei data p.x. combo xrhsthn
        frm.PreloadData()
        'Fortwnei ta stoixeia tou rolou sth forma
        frm.InitData(-1)

        Dim result As DialogResult = frm.ShowDialog(Me)

        If frm.ChangesMade Then

            'Periexei tyxon allages opote kanei eggrafh
            ShowData()

        End If
        frm.Dispose()

    End Sub

    Private Sub frm_SearchRoles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            ' F8 switches back to the search criteria tab.
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("SearchRoles")
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditRecord()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            Return
        End If
    End Sub

    Private Sub cmb_Application_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Application.KeyPress
        ' Marking every key press as handled blocks typing, so an application can only be picked
        ' from the list.
        e.Handled = True
    End Sub
End Class
