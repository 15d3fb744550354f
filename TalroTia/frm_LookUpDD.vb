''' <summary>
''' Modal lookup dialog that searches DD records and lets the user pick one. A caller may call Init
''' to set an OTA filter and an initial name, which runs a search at once when either is given.
''' Search replaces the grid contents with the matching records. Confirming with OK or a
''' double-click copies the selected row's DDDescr and DDID into RetDDDescr and RetDDID and closes
''' with DialogResult.OK. Escape or Cancel closes with DialogResult.Cancel.
''' </summary>
Public Class frm_LookUpDD

    Public OtaID As Object
    Public OtaDescr As String
    ''' <summary>
    ''' RetDDID and RetDDDescr are set only when OK finds a selected row, so callers should read
    ''' them only after a DialogResult of OK.
    ''' </summary>
    Public RetDDID As Integer
    Public RetDDDescr As String
    ''' <summary>
    ''' Set on first activation so the Activated handler moves focus only once, not every time the
    ''' dialog regains focus.
    ''' </summary>
    Dim HasBeenActivated As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' Undoes a maximized state so the dialog opens at normal size, centred on its parent; Load
        ' repeats the same check.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        Call Search()
        If GridEX1.RowCount > 0 Then
            Try
                GridEX1.Focus()
            Catch exc As Exception
                MessageBox.Show(exc.Message)
            End Try
        End If
    End Sub

    Public Sub Init(ByVal sOtaID As Object, ByVal sOtaDescr As String, ByVal sDDDescr As String)
        OtaID = sOtaID
        OtaDescr = sOtaDescr
        txt_DDName.Text = sDDDescr

        ' When the name is empty and OtaID is Nothing, the grid stays empty until the user presses
        ' Search.
        If txt_DDName.Text <> "" Or OtaID Is Nothing = False Then
            Call Search()
        End If
    End Sub

    Private Sub Search()
        Dim DD_Array As Objects.DD()
        DD_Array = DAL.Load_Data.LoadAllDDFromDb("", CStr(OtaID), txt_DDName.Text, "", "", "", "", -1).ToArray()
        ' Each search replaces the grid's data source entirely rather than appending to it.
        GridEX1.DataSource = DD_Array
    End Sub

    Private Sub bt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Help.Click
        API.ShowHelp("LookUpOTADD")
    End Sub

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        ' With no selected row, OK does nothing and the dialog stays open.
        If Not GridEX1.GetRow Is Nothing Then
            RetDDDescr = CType(GridEX1.GetRow.Cells("DDDescr").Value, String)
            RetDDID = CInt(GridEX1.GetRow.Cells("DDID").Value)

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

    End Sub

    Private Sub GridEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Enter
        ' Swapping AcceptButton makes Enter confirm the selection while the grid has focus, and
        ' run a search everywhere else.
        Me.AcceptButton = bt_OK
    End Sub

    Private Sub GridEX1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Leave
        Me.AcceptButton = bt_Search
    End Sub

    Private Sub frm_LookUpDD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If

        txt_DDName.Focus()
        Me.AcceptButton = bt_Search
        Me.CancelButton = bt_Cancel
    End Sub

    Private Sub frm_LookUpDD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The handler ignores its arguments, so passing Nothing is enough to reuse the Cancel
            ' path.
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("LookUpOTADD")
        End If
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F1 Then

        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        bt_OK_Click(Nothing, Nothing)
    End Sub

    Private Sub frm_LookUpDD_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If HasBeenActivated = True Then Exit Sub
        HasBeenActivated = True

        ' Focus moves to the grid only if a search in Init has already filled it; otherwise it
        ' stays in the name box set in Load.
        If GridEX1.RowCount > 0 Then
            GridEX1.Focus()
        End If
    End Sub
End Class
