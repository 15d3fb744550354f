<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Torlafen_Gardetro
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents bt_Gen As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Death As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Wed As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Ekth As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents bt_CleanFilter As Janus.Windows.EditControls.UIButton
    Friend WithEvents Day_C As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents Month_dt As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Year_C As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents bt_Today As Janus.Windows.EditControls.UIButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiButton1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Torlafen_Gardetro))
        Me.bt_Gen = New Janus.Windows.EditControls.UIButton
        Me.bt_Death = New Janus.Windows.EditControls.UIButton
        Me.bt_Wed = New Janus.Windows.EditControls.UIButton
        Me.bt_Ekth = New Janus.Windows.EditControls.UIButton
        Me.Day_C = New Janus.Windows.GridEX.EditControls.IntegerUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Month_dt = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Year_C = New Janus.Windows.GridEX.EditControls.IntegerUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.bt_CleanFilter = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.bt_Today = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiButton1 = New Janus.Windows.EditControls.UIButton
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bt_Gen
        '
        Me.bt_Gen.Location = New System.Drawing.Point(28, 128)
        Me.bt_Gen.Name = "bt_Gen"
        Me.bt_Gen.Size = New System.Drawing.Size(80, 40)
        Me.bt_Gen.TabIndex = 0
        Me.bt_Gen.Text = "Γεννήσεις"
        '
        'bt_Death
        '
        Me.bt_Death.Location = New System.Drawing.Point(116, 128)
        Me.bt_Death.Name = "bt_Death"
        Me.bt_Death.Size = New System.Drawing.Size(80, 40)
        Me.bt_Death.TabIndex = 0
        Me.bt_Death.Text = "Θάνατοι"
        '
        'bt_Wed
        '
        Me.bt_Wed.Location = New System.Drawing.Point(204, 128)
        Me.bt_Wed.Name = "bt_Wed"
        Me.bt_Wed.Size = New System.Drawing.Size(80, 40)
        Me.bt_Wed.TabIndex = 0
        Me.bt_Wed.Text = "Γάμοι"
        '
        'bt_Ekth
        '
        Me.bt_Ekth.Location = New System.Drawing.Point(292, 128)
        Me.bt_Ekth.Name = "bt_Ekth"
        Me.bt_Ekth.Size = New System.Drawing.Size(80, 40)
        Me.bt_Ekth.TabIndex = 0
        Me.bt_Ekth.Text = "Εκθέσεις"
        '
        'Day_C
        '
        Me.Day_C.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.Day_C.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.Day_C.Location = New System.Drawing.Point(80, 20)
        Me.Day_C.Maximum = 31
        Me.Day_C.Minimum = 1
        Me.Day_C.Name = "Day_C"
        Me.Day_C.NullBehavior = Janus.Windows.GridEX.NumericEditNullBehavior.EmptyString
        Me.Day_C.Size = New System.Drawing.Size(48, 20)
        Me.Day_C.TabIndex = 2
        Me.Day_C.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.Day_C.Value = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 24)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Ημέρα"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Month_dt
        '
        Me.Month_dt.CustomFormat = "MMMM"
        Me.Month_dt.DateFormat = Janus.Windows.CalendarCombo.DateFormat.MonthName
        Me.Month_dt.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.Month_dt.DropDownCalendar.Name = ""
        Me.Month_dt.DropDownCalendar.Size = New System.Drawing.Size(164, 167)
        Me.Month_dt.DropDownCalendar.TabIndex = 0
        Me.Month_dt.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.Month_dt.Location = New System.Drawing.Point(204, 20)
        Me.Month_dt.Name = "Month_dt"
        Me.Month_dt.Nullable = True
        Me.Month_dt.NullButtonText = "Κενή"
        Me.Month_dt.Size = New System.Drawing.Size(120, 20)
        Me.Month_dt.TabIndex = 4
        Me.Month_dt.TodayButtonText = "Σήμερα"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(156, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Μήνας"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Year_C
        '
        Me.Year_C.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.Year_C.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.Year_C.Location = New System.Drawing.Point(396, 20)
        Me.Year_C.Maximum = 2300
        Me.Year_C.Minimum = 1880
        Me.Year_C.Name = "Year_C"
        Me.Year_C.NullBehavior = Janus.Windows.GridEX.NumericEditNullBehavior.EmptyString
        Me.Year_C.Size = New System.Drawing.Size(56, 20)
        Me.Year_C.TabIndex = 2
        Me.Year_C.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.Year_C.Value = 2008
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(348, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 24)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Έτος"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_CleanFilter
        '
        Me.bt_CleanFilter.Location = New System.Drawing.Point(404, 64)
        Me.bt_CleanFilter.Name = "bt_CleanFilter"
        Me.bt_CleanFilter.Size = New System.Drawing.Size(88, 24)
        Me.bt_CleanFilter.TabIndex = 0
        Me.bt_CleanFilter.Text = "Καθαρισμός"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.GroupBox1)
        Me.UiGroupBox1.Controls.Add(Me.bt_CleanFilter)
        Me.UiGroupBox1.Controls.Add(Me.Day_C)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.Month_dt)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.Year_C)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.bt_Today)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 20)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(512, 96)
        Me.UiGroupBox1.TabIndex = 5
        Me.UiGroupBox1.Text = "Κριτήρια"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(4, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 3)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'bt_Today
        '
        Me.bt_Today.Location = New System.Drawing.Point(20, 64)
        Me.bt_Today.Name = "bt_Today"
        Me.bt_Today.Size = New System.Drawing.Size(88, 24)
        Me.bt_Today.TabIndex = 0
        Me.bt_Today.Text = "Σήμερα"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.bt_Gen)
        Me.UiGroupBox2.Controls.Add(Me.bt_Ekth)
        Me.UiGroupBox2.Controls.Add(Me.bt_Wed)
        Me.UiGroupBox2.Controls.Add(Me.bt_Death)
        Me.UiGroupBox2.Controls.Add(Me.UiGroupBox1)
        Me.UiGroupBox2.Controls.Add(Me.UiButton1)
        Me.UiGroupBox2.Location = New System.Drawing.Point(16, 12)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(528, 180)
        Me.UiGroupBox2.TabIndex = 6
        Me.UiGroupBox2.Text = "Αναζήτηση"
        '
        'UiButton1
        '
        Me.UiButton1.Location = New System.Drawing.Point(412, 128)
        Me.UiButton1.Name = "UiButton1"
        Me.UiButton1.Size = New System.Drawing.Size(88, 40)
        Me.UiButton1.TabIndex = 0
        Me.UiButton1.Text = "Πλήρης"
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.GridEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
          Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(16, 204)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(528, 168)
        Me.GridEX1.TabIndex = 7
        '
        'frm_Torlafen_Gardetro
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(560, 382)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Torlafen_Gardetro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ΛΗΞΙΑΡΧΕΙΟ"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
