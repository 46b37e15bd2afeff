<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVideo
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
        Me.lst_Video = New System.Windows.Forms.ListBox
        Me.lbl_Status = New System.Windows.Forms.Label
        Me.btn_Play = New System.Windows.Forms.Button
        Me.btn_Exit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lst_Video
        '
        Me.lst_Video.Location = New System.Drawing.Point(15, 15)
        Me.lst_Video.Size = New System.Drawing.Size(390, 200)
        Me.lst_Video.Name = "lst_Video"
        Me.lst_Video.TabIndex = 0
        '
        'lbl_Status
        '
        Me.lbl_Status.Location = New System.Drawing.Point(15, 222)
        Me.lbl_Status.Size = New System.Drawing.Size(390, 30)
        Me.lbl_Status.Text = ""
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.TabIndex = 1
        '
        'btn_Play
        '
        Me.btn_Play.Location = New System.Drawing.Point(239, 260)
        Me.btn_Play.Size = New System.Drawing.Size(80, 28)
        Me.btn_Play.Text = "&Play"
        Me.btn_Play.UseVisualStyleBackColor = True
        Me.btn_Play.Name = "btn_Play"
        Me.btn_Play.TabIndex = 2
        '
        'btn_Exit
        '
        Me.btn_Exit.Location = New System.Drawing.Point(325, 260)
        Me.btn_Exit.Size = New System.Drawing.Size(80, 28)
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.UseVisualStyleBackColor = True
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.TabIndex = 3
        '
        'frmVideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.lst_Video)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.btn_Play)
        Me.Controls.Add(Me.btn_Exit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.btn_Exit
        Me.Name = "frmVideo"
        Me.Text = "Video Help"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lst_Video As System.Windows.Forms.ListBox
    Friend WithEvents lbl_Status As System.Windows.Forms.Label
    Friend WithEvents btn_Play As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
End Class
