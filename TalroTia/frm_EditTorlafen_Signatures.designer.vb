Partial Class frm_EditTorlafen_Signatures
    Inherits TalroTia.frm_EditBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txt_S_Text As System.Windows.Forms.TextBox
    Friend WithEvents txt_Title As System.Windows.Forms.TextBox
    Friend WithEvents txt_ID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chk_Def As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_EditTorlafen_Signatures))
        Me.txt_S_Text = New System.Windows.Forms.TextBox
        Me.txt_Title = New System.Windows.Forms.TextBox
        Me.txt_ID = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chk_Def = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        '
        'Toolbar1
        '
        Me.Toolbar1.DeleteEnabled = False
        Me.Toolbar1.EditEnabled = False
        Me.Toolbar1.Name = "Toolbar1"
        Me.Toolbar1.NewEnabled = False
        Me.Toolbar1.Size = New System.Drawing.Size(436, 30)
        '
        'txt_S_Text
        '
        Me.txt_S_Text.AcceptsTab = True
        Me.txt_S_Text.Location = New System.Drawing.Point(16, 128)
        Me.txt_S_Text.Multiline = True
        Me.txt_S_Text.Name = "txt_S_Text"
        Me.txt_S_Text.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_S_Text.Size = New System.Drawing.Size(404, 276)
        Me.txt_S_Text.TabIndex = 12
        Me.txt_S_Text.Text = ""
        '
        'txt_Title
        '
        Me.txt_Title.Location = New System.Drawing.Point(64, 52)
        Me.txt_Title.Name = "txt_Title"
        Me.txt_Title.Size = New System.Drawing.Size(344, 21)
        Me.txt_Title.TabIndex = 1
        Me.txt_Title.Text = ""
        '
        'txt_ID
        '
        Me.txt_ID.Location = New System.Drawing.Point(360, 36)
        Me.txt_ID.Name = "txt_ID"
        Me.txt_ID.ReadOnly = True
        Me.txt_ID.Size = New System.Drawing.Size(68, 21)
        Me.txt_ID.TabIndex = 10
        Me.txt_ID.Text = ""
        Me.txt_ID.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 20)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Κείμενο"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Τίτλος"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_Def
        '
        Me.chk_Def.Location = New System.Drawing.Point(64, 84)
        Me.chk_Def.Name = "chk_Def"
        Me.chk_Def.Size = New System.Drawing.Size(200, 20)
        Me.chk_Def.TabIndex = 3
        Me.chk_Def.Text = "Προεπιλεγμένη"
        '
        'frm_EditTorlafen_Signatures
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(436, 416)
        Me.Controls.Add(Me.chk_Def)
        Me.Controls.Add(Me.txt_S_Text)
        Me.Controls.Add(Me.txt_Title)
        Me.Controls.Add(Me.txt_ID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(442, 448)
        Me.MinimizeBox = False
        Me.Name = "frm_EditTorlafen_Signatures"
        Me.Text = "Φόρμα Υπογραφής"
        Me.Controls.SetChildIndex(Me.Toolbar1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.txt_ID, 0)
        Me.Controls.SetChildIndex(Me.txt_Title, 0)
        Me.Controls.SetChildIndex(Me.txt_S_Text, 0)
        Me.Controls.SetChildIndex(Me.chk_Def, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
