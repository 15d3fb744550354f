' Shows a pick-list dialog that the caller fills by calling Init with an object kind and a
' starting filter. For the "Signatures" kind, Init binds the grid columns and Search loads
' matching records from the data layer. The user confirms a row with OK, a double-click or Enter,
' which copies that row into the public Ret fields and closes with DialogResult.OK. Init must run
' before Load, because Load copies ObjectName into Obj, and EditNew switches on Obj.
Option Strict Off
Option Explicit On
Imports TalroTia.DAL

Public Class frm_LookUp

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' A maximized state set in the designer is reset, so the dialog opens at normal size
        ' centred on its parent; Load repeats the same check.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If
        'Add any initialization after the InitializeComponent() call

    End Sub

    Private ObjectName As String
    Public RetID As Object
    Public RetText As String
    Public RetObject As Object
    Public RetSecondaryObject As Object
    Private HasBeenActivated As Boolean = False
    Public Obj As String
    ''' <summary>
    ''' Any kind other than "Signatures" leaves the columns unbound, and Search then loads nothing.
    ''' </summary>
    Public Sub Init(ByVal sObjectName As String, ByVal sFilter As String)
        ObjectName = sObjectName

        ' Store the values sent
        txt_Filter.Text = sFilter
        Select ObjectName
            Case "Signatures"
                GridEX1.RootTable.Columns(0).DataMember = "S_ID"
                GridEX1.RootTable.Columns(1).DataMember = "S_Title"
                Search()
                bttnNew.ToolTipText = "Νέα Εγγραφή"
                bttnNew.ImageIndex = 3
        End Select
    End Sub

    Private Sub txt_Filter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filter.Enter
        ' While the filter box has focus, Enter runs a search instead of confirming.
        Me.AcceptButton = bt_Search
    End Sub

    Private Sub txt_Filter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Filter.Leave
        ' Once focus leaves the filter box, Enter confirms the current row again.
        Me.AcceptButton = bt_OK
    End Sub


    ''' <summary>
    ''' Replaces the grid's data with the filtered records as an array. Focus moves to the grid only
    ''' when rows came back.
    ''' </summary>
    Public Sub Search()
        Select Case ObjectName
            Case "Signatures"
                GridEX1.DataSource = Load_Data.LoadAllTorlafen_SignaturesFromDb("", txt_Filter.Text, -1).ToArray
        End Select
        If GridEX1.RowCount > 0 Then
            Try
                GridEX1.Focus()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub frm_LookUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.WindowState = FormWindowState.Maximized Then
            Me.StartPosition = FormStartPosition.CenterParent
            Me.WindowState = FormWindowState.Normal
        End If
        Obj = ObjectName
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("LookUp")
        End If
    End Sub

    Public Function GetCount() As Integer
        Return Me.GridEX1.RowCount
    End Function

    Private Sub frm_LookUp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' The focus step runs only on the first activation, so switching back to the dialog later
        ' does not move focus.
        If HasBeenActivated = True Then
            Return
        End If
        HasBeenActivated = True

        If GridEX1.RowCount > 0 Then
            GridEX1.Focus()

        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' Reuses the OK path, so a double-click with no current row does nothing.
        bt_OK_Click(Nothing, Nothing)
    End Sub

    Private Sub EditNew()
        Dim Actv As frm_EditTorlafen_Signatures
        ' Switches on Obj rather than ObjectName, so this does nothing until Load has copied the
        ' kind.
        Select Case Obj
            Case "Signatures"
                Actv = New frm_EditTorlafen_Signatures()
                Actv.InitData(-1)
                ' Prefills the new record's title with the current filter text.
                Actv.txt_Title.Text = txt_Filter.Text
                Actv.ShowDialog()
                Actv.Dispose()
        End Select
    End Sub
    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        Search()
    End Sub

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        ' When no row is current, nothing is returned and the dialog stays open.
        If GridEX1.GetRow Is Nothing = False Then
            ' Cell 1 is bound to S_Title and cell 0 to S_ID by Init. With Option Strict Off, Value
            ' converts to String implicitly.
            Me.RetText = GridEX1.GetRow.Cells(1).Value
            Me.RetID = GridEX1.GetRow.Cells(0).Value
            Me.RetObject = GridEX1.GetRow.DataRow
            Me.RetSecondaryObject = Nothing
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub bttnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttnNew.Click
        EditNew()
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click
        ' Cancel leaves the Ret fields as they were.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub bt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Help.Click
        API.ShowHelp("LookUp")
    End Sub

    Private Sub frm_LookUp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("LookUp")
        End If
    End Sub

End Class
