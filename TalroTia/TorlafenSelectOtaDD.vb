''' <summary>
''' A user control for choosing an Ota and then a DD, each through a modal lookup dialog opened by
''' its combo's button or the Enter key. Choosing an Ota fills its name, ID and Nomos description,
''' then clears the DD and moves focus to it. The DD lookup is given the chosen OtaID. Typing in
''' either combo clears its stored ID. A looked-up ID is shown by italic (Ota) or bold (DD) text, so
''' regular text means a typed, unbound value. ReadOnly locks all three inputs together.
''' </summary>
Public Class TorlafenSelectOtaDD

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Raw Ota key. It may hold Nothing, DBNull or an empty string, which the OtaID getter reports
    ''' as Nothing.
    ''' </summary>
    Public f_OtaID As Object
    Public f_OtaName As String
    Public f_DDID As Object
    Public f_DDName As String
    Public f_NomosDescr As String

    ''' <summary>
    ''' The getter maps Nothing, DBNull and "" to Nothing. Only a Nothing value in the setter
    ''' restores regular text, so DBNull or "" still show italic.
    ''' </summary>
    Public Property OtaID() As Object
        Get
            If f_OtaID Is Nothing OrElse f_OtaID Is System.DBNull.Value OrElse f_OtaID.ToString = "" Then
                Return Nothing
            Else
                Return f_OtaID

            End If
        End Get
        Set(ByVal Value As Object)
            f_OtaID = Value
            If f_OtaID Is Nothing Then
                cmb_Ota.Font = New Font(cmb_Ota.Font, FontStyle.Regular)
            Else
                cmb_Ota.Font = New Font(cmb_Ota.Font, FontStyle.Italic)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same normalising rule as OtaID. A non-Nothing value marks the DD combo bold.
    ''' </summary>
    Public Property DDID() As Object
        Get
            If f_DDID Is Nothing OrElse f_DDID Is System.DBNull.Value OrElse f_DDID.ToString = "" Then
                Return Nothing
            Else
                Return f_DDID
            End If
        End Get
        Set(ByVal Value As Object)
            f_DDID = Value
            If f_DDID Is Nothing Then
                cmb_DD.Font = New Font(cmb_Ota.Font, FontStyle.Regular)
            Else
                cmb_DD.Font = New Font(cmb_Ota.Font, FontStyle.Bold)
            End If

        End Set
    End Property


    Public Property NomosDescr() As String
        Get
            Return txt_NomosDescr.Text
        End Get
        Set(ByVal Value As String)
            txt_NomosDescr.Text = Value
        End Set
    End Property

    Public Property OtaName() As String
        Get
            Return cmb_Ota.Text
        End Get
        Set(ByVal Value As String)
            cmb_Ota.Text = Value
        End Set
    End Property

    Public Property DDName() As String
        Get
            Return cmb_DD.Text
        End Get
        Set(ByVal Value As String)
            cmb_DD.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads only cmb_Ota. The setter also disables the three buttons and swaps the
    ''' backgrounds between Control grey and Window colour.
    ''' </summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return cmb_Ota.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            cmb_Ota.ReadOnly = value
            cmb_DD.ReadOnly = value
            txt_NomosDescr.ReadOnly = value
            cmb_Ota.ButtonEnabled = Not value
            cmb_DD.ButtonEnabled = Not value
            txt_NomosDescr.ButtonEnabled = Not value
            If value = True Then
                cmb_Ota.BackColor = System.Drawing.SystemColors.Control
                cmb_DD.BackColor = System.Drawing.SystemColors.Control
                txt_NomosDescr.BackColor = System.Drawing.SystemColors.Control
            Else
                cmb_Ota.BackColor = System.Drawing.SystemColors.Window
                cmb_DD.BackColor = System.Drawing.SystemColors.Window
                txt_NomosDescr.BackColor = System.Drawing.SystemColors.Window
            End If
        End Set
    End Property

    Public Sub Init()
    End Sub

    Private Sub cmb_Ota_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Ota.ButtonClick
        ' Needed because the Enter-key handler calls this directly, bypassing any button state.
        If cmb_Ota.ReadOnly Then Exit Sub

        Dim f As New frm_LookUpOta
        ' The current combo text and description seed the dialog's search.
        f.Init("", cmb_Ota.Text, txt_NomosDescr.Text)

        f.ShowDialog(Me.ParentForm)
        If f.DialogResult = System.Windows.Forms.DialogResult.OK Then
            ' The name must be set first, since its TextChanged handler clears OtaID and
            ' NomosDescr. The ID and description are assigned afterwards so they survive.
            OtaName = f.RetOtaDescr
            cmb_Ota.SelectAll()
            OtaID = f.RetOtaID
            NomosDescr = f.RetNomosDescr
            Try
                ' A new Ota invalidates the DD. Clearing the text also resets DDID through
                ' TextChanged, and any exception while focusing is ignored.
                cmb_DD.Text = ""
                DDID = Nothing
                cmb_DD.SelectAll()
                cmb_DD.Focus()
            Catch ex As Exception

            End Try
        End If
        f.Dispose()
    End Sub

    Private Sub cmb_DD_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_DD.ButtonClick
        If cmb_DD.ReadOnly Then Exit Sub

        Dim f As New frm_LookUpDD
        ' OtaID is Nothing here when the Ota name was typed rather than looked up.
        f.Init(OtaID, cmb_Ota.Text, cmb_DD.Text)
        f.ShowDialog(Me.ParentForm)
        If f.DialogResult = System.Windows.Forms.DialogResult.OK Then
            ' As with the Ota, the name is set before the ID, because DD TextChanged clears DDID.
            DDName = f.RetDDDescr
            cmb_DD.SelectAll()
            DDID = f.RetDDID
        End If
        f.Dispose()
    End Sub

    Private Sub cmb_Ota_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmb_Ota.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter opens the lookup instead of reaching the combo.
            e.Handled = True
            cmb_Ota_ButtonClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub cmb_Ota_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Ota.KeyPress
        ' This stops the carriage-return character that follows Enter from being processed.
        If e.KeyChar = vbCr Then e.Handled = True
    End Sub

    Private Sub cmb_DD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmb_DD.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            cmb_DD_ButtonClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub cmb_DD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_DD.KeyPress
        If e.KeyChar = vbCr Then e.Handled = True

    End Sub

    Private Sub cmb_Ota_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Ota.TextChanged
        ' Any edit unbinds the Ota, so a typed name carries no ID or description until a lookup
        ' sets them again.
        OtaID = Nothing
        NomosDescr = Nothing
    End Sub

    Private Sub cmb_DD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_DD.TextChanged
        DDID = Nothing
    End Sub

    Public Sub ResizeControls()
        ' Both combos are stacked at full control width, with the DD combo one pixel below the Ota
        ' combo. txt_NomosDescr is not positioned here.
        cmb_Ota.SetBounds(0, 0, Me.Width, cmb_Ota.Height)
        cmb_DD.SetBounds(0, cmb_Ota.Height + 1, Me.Width, cmb_DD.Height)
    End Sub


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' The layout is redone on every paint so that width changes take effect.
        ResizeControls()
    End Sub
End Class
