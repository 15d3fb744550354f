''' <summary>
''' A modal lookup dialog that searches addresses by street, area and nomos, and returns the chosen
''' row through its public ret fields. Callers may call Init to prefill the criteria and run a first
''' search, and the Search button reruns FillGrid from the text boxes. FillGrid fetches rows through
''' GetAddress.ComClass1 and binds them to GridEX1. Choosing a record by OK, Enter or double-click
''' copies its cells into the ret fields and closes with DialogResult.OK, so callers should read
''' those fields only after that result. The Enter key triggers Search or OK depending on whether
''' the grid has focus.
''' </summary>
Public Class frm_LookUpAddrRoad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These stay Nothing until bt_OK_Click accepts a record row.
    ''' </summary>
    Public retStreet As String
    Public retCity As String
    Public retZip As String
    Public retArea As String
    Public retNomos As String
    Public retCountry As String

    ''' <summary>
    ''' Lets the Activated handler focus the grid only on the first activation, not each time the
    ''' dialog regains focus.
    ''' </summary>
    Dim HasBeenActivated As Boolean = False

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Setting the correct Start Position of the form
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub

#End Region

    Public Sub Init(ByVal pStreet As String, ByVal pArea As String, ByVal pNomos As String)

        txtAddrRoad.Text = pStreet
        txt_Area.Text = pArea
        txt_Nomos.Text = pNomos

        ' A search runs only if at least one criterion is non-empty; with all three empty the grid
        ' stays unbound.
        If txtAddrRoad.Text <> "" Or txt_Area.Text <> "" Or txt_Nomos.Text <> "" Then
            FillGrid(pStreet, pArea, pNomos)
        End If

    End Sub

    Public Sub FillGrid(ByVal pStreet As String, ByVal pArea As String, ByVal pNomos As String)

        Dim objCHARTING As GetAddress.ComClass1 = New GetAddress.ComClass1
        Dim connStr As String = CStr(TalroTia.DAL.Globals.App_ConStrings("TalroTia"))
        Dim objEltaDS As GetAddress.EltaDS
        Dim prefix As String = "Provider=SQLOLEDB.1;"
        Dim arrData() As Object

        ' The provider prefix is added only when it is missing, so "Data Source=x" becomes
        ' "Provider=SQLOLEDB.1;Data Source=x", and an already prefixed string is passed unchanged.
        If Not connStr.StartsWith(prefix) Then
            connStr = prefix & connStr
        End If

        ' Each criterion is sent with a trailing "%", so an empty text box is sent as "%" alone.
        arrData = objCHARTING.GetData(connStr, pStreet & "%", pArea & "%", pNomos & "%")

        ' When no data comes back, the user is warned and an empty EltaDS is bound, so the grid
        ' clears the previous results.
        If Not arrData Is Nothing Then
            objEltaDS = GetAddress.ComClass1.ConvertArrayDataToDS(arrData)
        Else
            MsgBox("Δεν υπάρχουν οδοί", MsgBoxStyle.OkOnly, "Πρόβλημα στην αναζήτηση οδών")
            objEltaDS = New GetAddress.EltaDS
        End If

        Me.GridEX1.SetDataBinding(objEltaDS, "Torlafen_eltaaddress")

    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        FillGrid(txtAddrRoad.Text, txt_Area.Text, txt_Nomos.Text)

        ' Focusing the grid also switches AcceptButton to OK through GridEX1_Enter.
        If GridEX1.RowCount > 0 Then
            Try
                GridEX1.Focus()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If

    End Sub

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        ' With no current row, or a row that is not a record, the fields stay unset and the dialog
        ' stays open.
        If GridEX1.GetRow() Is Nothing OrElse GridEX1.GetRow().RowType <> Janus.Windows.GridEX.RowType.Record Then
            Exit Sub
        End If

        retStreet = CStr(GridEX1.GetRow().Cells("Street").Value)
        retZip = CStr(GridEX1.GetRow().Cells("zip").Value)
        ' City and area are both read from the "area" cell, and the country is a fixed value.
        retCity = CStr(GridEX1.GetRow().Cells("area").Value)
        retArea = CStr(GridEX1.GetRow().Cells("area").Value)
        retNomos = CStr(GridEX1.GetRow().Cells("nomos").Value)
        retCountry = "ΕΛΛΑΔΑ"

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub bt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Help.Click
        API.ShowHelp("LookUpAddrRoad")
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' While the grid has focus, Enter accepts the selected row.
    ''' </summary>
    Private Sub GridEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Enter
        Me.AcceptButton = bt_OK
    End Sub

    ''' <summary>
    ''' Outside the grid, Enter runs a search.
    ''' </summary>
    Private Sub GridEX1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Leave
        Me.AcceptButton = bt_Search
    End Sub

    Private Sub frm_LookUpAddrRoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Setting the correct Start Position of the form
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If

        txtAddrRoad.Focus()
        Me.AcceptButton = bt_Search
        Me.CancelButton = bt_Cancel
    End Sub

    Private Sub frm_LookUpAddrRoad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("LookUpAddrRoad")
        End If
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The button handlers ignore sender and e, so passing Nothing is enough.
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Enter Then
            bt_OK_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        bt_OK_Click(Nothing, Nothing)
    End Sub

    Private Sub frm_LookUpAddrRoad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If HasBeenActivated Then
            Exit Sub
        End If
        HasBeenActivated = True

        If GridEX1.RowCount > 0 Then
            GridEX1.Focus()
        End If
    End Sub

End Class
