<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateLic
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
        Me.lbl_Serial = New System.Windows.Forms.Label
        Me.txt_Serial = New System.Windows.Forms.TextBox
        Me.lbl_ValidTill = New System.Windows.Forms.Label
        Me.txt_ValidTill = New System.Windows.Forms.TextBox
        Me.lbl_Status = New System.Windows.Forms.Label
        Me.btn_Update = New System.Windows.Forms.Button
        Me.btn_Exit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Serial
        '
        Me.lbl_Serial.AutoSize = True
        Me.lbl_Serial.Location = New System.Drawing.Point(15, 20)
        Me.lbl_Serial.Text = "Software Sr No"
        Me.lbl_Serial.Name = "lbl_Serial"
        Me.lbl_Serial.TabIndex = 0
        '
        'txt_Serial
        '
        Me.txt_Serial.Location = New System.Drawing.Point(140, 17)
        Me.txt_Serial.Size = New System.Drawing.Size(220, 21)
        Me.txt_Serial.ReadOnly = True
        Me.txt_Serial.Name = "txt_Serial"
        Me.txt_Serial.TabIndex = 1
        '
        'lbl_ValidTill
        '
        Me.lbl_ValidTill.AutoSize = True
        Me.lbl_ValidTill.Location = New System.Drawing.Point(15, 50)
        Me.lbl_ValidTill.Text = "Valid till"
        Me.lbl_ValidTill.Name = "lbl_ValidTill"
        Me.lbl_ValidTill.TabIndex = 2
        '
        'txt_ValidTill
        '
        Me.txt_ValidTill.Location = New System.Drawing.Point(140, 47)
        Me.txt_ValidTill.Size = New System.Drawing.Size(220, 21)
        Me.txt_ValidTill.ReadOnly = True
        Me.txt_ValidTill.Name = "txt_ValidTill"
        Me.txt_ValidTill.TabIndex = 3
        '
        'lbl_Status
        '
        Me.lbl_Status.Location = New System.Drawing.Point(15, 80)
        Me.lbl_Status.Size = New System.Drawing.Size(350, 30)
        Me.lbl_Status.Text = ""
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.TabIndex = 4
        '
        'btn_Update
        '
        Me.btn_Update.Location = New System.Drawing.Point(184, 130)
        Me.btn_Update.Size = New System.Drawing.Size(90, 28)
        Me.btn_Update.Text = "&Update"
        Me.btn_Update.UseVisualStyleBackColor = True
        Me.btn_Update.Name = "btn_Update"
        Me.btn_Update.TabIndex = 5
        '
        'btn_Exit
        '
        Me.btn_Exit.Location = New System.Drawing.Point(280, 130)
        Me.btn_Exit.Size = New System.Drawing.Size(80, 28)
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.UseVisualStyleBackColor = True
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.TabIndex = 6
        '
        'frmUpdateLic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 170)
        Me.Controls.Add(Me.lbl_Serial)
        Me.Controls.Add(Me.txt_Serial)
        Me.Controls.Add(Me.lbl_ValidTill)
        Me.Controls.Add(Me.txt_ValidTill)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.btn_Update)
        Me.Controls.Add(Me.btn_Exit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.btn_Exit
        Me.Name = "frmUpdateLic"
        Me.Text = "Update License"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Serial As System.Windows.Forms.Label
    Friend WithEvents txt_Serial As System.Windows.Forms.TextBox
    Friend WithEvents lbl_ValidTill As System.Windows.Forms.Label
    Friend WithEvents txt_ValidTill As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Status As System.Windows.Forms.Label
    Friend WithEvents btn_Update As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
End Class
