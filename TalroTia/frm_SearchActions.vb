' Searches actions by name, application and a maximum row count, then shows the matches in a grid
' with an edit dialog on top. On load the form fills the row-count choices and binds the
' application list to its combo, then runs an unfiltered search. ShowData reads the criteria
' controls, queries the data layer and rebinds the grid. It keeps the focused ActionID across the
' reload so the same action stays selected. The toolbar, double-click and keys lead to EditAction
' or NewAction, which call ShowData again only when the dialog reports changes.
Imports TalroTia.Objects
Imports System.ComponentModel
Public Class frm_SearchActions
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region
    ''' <summary>
    ''' Loaded once in LoadApps and kept as the combo's data source for the life of the form.
    ''' </summary>
    Private Apps() As Application

    Private Sub frm_SearchActions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_Count.Items.Add("50")
        cmb_Count.Items.Add("100")
        cmb_Count.Items.Add("500")
        cmb_Count.Items.Add("1000")
        cmb_Count.Items.Add("50000")
        ' With no count selected, the first ShowData falls back to its 1000000 row limit.
        cmb_Count.SelectedIndex = -1

        LoadApps()

        ShowData()

        ToolBar1.Buttons(0).Enabled = False
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub LoadApps()
        Apps = DAL.Load_Data.LoadAllApplicationFromDb("", "TalroTia", "", "", "", "", -1).ToArray
        cmb_Application.DisplayMember = "AppText"
        cmb_Application.ValueMember = "AppID"
        cmb_Application.DataSource = Apps
        ' Binding a DataSource selects the first item, so the index and text are reset to leave
        ' the application filter empty.
        cmb_Application.SelectedIndex = -1
        cmb_Application.Text = ""
    End Sub

    Private Sub ShowData()
        ' The focused row's ActionID is read before rebinding, because the new data source loses
        ' the position. A value of -1 means there is nothing to restore.
        Dim curID As Long = -1
        Dim row As Janus.Windows.GridEX.GridEXRow

        row = GridEX1.GetRow

        If row Is Nothing = False Then
            curID = row.Cells("ActionID").Value
        End If

        ' Γέμισμα του πίνακα και του grid
        Dim ActionName As String = txt_Name.Text
        Dim AppID As String = ""
        ' AppID stays an empty string when no application is chosen.
        If cmb_Application.SelectedIndex <> -1 Then
            AppID = cmb_Application.SelectedValue
        End If

        ' Το πλήθος με βάση το οποίο γίνεται load τα data

        Dim RecCount As Integer
        Try
            ' "500" gives 500, and blank or typed text gives 1000000. A string like "1e9" passes
            ' IsNumeric, but ToInt32 throws, so the Catch also yields 1000000.
            If IsNumeric(cmb_Count.Text) Then
                RecCount = Convert.ToInt32(cmb_Count.Text)
            Else
                RecCount = 1000000
            End If
        Catch ex As Exception
            RecCount = 1000000
        End Try
        Dim Actions() As Action = DAL.Load_Data.LoadAllActionFromDb("", ActionName, AppID, "", RecCount).ToArray

        Dim dt As New ActionCollection
        dt.AddArray(Actions)
        GridEX1.DataSource = dt

        If curID <> -1 Then
            ' Moves the grid back to the row whose ActionID matches the one remembered before the
            ' reload.
            GridEX1.Find(GridEX1.RootTable.Columns("ActionID"), Janus.Windows.GridEX.ConditionOperator.Equal, curID, -1, 1)
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        ' Switches to the results tab so the new matches are visible.
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The two buttons are only usable while the results tab is shown.
        ToolBarButton3.Enabled = (TabControl1.SelectedIndex = 1)
        ToolBarButton2.Enabled = (TabControl1.SelectedIndex = 1)
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    ''' <summary>
    ''' Clears only the criteria and leaves the count and the grid untouched, so a new search still
    ''' needs bt_Search.
    ''' </summary>
    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Name.Text = ""
        cmb_Application.SelectedIndex = -1
        cmb_Application.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button.Tag = "CARD" Then
            ' ΚΑΡΤΕΛΑ
            If GridEX1.View = Janus.Windows.GridEX.View.TableView Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.TableView
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            ' ΔΙΟΡΘΩΣΗ

            EditAction()

        ElseIf e.Button.Tag = "NEW" Then
            ' ΝΕΟ
            NewAction()
        ElseIf e.Button.Tag = "REFRESH" Then
            ' ΑΝΑΝΕΩΣΗ
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
            ' HELP
            API.ShowHelp("SearchActions")
        ElseIf e.Button.Tag = "CLOSE" Then
            ' ΚΛΕΙΣΙΜΟ
            Close()
        End If
    End Sub

    Private Sub EditAction()
        Dim row As Janus.Windows.GridEX.GridEXRow

        row = GridEX1.GetRow

        If row Is Nothing Then Exit Sub


        ' Ετοιμασία λίστας των IDs από το grid
        Me.Cursor = Cursors.WaitCursor

        ' The dialog gets every listed ActionID in grid order, so it can page through them from
        ' CurrentIndex. For example, 3 rows give indices 0 to 2.
        Dim IdList(GridEX1.RowCount - 1) As Integer
        Dim r As Integer
        For r = 0 To GridEX1.RowCount - 1
            IdList(r) = GridEX1.GetRow(r).Cells("ActionID").Value
        Next

        ' Ανοίγουμε την φόρμα, αποθηκεύουμε τα στοιχεία
        ' και κάνουμε διόρθωση
        Dim ActionData As Action = row.DataRow
        Dim ActionDialog As New frm_EditAction()
        ActionDialog.CurrentIndex = GridEX1.Row
        ActionDialog.IDs = IdList
        ' PreloadData runs before InitData loads the chosen action into the dialog.
        ActionDialog.PreloadData()
        ActionDialog.InitData(ActionData.ActionID)
        Me.Cursor = Cursors.Default
        Dim dlgRes As DialogResult = ActionDialog.ShowDialog(Me)

        If ActionDialog.ChangesMade Then
            ' Αν έγιναν αλλαγές ξαναφορτώνουμε τα στοιχεία
            ShowData()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after ChangesMade is read.
        ActionDialog.Dispose()
    End Sub

    Private Sub NewAction()
        Dim ActionDialog As New frm_EditAction()
        ActionDialog.PreloadData()
        ' -1 opens the dialog for a new action, with no ID list to navigate.
        ActionDialog.InitData(-1)
        Dim dlgRes As DialogResult = ActionDialog.ShowDialog(Me)

        If ActionDialog.ChangesMade Then
            ' Αν έγιναν αλλαγές ξαναφορτώνουμε τα στοιχεία
            ShowData()
        End If
        ActionDialog.Dispose()
    End Sub

    Private Sub frm_SearchActions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            ' F8 returns to the criteria tab.
            TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("SearchActions")
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditAction()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' Escape on the grid closes the whole form.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then

        End If
    End Sub

    Private Sub cmb_Application_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Application.KeyPress
        ' Swallowing every key press blocks typed text, so an application can only be picked from
        ' the list.
        e.Handled = True
    End Sub
End Class
