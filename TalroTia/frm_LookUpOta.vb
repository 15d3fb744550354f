' A lookup dialog for picking one Ota record. The user types a name and may pick a Nomos in the
' combo, and the matches appear in a Janus GridEX. The caller calls Init before showing the form.
' Init fills the combo and may run a first search. OK, Enter on the grid, or a double-click copies
' the current row into the public Ret fields and closes with DialogResult.OK. Escape or Cancel
' closes with DialogResult.Cancel.
#Region "Imports"
Imports TalroTia.DAL
Imports TalroTia.Objects
Imports GridEXColumn = Janus.Windows.GridEX.GridEXColumn
Imports GridEXSortKeyCollection = Janus.Windows.GridEX.GridEXSortKeyCollection
Imports GridEXSortKey = Janus.Windows.GridEX.GridEXSortKey
Imports GridEXFilterCondition = Janus.Windows.GridEX.GridEXFilterCondition
Imports GridEXGroupByCollection = Janus.Windows.GridEX.GridEXGroupByCollection
Imports GridEXFilterOperator = Janus.Windows.GridEX.ConditionOperator
Imports ConditionOperator = Janus.Windows.GridEX.ConditionOperator
#End Region

Public Class frm_LookUpOta

#Region "Declarations"

    ''' <summary>
    ''' Set by bt_OK_Click from the current grid row, so callers read these only after
    ''' DialogResult.OK.
    ''' </summary>
    Public RetOtaID As Integer
    Public RetOtaDescr As String
    Public RetNomosID As Integer
    Public RetNomosDescr As String
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The constructor and Load both turn a maximized state into a normal window centred on the
        ' parent.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

#Region "Functions & Subs"

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        Me.Search()
        ' Focus moves to the grid only when there are results, so GridEX1_Enter makes Enter
        ' confirm a row. With no rows, Enter keeps searching.
        If GridEX1.RowCount > 0 Then
            Try
                Me.GridEX1.Focus()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prepares the dialog before it is shown. The prefecture list is filled first so the combo is
    ''' bound, then the prefecture passed in is chosen. The initial search runs only when a name was
    ''' passed, filtered by that prefecture.
    ''' </summary>
    Public Sub Init(ByVal sOtaID As String, ByVal sOtaDescr As String, ByVal sNomosDescr As String)
        Me.txt_OtaName.Text = sOtaDescr
        Me.FillNomos()
        ' FillNomos cleared the selection first. If this text matches an item's display text, the
        ' combo selects it, and Search then filters by that NomosID.
        Me.cmb_Nomos.Text = sNomosDescr
        If txt_OtaName.Text <> "" Then
            Me.Search()
        End If
    End Sub

    Private Sub Search()
        Dim Nomos_Id As String = ""
        Dim arOtas() As Ota
        ' With no selected item an empty string goes in place of a NomosID. For example, typing
        ' "Ag" calls LoadAllOtaFromDb("", "", "Ag", "", "", "", "", "", -1).
        If Me.cmb_Nomos.SelectedIndex <> -1 Then
            Nomos_Id = cmb_Nomos.SelectedValue
        End If
        arOtas = Load_Data.LoadAllOtaFromDb("", "", Me.txt_OtaName.Text, Nomos_Id, "", "", "", "", -1).ToArray
        GridEX1.DataSource = arOtas
    End Sub

    Private Sub bt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Help.Click
#If Not General = 1 Then
        API.ShowHelp("LookUpOTADD")
#Else
        API.ShowHelp("LookUpDD")
#End If
    End Sub
    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        ' GetRow is Nothing when no row is current, as after an empty search, so OK then leaves
        ' the dialog open.
        If GridEX1.GetRow() IsNot Nothing Then
            Me.RetOtaDescr = GridEX1.GetRow.Cells("OtaDescr").Value
            Me.RetOtaID = GridEX1.GetRow.Cells("OtaID").Value
            Me.RetNomosDescr = GridEX1.GetRow.Cells("NomosDescr").Value
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enter and Leave swap AcceptButton, so Enter confirms while the grid has focus and searches
    ''' elsewhere.
    ''' </summary>
    Private Sub GridEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Enter
        Me.AcceptButton = bt_OK
    End Sub
    Private Sub GridEX1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.Leave
        Me.AcceptButton = bt_Search
    End Sub
    Private Sub frm_LookUpOta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If
        Me.txt_OtaName.Focus()
        AcceptButton = Me.bt_Search
        CancelButton = Me.bt_Cancel
    End Sub
    Private Sub FillNomos()
        Dim arNomos() As Nomos
        arNomos = Load_Data.LoadAllNomosFromDb("", "", -1).ToArray
        With cmb_Nomos
            .ValueMember = "NomosID"
            .DisplayMember = "NomosDescr"
            .DataSource = arNomos
            ' Binding a DataSource selects the first item, so the selection and text are cleared
            ' to start with no Nomos.
            .SelectedIndex = -1
            .Text = ""
        End With
    End Sub

    Private Sub frm_LookUpOta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The arguments are Nothing because the cancel handler does not read them.
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F1 Then
#If Not General = 1 Then
            API.ShowHelp("LookUpOTADD")
#Else
            API.ShowHelp("LookUpDD")
#End If
        End If
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            bt_Cancel_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' A double-click takes the same path as OK, including the check for a current row.
        bt_OK_Click(Nothing, Nothing)
    End Sub
#End Region

    ''' <summary>
    ''' Activated fires each time the form regains focus, and the flag limits this reload to the
    ''' first activation. It runs only when Init already filled the grid, and it reloads by name
    ''' and prefecture.
    ''' </summary>
    Private Sub frm_LookUpOta_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If HasBeenActivated Then
            Return
        End If
        HasBeenActivated = True

        ' A non-zero RowCount here means the search in Init already found rows.
        If GridEX1.RowCount > 0 Then
            Me.GridEX1.Focus()
            Me.Search()
            GridEX1.Row = GridEX1.GetRow.Position
        End If
    End Sub

    ''' <summary>
    ''' Starts False, and the Activated handler sets it on its first run so that later activations
    ''' skip the reload.
    ''' </summary>
    Private HasBeenActivated As Boolean = False

End Class
