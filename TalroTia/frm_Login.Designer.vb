<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Login
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbl_UserName As System.Windows.Forms.Label
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents lbl_UserPass As System.Windows.Forms.Label
    Friend WithEvents txt_UserPass As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents bt_OK As System.Windows.Forms.Button
    Friend WithEvents bt_Cancel As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.lbl_UserName = New System.Windows.Forms.Label
        Me.txt_UserName = New System.Windows.Forms.TextBox
        Me.lbl_UserPass = New System.Windows.Forms.Label
        Me.txt_UserPass = New System.Windows.Forms.TextBox
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.bt_OK = New System.Windows.Forms.Button
        Me.bt_Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lbl_UserName.Location = New System.Drawing.Point(12, 15)
        Me.lbl_UserName.Size = New System.Drawing.Size(110, 20)
        Me.lbl_UserName.Text = "Όνομα Χρήστη"
        Me.txt_UserName.Location = New System.Drawing.Point(128, 12)
        Me.txt_UserName.Size = New System.Drawing.Size(160, 20)
        Me.lbl_UserPass.Location = New System.Drawing.Point(12, 43)
        Me.lbl_UserPass.Size = New System.Drawing.Size(110, 20)
        Me.lbl_UserPass.Text = "Κωδικός"
        Me.txt_UserPass.Location = New System.Drawing.Point(128, 40)
        Me.txt_UserPass.Size = New System.Drawing.Size(160, 20)
        Me.txt_UserPass.PasswordChar = "*"c
        Me.lbl_Message.ForeColor = System.Drawing.Color.Red
        Me.lbl_Message.Location = New System.Drawing.Point(12, 68)
        Me.lbl_Message.Size = New System.Drawing.Size(276, 20)
        Me.bt_OK.Location = New System.Drawing.Point(128, 92)
        Me.bt_OK.Size = New System.Drawing.Size(76, 24)
        Me.bt_OK.Text = "OK"
        Me.bt_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bt_Cancel.Location = New System.Drawing.Point(212, 92)
        Me.bt_Cancel.Size = New System.Drawing.Size(76, 24)
        Me.bt_Cancel.Text = "Ακύρωση"
        Me.AcceptButton = Me.bt_OK
        Me.CancelButton = Me.bt_Cancel
        Me.ClientSize = New System.Drawing.Size(300, 128)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbl_UserName, Me.txt_UserName, Me.lbl_UserPass, Me.txt_UserPass, Me.lbl_Message, Me.bt_OK, Me.bt_Cancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Είσοδος Χρήστη"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
