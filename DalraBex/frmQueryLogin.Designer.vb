<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryLogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_Password = New System.Windows.Forms.Label
        Me.txt_Password = New System.Windows.Forms.TextBox
        Me.btn_Ok = New System.Windows.Forms.Button
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Password
        '
        Me.lbl_Password.AutoSize = True
        Me.lbl_Password.Location = New System.Drawing.Point(15, 22)
        Me.lbl_Password.Text = "Password"
        Me.lbl_Password.Name = "lbl_Password"
        Me.lbl_Password.TabIndex = 0
        '
        'txt_Password
        '
        Me.txt_Password.Location = New System.Drawing.Point(90, 19)
        Me.txt_Password.Size = New System.Drawing.Size(190, 21)
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.TabIndex = 1
        '
        'btn_Ok
        '
        Me.btn_Ok.Location = New System.Drawing.Point(114, 62)
        Me.btn_Ok.Size = New System.Drawing.Size(80, 28)
        Me.btn_Ok.Text = "&OK"
        Me.btn_Ok.UseVisualStyleBackColor = True
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.TabIndex = 2
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(200, 62)
        Me.btn_Cancel.Size = New System.Drawing.Size(80, 28)
        Me.btn_Cancel.Text = "&Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.TabIndex = 3
        '
        'frmQueryLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 110)
        Me.Controls.Add(Me.lbl_Password)
        Me.Controls.Add(Me.txt_Password)
        Me.Controls.Add(Me.btn_Ok)
        Me.Controls.Add(Me.btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.btn_Ok
        Me.CancelButton = Me.btn_Cancel
        Me.Name = "frmQueryLogin"
        Me.Text = "Query Analyzer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Password As System.Windows.Forms.Label
    Friend WithEvents txt_Password As System.Windows.Forms.TextBox
    Friend WithEvents btn_Ok As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
