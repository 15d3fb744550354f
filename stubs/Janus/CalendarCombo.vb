' Stand-in for the Janus CalendarCombo: a Windows Forms DateTimePicker that can also be empty
' (BindableValue is then DBNull.Value; Delete or Backspace empties it when Nullable) and can be read-only.

Namespace Janus.Windows.CalendarCombo

    ''' <summary>Custom shows CustomFormat; the designers also write Custom as CType(4, DateFormat).
    ''' MonthName shows the month's name.</summary>
    Public Enum DateFormat
        Custom = 4
        MonthName = 5
    End Enum

    Public Enum EditStyle
        DropDown = 0
    End Enum

    Public Enum VisualStyle
        Office2003 = 0
    End Enum

    Public Enum BorderStyle
        [Default] = 0
    End Enum

    ''' <summary>Look settings of the drop-down calendar; kept.</summary>
    Public Class DropDownCalendarSettings
        Public Property Location As Point
        Public Property Name As String = ""
        Public Property Size As Size
        Public Property TabIndex As Integer
        Public Property VisualStyle As VisualStyle
    End Class

    Public Class CalendarCombo
        Inherits DateTimePicker

        Private m_IsEmpty As Boolean
        Private m_Setting As Boolean
        Private m_Raised As Boolean
        Private m_ReadOnly As Boolean
        Private m_Reverting As Boolean
        Private m_LastValue As Date = MyBase.Value
        Private m_DateFormat As DateFormat
        Private m_CustomFormat As String = ""

        Public Property Nullable As Boolean

        ' Looks only: kept.
        Public Property ShowNullButton As Boolean
        Public Property NullButtonText As String = ""
        Public Property ShowTodayButton As Boolean
        Public Property TodayButtonText As String = ""
        Public Property EditStyle As EditStyle
        Public Property BorderStyle As BorderStyle
        Public ReadOnly Property DropDownCalendar As New DropDownCalendarSettings

        Public Property DateFormat As DateFormat
            Get
                Return m_DateFormat
            End Get
            Set(ByVal value As DateFormat)
                m_DateFormat = value
                ApplyFormat()
            End Set
        End Property

        Public Shadows Property CustomFormat As String
            Get
                Return m_CustomFormat
            End Get
            Set(ByVal value As String)
                m_CustomFormat = value
                ApplyFormat()
            End Set
        End Property

        Private Sub ApplyFormat()
            If m_IsEmpty Then
                MyBase.Format = DateTimePickerFormat.Custom
                MyBase.CustomFormat = " "
            ElseIf m_DateFormat = DateFormat.Custom OrElse m_DateFormat = DateFormat.MonthName Then
                MyBase.Format = DateTimePickerFormat.Custom
                If m_CustomFormat <> "" Then
                    MyBase.CustomFormat = m_CustomFormat
                ElseIf m_DateFormat = DateFormat.MonthName Then
                    MyBase.CustomFormat = "MMMM"
                Else
                    MyBase.CustomFormat = Nothing
                End If
            Else
                ' Every other DateFormat value shows the short date here, including values cast
                ' from numbers this enum does not name, whereas the Janus control draws its own
                ' format for each of its DateFormat values.
                MyBase.Format = DateTimePickerFormat.Short
            End If
        End Sub

        Public Shadows Property Value As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Date)
                SetDate(value)
            End Set
        End Property

        ''' <summary>The date, or DBNull.Value when empty. Nothing or DBNull.Value empties it.</summary>
        Public Property BindableValue As Object
            Get
                If m_IsEmpty Then Return DBNull.Value
                Return MyBase.Value
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse value Is DBNull.Value Then
                    SetEmpty()
                Else
                    SetDate(CDate(value))
                End If
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return m_ReadOnly
            End Get
            Set(ByVal value As Boolean)
                m_ReadOnly = value
            End Set
        End Property

        Private Sub SetDate(ByVal d As Date)
            Dim wasEmpty As Boolean = m_IsEmpty
            m_IsEmpty = False
            ApplyFormat()
            m_Raised = False
            m_Setting = True
            Try
                MyBase.Value = d
            Finally
                m_Setting = False
            End Try
            If wasEmpty AndAlso Not m_Raised Then OnValueChanged(EventArgs.Empty)
        End Sub

        Private Sub SetEmpty()
            If m_IsEmpty Then Return
            m_IsEmpty = True
            ApplyFormat()
            m_Setting = True
            Try
                OnValueChanged(EventArgs.Empty)
            Finally
                m_Setting = False
            End Try
        End Sub

        ''' <summary>A date the user picks fills an empty combo; a read-only combo takes its old date back.</summary>
        Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
            If m_Reverting Then Return
            If Not m_Setting Then
                If m_ReadOnly Then
                    m_Reverting = True
                    MyBase.Value = m_LastValue
                    m_Reverting = False
                    Return
                End If
                If m_IsEmpty Then
                    m_IsEmpty = False
                    ApplyFormat()
                End If
            End If
            m_LastValue = MyBase.Value
            m_Raised = True
            MyBase.OnValueChanged(eventargs)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If Nullable AndAlso Not m_ReadOnly AndAlso (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) Then
                SetEmpty()
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

    End Class

End Namespace
