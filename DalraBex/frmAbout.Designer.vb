<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Me.lbl_Title = New System.Windows.Forms.Label
        Me.lbl_Version = New System.Windows.Forms.Label
        Me.lbl_Copyright = New System.Windows.Forms.Label
        Me.lbl_Description = New System.Windows.Forms.Label
        Me.btn_Ok = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lbl_Title
        '
        Me.lbl_Title.AutoSize = True
        Me.lbl_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Title.Location = New System.Drawing.Point(20, 20)
        Me.lbl_Title.Text = "DalraBex"
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.TabIndex = 0
        '
        'lbl_Version
        '
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.Location = New System.Drawing.Point(22, 60)
        Me.lbl_Version.Text = "Version"
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.TabIndex = 1
        '
        'lbl_Copyright
        '
        Me.lbl_Copyright.AutoSize = True
        Me.lbl_Copyright.Location = New System.Drawing.Point(22, 82)
        Me.lbl_Copyright.Text = "Copyright"
        Me.lbl_Copyright.Name = "lbl_Copyright"
        Me.lbl_Copyright.TabIndex = 2
        '
        'lbl_Description
        '
        Me.lbl_Description.Location = New System.Drawing.Point(22, 104)
        Me.lbl_Description.Size = New System.Drawing.Size(320, 36)
        Me.lbl_Description.Text = "Time attendance"
        Me.lbl_Description.Name = "lbl_Description"
        Me.lbl_Description.TabIndex = 3
        '
        'btn_Ok
        '
        Me.btn_Ok.Location = New System.Drawing.Point(262, 150)
        Me.btn_Ok.Size = New System.Drawing.Size(80, 28)
        Me.btn_Ok.Text = "&OK"
        Me.btn_Ok.UseVisualStyleBackColor = True
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.TabIndex = 4
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 190)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.lbl_Copyright)
        Me.Controls.Add(Me.lbl_Description)
        Me.Controls.Add(Me.btn_Ok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AcceptButton = Me.btn_Ok
        Me.CancelButton = Me.btn_Ok
        Me.Name = "frmAbout"
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents lbl_Copyright As System.Windows.Forms.Label
    Friend WithEvents lbl_Description As System.Windows.Forms.Label
    Friend WithEvents btn_Ok As System.Windows.Forms.Button
End Class
