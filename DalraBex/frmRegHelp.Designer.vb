<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegHelp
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
        Me.lbl_Help = New System.Windows.Forms.Label
        Me.chk_DontShow = New System.Windows.Forms.CheckBox
        Me.btn_Ok = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Help
        '
        Me.lbl_Help.Location = New System.Drawing.Point(15, 15)
        Me.lbl_Help.Size = New System.Drawing.Size(430, 170)
        Me.lbl_Help.Text = ""
        Me.lbl_Help.Name = "lbl_Help"
        Me.lbl_Help.TabIndex = 0
        '
        'chk_DontShow
        '
        Me.chk_DontShow.AutoSize = True
        Me.chk_DontShow.Location = New System.Drawing.Point(18, 195)
        Me.chk_DontShow.Text = "Do not show this again"
        Me.chk_DontShow.Name = "chk_DontShow"
        Me.chk_DontShow.TabIndex = 1
        '
        'btn_Ok
        '
        Me.btn_Ok.Location = New System.Drawing.Point(365, 222)
        Me.btn_Ok.Size = New System.Drawing.Size(80, 28)
        Me.btn_Ok.Text = "&OK"
        Me.btn_Ok.UseVisualStyleBackColor = True
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.TabIndex = 2
        '
        'frmRegHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 260)
        Me.Controls.Add(Me.lbl_Help)
        Me.Controls.Add(Me.chk_DontShow)
        Me.Controls.Add(Me.btn_Ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.btn_Ok
        Me.CancelButton = Me.btn_Ok
        Me.Name = "frmRegHelp"
        Me.Text = "Product Registration Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Help As System.Windows.Forms.Label
    Friend WithEvents chk_DontShow As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Ok As System.Windows.Forms.Button
End Class
