Partial Class frm_EditAction

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_ActionID As System.Windows.Forms.TextBox
    Friend WithEvents txt_ActionDescr As System.Windows.Forms.TextBox
    Friend WithEvents cmb_Application As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents txt_ActionDateIn As Janus.Windows.CalendarCombo.CalendarCombo

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_EditAction))
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_ActionID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_ActionDescr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_ActionDateIn = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cmb_Application = New Janus.Windows.EditControls.UIComboBox()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        Me.ImageList1.Images.SetKeyName(13, "")
        Me.ImageList1.Images.SetKeyName(14, "")
        Me.ImageList1.Images.SetKeyName(15, "")
        Me.ImageList1.Images.SetKeyName(16, "")
        Me.ImageList1.Images.SetKeyName(17, "")
        '
        'Toolbar1
        '
        Me.Toolbar1.Size = New System.Drawing.Size(498, 36)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(60, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Κωδικός"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ActionID
        '
        Me.txt_ActionID.Location = New System.Drawing.Point(112, 44)
        Me.txt_ActionID.Name = "txt_ActionID"
        Me.txt_ActionID.Size = New System.Drawing.Size(64, 21)
        Me.txt_ActionID.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ονομασία"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ActionDescr
        '
        Me.txt_ActionDescr.Location = New System.Drawing.Point(112, 72)
        Me.txt_ActionDescr.Name = "txt_ActionDescr"
        Me.txt_ActionDescr.Size = New System.Drawing.Size(204, 21)
        Me.txt_ActionDescr.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Εφαρμογή"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Ημερομηνία"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ActionDateIn
        '
        Me.txt_ActionDateIn.CustomFormat = "dd/MM/yyyy"
        Me.txt_ActionDateIn.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        '
        'txt_ActionDateIn.DropDownCalendar
        '
        Me.txt_ActionDateIn.DropDownCalendar.Location = New System.Drawing.Point(0, 0)
        Me.txt_ActionDateIn.DropDownCalendar.Name = ""
        Me.txt_ActionDateIn.DropDownCalendar.Size = New System.Drawing.Size(164, 167)
        Me.txt_ActionDateIn.DropDownCalendar.TabIndex = 0
        Me.txt_ActionDateIn.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2003
        Me.txt_ActionDateIn.Location = New System.Drawing.Point(112, 124)
        Me.txt_ActionDateIn.Name = "txt_ActionDateIn"
        Me.txt_ActionDateIn.NullButtonText = "Κενή"
        Me.txt_ActionDateIn.ShowNullButton = True
        Me.txt_ActionDateIn.Size = New System.Drawing.Size(104, 21)
        Me.txt_ActionDateIn.TabIndex = 8
        Me.txt_ActionDateIn.TodayButtonText = "Σήμερα"
        '
        'cmb_Application
        '
        Me.cmb_Application.Location = New System.Drawing.Point(112, 96)
        Me.cmb_Application.Name = "cmb_Application"
        Me.cmb_Application.Size = New System.Drawing.Size(204, 21)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Application.StringFormat = StringFormat1
        Me.cmb_Application.TabIndex = 6
        Me.cmb_Application.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'frm_EditAction
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(498, 168)
        Me.Controls.Add(Me.cmb_Application)
        Me.Controls.Add(Me.txt_ActionDateIn)
        Me.Controls.Add(Me.txt_ActionDescr)
        Me.Controls.Add(Me.txt_ActionID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditAction"
        Me.Text = "Ενέργεια"
        Me.Controls.SetChildIndex(Me.Toolbar1, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.txt_ActionID, 0)
        Me.Controls.SetChildIndex(Me.txt_ActionDescr, 0)
        Me.Controls.SetChildIndex(Me.txt_ActionDateIn, 0)
        Me.Controls.SetChildIndex(Me.cmb_Application, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
