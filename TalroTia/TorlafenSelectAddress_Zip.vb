' Edits an address: a road box with a lookup button, plus text boxes for number, city, Nomos,
' country and zip. The button, or Enter in the road, city or Nomos box, opens a modal road lookup
' seeded with the current road, city and Nomos texts. On OK, road, city, Nomos and zip come back
' from the form, and country is set to a fixed string. Each Addr property reads or writes one box,
' and ReadOnly locks all six boxes together.
Option Strict Off
Option Explicit On 

Imports System.Windows.Forms
Imports System.Drawing
Partial Public Class TorlafenSelectAddress_Zip
    Inherits System.Windows.Forms.UserControl

    Public f_AddrRoad As Object
    Public f_AddrNo As Object
    Public f_AddrZip As Object
    Public f_AddrCity As Object
    Public f_AddrNomos As Object
    Public f_AddrCountry As Object

    Dim tp As New ToolTip


    Public Property AddrRoad() As String
        Get
            Return Me.cmb_AddrRoad.Text
        End Get
        Set(ByVal Value As String)
            Dim p As Integer
            ' Same rough fit estimate as the parameter box. A 120-pixel box gives 21 (15 + 6), so
            ' only a road value longer than 21 characters gets a tooltip.
            p = cmb_AddrRoad.TextBox.Width / 8 + 6
            Me.cmb_AddrRoad.Text = Value
            If Not Value Is Nothing Then
                If Value <> "" And p < Value.Length Then
                    tp.SetToolTip(cmb_AddrRoad.TextBox, Value)
                Else
                    tp.RemoveAll()
                End If
            Else
                tp.RemoveAll()
            End If
        End Set
    End Property


    Public Property [ReadOnly]() As Boolean
        Get
            ' The road box alone reports the read-only state, which matches the others because the
            ' setter always sets all six together.
            Return Me.cmb_AddrRoad.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            Me.cmb_AddrRoad.ReadOnly = Value
            cmb_AddrRoad.ButtonEnabled = Not Value
            txt_AddrCity.ReadOnly = Value
            txt_AddrNo.ReadOnly = Value
            txt_AddrCountry.ReadOnly = Value
            txt_AddrNomos.ReadOnly = Value
            txt_AddrZip.ReadOnly = Value
            ' Only the road box's background is set here. The text boxes are only switched to
            ' read-only.
            If Value Then
                cmb_AddrRoad.BackColor = SystemColors.Control
            Else
                cmb_AddrRoad.BackColor = SystemColors.Window
            End If
        End Set
    End Property

    Public Property AddrNo() As String
        Get
            Return txt_AddrNo.Text
        End Get
        Set(ByVal Value As String)
            txt_AddrNo.Text = Value
        End Set
    End Property

    Public Property AddrCity() As String
        Get
            Return Me.txt_AddrCity.Text
        End Get
        Set(ByVal Value As String)
            Me.txt_AddrCity.Text = Value
        End Set
    End Property

    Public Property AddrNomos() As String
        Get
            Return txt_AddrNomos.Text
        End Get
        Set(ByVal Value As String)
            txt_AddrNomos.Text = Value
        End Set
    End Property

    Public Property AddrCountry() As String
        Get
            Return txt_AddrCountry.Text
        End Get
        Set(ByVal Value As String)
            txt_AddrCountry.Text = Value
        End Set
    End Property

    Public Property AddrZip() As String
        Get
            Return Me.txt_AddrZip.Text
        End Get
        Set(ByVal Value As String)
            Me.txt_AddrZip.Text = Value
        End Set
    End Property

    Private Sub cmb_AddrRoad_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_AddrRoad.ButtonClick
        ' Needed because the Enter handlers below call this directly, bypassing the disabled
        ' button.
        If cmb_AddrRoad.ReadOnly Then Exit Sub
        Dim frm As New frm_LookUpAddrRoad
        frm.Init(cmb_AddrRoad.Text, txt_AddrCity.Text, txt_AddrNomos.Text)
        frm.ShowDialog(Me.ParentForm)
        If frm.DialogResult = DialogResult.OK Then
            ' Results go through the properties, so the road value also gets the tooltip check.
            ' Country is not taken from the form; it is overwritten with a fixed string, replacing
            ' anything typed there. SelectAll and Focus leave the new road selected in the road
            ' box.
            AddrRoad = frm.retStreet
            AddrCity = frm.retCity
            AddrNomos = frm.retNomos
            AddrCountry = "ΕΛΛΑΔΑ"
            AddrZip = frm.retZip
            cmb_AddrRoad.SelectAll()
            cmb_AddrRoad.Focus()
        End If
        frm.Dispose()
    End Sub

    Private Sub cmb_AddrRoad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmb_AddrRoad.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            cmb_AddrRoad_ButtonClick(Nothing, Nothing)
        End If

    End Sub

    Private Sub cmb_AddrRoad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_AddrRoad.KeyPress

        ' Swallows the carriage return after Enter, which KeyDown has already turned into a
        ' lookup.
        If e.KeyChar = vbCr Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter in the city box also starts the road lookup. The city text goes to Init along with the
    ''' road and Nomos texts.
    ''' </summary>
    Private Sub txt_AddrCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_AddrCity.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            cmb_AddrRoad_ButtonClick(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the Nomos box behaves the same way, passing its text as the third Init argument.
    ''' </summary>
    Private Sub txt_AddrNomos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_AddrNomos.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            cmb_AddrRoad_ButtonClick(Nothing, Nothing)
        End If
    End Sub

End Class
