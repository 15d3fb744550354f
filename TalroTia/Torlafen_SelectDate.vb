' Wraps a Janus calendar combo in a user control, so forms can set its date format, buttons, null
' handling, edit and border style and bound value through this control's own properties. Each
' property reads or writes the inner combo directly and keeps no copy of its own. The combo's
' ValueChanged is passed on as this control's event, and every resize pins the control to a fixed
' height with the combo filling its width.
Imports Janus.Windows.CalendarCombo
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel

Public Class Torlafen_SelectDate
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "new events"
    ''' <summary>
    ''' Raised only from the inner combo's ValueChanged handler, so subscribers receive the combo,
    ''' not this control, as sender.
    ''' </summary>
    Public Event ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

    Public Property CustomFormat() As String
        Get
            Return CalendarCombo1.CustomFormat
        End Get
        Set(ByVal Value As String)
            CalendarCombo1.CustomFormat = Value
        End Set
    End Property
    Public Property DateFormat() As Janus.Windows.CalendarCombo.DateFormat
        Get
            Return CalendarCombo1.DateFormat
        End Get
        Set(ByVal Value As Janus.Windows.CalendarCombo.DateFormat)
            CalendarCombo1.DateFormat = Value
        End Set
    End Property
    Public Property ShowNullButton() As Boolean
        Get
            Return CalendarCombo1.ShowNullButton
        End Get
        Set(ByVal Value As Boolean)
            CalendarCombo1.ShowNullButton = Value
        End Set
    End Property
    Public Property ShowTodayButton() As Boolean
        Get
            Return CalendarCombo1.ShowTodayButton
        End Get
        Set(ByVal Value As Boolean)
            CalendarCombo1.ShowTodayButton = Value
        End Set
    End Property
    Public Property TodayButtonText() As String
        Get
            Return CalendarCombo1.TodayButtonText
        End Get
        Set(ByVal Value As String)
            CalendarCombo1.TodayButtonText = Value
        End Set
    End Property
    Public Property Nullable() As Boolean
        Get
            Return CalendarCombo1.Nullable
        End Get
        Set(ByVal Value As Boolean)
            CalendarCombo1.Nullable = Value
        End Set
    End Property
    Public Property NullButtonText() As String
        Get
            Return CalendarCombo1.NullButtonText
        End Get
        Set(ByVal Value As String)
            CalendarCombo1.NullButtonText = Value
        End Set
    End Property
    Public Property EditStyle() As Janus.Windows.CalendarCombo.EditStyle
        Get
            Return CalendarCombo1.EditStyle
        End Get
        Set(ByVal Value As Janus.Windows.CalendarCombo.EditStyle)
            CalendarCombo1.EditStyle = Value
        End Set
    End Property
    Public Property BorderStyle() As Janus.Windows.CalendarCombo.BorderStyle
        Get
            Return CalendarCombo1.BorderStyle
        End Get
        Set(ByVal Value As Janus.Windows.CalendarCombo.BorderStyle)
            CalendarCombo1.BorderStyle = Value
        End Set
    End Property
    ''' <summary>
    ''' Passes the combo's BindableValue through unchanged; this control adds no conversion or
    ''' validation of its own.
    ''' </summary>
    Public Property BindableValue() As Object
        Get
            Return CalendarCombo1.BindableValue
        End Get
        Set(ByVal Value As Object)
            CalendarCombo1.BindableValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Besides locking the combo, switches its background between the system Control and Window
    ''' colours so a read-only field looks greyed; a later direct BackColor change on the combo
    ''' would undo that cue.
    ''' </summary>
    Public Overloads Property [ReadOnly]() As Boolean
        Get
            Return CalendarCombo1.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            CalendarCombo1.ReadOnly = Value
            If Value Then
                CalendarCombo1.BackColor = System.Drawing.SystemColors.Control
            Else
                CalendarCombo1.BackColor = System.Drawing.SystemColors.Window
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds the control at 24 pixels high whatever size is requested, with a 20-pixel combo two
    ''' pixels narrower than the control, e.g. 150 wide gives a 148-wide combo.
    ''' </summary>
    Private Sub Torlafen_SelectDate_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Height = 24
        Me.CalendarCombo1.Width = Me.Width - 2
        Me.CalendarCombo1.Height = 20
    End Sub

    Private Sub CalendarCombo1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalendarCombo1.ValueChanged
        ' Forwards the combo's own sender and arguments as they are.
        RaiseEvent ValueChanged(sender, e)
    End Sub
End Class
