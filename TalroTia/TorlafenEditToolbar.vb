' A record-editing toolbar control that turns each button click into one ButtonClick event
' carrying a ButtonTag value, so the host form handles all buttons in one handler. The Show flags
' decide which buttons are visible: each setter stores its flag and then calls Init, which
' reapplies every flag at once. The Enabled properties read and write the buttons' Enabled state
' directly, with no backing field. CurrentRecord and TotalRec drive the position label, and
' TotalRec must be set before CurrentRecord because only the CurrentRecord setter rewrites the
' label.
Imports System.Windows.Forms.Form
Imports System.Drawing.Bitmap
Imports System.Windows.Forms.UserControl
Imports TalroTia.API
Public Class TorlafenEditToolbar

    'Public Events

    Public Shadows Event ButtonClick(ByVal CloseTag As ButtonTag)

    'Private Declarations
    Private _ShowNew As Boolean
    Private _ShowEdit As Boolean
    Private _ShowDelete As Boolean
    Private _ShowNavigation As Boolean
    Private _ShowClose As Boolean
    Private _ShowSave As Boolean
    Private _ShowPrint As Boolean
    Private _ShowHelp As Boolean

    ''' <summary>
    ''' CurrentRecord is held zero-based, and -1 means no current record. _TotalRec is shown as a
    ''' plain count and also starts at -1 until TotalRec is assigned.
    ''' </summary>
    Private _Rec As Integer = -1
    Private _TotalRec As Integer = -1

    'Constructor
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Properties
    Public Property ShowNew() As Boolean
        Get
            Return _ShowNew
        End Get
        Set(ByVal value As Boolean)
            _ShowNew = value
            ' Init sets Visible on all the buttons it manages, not only this one, so the order in
            ' which the flags are set does not change the final result.
            Init()
        End Set
    End Property
    Public Property ShowEdit() As Boolean
        Get
            Return _ShowEdit
        End Get
        Set(ByVal value As Boolean)
            _ShowEdit = value
            Init()
        End Set
    End Property
    Public Property ShowDelete() As Boolean
        Get
            Return _ShowDelete
        End Get
        Set(ByVal value As Boolean)
            _ShowDelete = value
            Init()
        End Set
    End Property
    Public Property ShowNavigation() As Boolean
        Get
            Return _ShowNavigation
        End Get
        Set(ByVal value As Boolean)
            _ShowNavigation = value
            Init()
        End Set
    End Property
    Public Property ShowHelp() As Boolean
        Get
            Return _ShowHelp
        End Get
        Set(ByVal value As Boolean)
            _ShowHelp = value
            Init()
        End Set
    End Property
    Public Property ShowClose() As Boolean
        Get
            Return _ShowClose
        End Get
        Set(ByVal value As Boolean)
            _ShowClose = value
            Init()
        End Set
    End Property
    Public Property ShowPrint() As Boolean
        Get
            Return _ShowPrint
        End Get
        Set(ByVal value As Boolean)
            _ShowPrint = value
            Init()
        End Set
    End Property
    Public Property ShowSave() As Boolean
        Get
            Return _ShowSave
        End Get
        Set(ByVal value As Boolean)
            _ShowSave = value
            Init()
        End Set
    End Property

    ''' <summary>
    ''' The Enabled properties have no backing field. Their state lives on the buttons themselves,
    ''' so a value set here stays independent of the button's visibility.
    ''' </summary>
    Public Property NewEnabled() As Boolean
        Get
            Return bt_New.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_New.Enabled = value
        End Set
    End Property

    Public Property EditEnabled() As Boolean
        Get
            Return bt_Edit.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Edit.Enabled = value
        End Set
    End Property

    Public Property DeleteEnabled() As Boolean
        Get
            Return bt_Delete.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Delete.Enabled = value
        End Set
    End Property
    Public Property FirstEnabled() As Boolean
        Get
            Return bt_First.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_First.Enabled = value
        End Set
    End Property
    Public Property LastEnabled() As Boolean
        Get
            Return bt_Last.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Last.Enabled = value
        End Set
    End Property
    Public Property NextEnabled() As Boolean
        Get
            Return bt_Next.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Next.Enabled = value
        End Set
    End Property
    Public Property PreviousEnabled() As Boolean
        Get
            Return bt_Previous.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Previous.Enabled = value
        End Set
    End Property
    Public Property SaveEnabled() As Boolean
        Get
            Return bt_Save.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Save.Enabled = value
        End Set
    End Property
    Public Property CloseEnabled() As Boolean
        Get
            Return bt_Close.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Close.Enabled = value
        End Set
    End Property
    Public Property PrintEnabled() As Boolean
        Get
            Return bt_Print.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Print.Enabled = value
        End Set
    End Property
    Public Property HelpEnabled() As Boolean
        Get
            Return bt_Help.Enabled
        End Get
        Set(ByVal value As Boolean)
            bt_Help.Enabled = value
        End Set
    End Property

    Public Property CurrentRecord() As Integer
        Get
            Return _Rec
        End Get
        Set(ByVal value As Integer)
            ' Setting -1 clears the label. Any other value is shown one-based against the stored
            ' total; for example, _Rec = 0 with _TotalRec = 5 shows "1/5".
            _Rec = value
            If _Rec = -1 Then
                Me.lbl_Rec.Text = ""
            Else
                ' The total is read at this moment, so a later change to TotalRec does not appear
                ' until CurrentRecord is assigned again.
                Me.lbl_Rec.Text = _Rec + 1 & "/" & _TotalRec

            End If
        End Set
    End Property

    Public Property TotalRec() As Integer
        Get
            Return _TotalRec
        End Get
        Set(ByVal value As Integer)
            ' Only the field is stored here and the label is left unchanged, so assign
            ' CurrentRecord afterwards to show the new total.
            _TotalRec = value
        End Set
    End Property

    'Private Functions
    Private Sub Init()
        ' Each Visible value comes from its Show property. bt_Search is not among the buttons set
        ' here, so its visibility stays as designed.
        bt_New.Visible = ShowNew
        bt_Edit.Visible = ShowEdit
        bt_Delete.Visible = ShowDelete

        ' The four navigation buttons share the single ShowNavigation flag and are always shown or
        ' hidden together.
        bt_First.Visible = ShowNavigation
        bt_Last.Visible = ShowNavigation
        bt_Previous.Visible = ShowNavigation
        bt_Next.Visible = ShowNavigation

        bt_Save.Visible = ShowSave
        bt_Close.Visible = ShowClose
        bt_Print.Visible = ShowPrint
        bt_Help.Visible = ShowHelp

    End Sub

    'Button Click Functions

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        ' Each click handler raises the shared event with its own tag and does nothing else. Any
        ' action and any check of the Enabled state happen in the host's handler.
        RaiseEvent ButtonClick(ButtonTag.tagClose)
    End Sub

    Private Sub bt_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_New.Click
        RaiseEvent ButtonClick(ButtonTag.tagNew)
    End Sub

    Private Sub bt_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Edit.Click
        RaiseEvent ButtonClick(ButtonTag.tagEdit)
    End Sub

    Private Sub bt_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Delete.Click
        RaiseEvent ButtonClick(ButtonTag.tagDelete)
    End Sub

    Private Sub bt_First_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_First.Click
        RaiseEvent ButtonClick(ButtonTag.tagFirst)

    End Sub

    Private Sub bt_Previous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Previous.Click
        RaiseEvent ButtonClick(ButtonTag.tagPrevious)
    End Sub

    Private Sub bt_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Next.Click
        RaiseEvent ButtonClick(ButtonTag.tagNext)
    End Sub

    Private Sub bt_Last_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Last.Click
        RaiseEvent ButtonClick(ButtonTag.tagLast)
    End Sub

    Private Sub bt_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Save.Click
        RaiseEvent ButtonClick(ButtonTag.tagSave)
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        RaiseEvent ButtonClick(ButtonTag.tagPrint)
    End Sub

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ' The search button raises tagSearch through the same event, even though it has no Show or
        ' Enabled property.
        RaiseEvent ButtonClick(ButtonTag.tagSearch)

    End Sub

    Private Sub bt_Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Help.Click
        RaiseEvent ButtonClick(ButtonTag.tagHelp)

    End Sub

    Public Sub ResizeControls()
        ' The control is moved to the top-left corner of its parent while its current width and
        ' height are kept.
        Me.SetBounds(0, 0, Me.Width, Me.Height)
    End Sub


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The base paint runs first. The bounds are then reset on every repaint, so any other
        ' Location given to the toolbar is overridden the next time it paints.
        MyBase.OnPaint(e)
        ResizeControls()
    End Sub

End Class
