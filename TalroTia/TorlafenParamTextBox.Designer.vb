<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TorlafenParamTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents EditBox1 As Janus.Windows.GridEX.EditControls.EditBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.EditBox1 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.SuspendLayout()
        '
        'EditBox1
        '
        Me.EditBox1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.EditBox1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.EditBox1.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.ForcedButtonAlways
        Me.EditBox1.Location = New System.Drawing.Point(24, 32)
        Me.EditBox1.Name = "EditBox1"
        Me.EditBox1.Size = New System.Drawing.Size(160, 20)
        Me.EditBox1.TabIndex = 0
        Me.EditBox1.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'UserControl1
        '
        Me.Controls.Add(Me.EditBox1)
        Me.Name = "UserControl1"
        Me.Size = New System.Drawing.Size(208, 88)
        Me.ResumeLayout(False)

    End Sub

End Class
