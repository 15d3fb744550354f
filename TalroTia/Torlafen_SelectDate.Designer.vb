<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Torlafen_SelectDate
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CalendarCombo1 As Janus.Windows.CalendarCombo.CalendarCombo

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Control Designer
    ' It can be modified using the Windows Control Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CalendarCombo1 = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.SuspendLayout()
        '
        'CalendarCombo1
        '
        Me.CalendarCombo1.CustomFormat = "dd/MM/yyyy"
        Me.CalendarCombo1.DateFormat = CType(4, Janus.Windows.CalendarCombo.DateFormat)
        Me.CalendarCombo1.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.CalendarCombo1.DropDownCalendar.Name = ""
        Me.CalendarCombo1.DropDownCalendar.Size = New System.Drawing.Size(164, 167)
        Me.CalendarCombo1.DropDownCalendar.TabIndex = 0
        Me.CalendarCombo1.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.CalendarCombo1.EditStyle = Janus.Windows.CalendarCombo.EditStyle.Dropdown
        Me.CalendarCombo1.Location = New System.Drawing.Point(1, 1)
        Me.CalendarCombo1.Name = "CalendarCombo1"
        Me.CalendarCombo1.Nullable = True
        Me.CalendarCombo1.NullButtonText = "Κενή"
        Me.CalendarCombo1.ShowNullButton = True
        Me.CalendarCombo1.Size = New System.Drawing.Size(112, 20)
        Me.CalendarCombo1.TabIndex = 0
        Me.CalendarCombo1.TodayButtonText = "Σήμερα"
        '
        'Torlafen_SelectDate
        '
        Me.Controls.Add(Me.CalendarCombo1)
        Me.Name = "Torlafen_SelectDate"
        Me.Size = New System.Drawing.Size(120, 24)
        Me.ResumeLayout(False)

    End Sub

End Class
