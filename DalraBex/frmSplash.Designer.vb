<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
        Me.lbl_Loading = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl_Title
        '
        Me.lbl_Title.AutoSize = True
        Me.lbl_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Title.ForeColor = System.Drawing.Color.White
        Me.lbl_Title.Location = New System.Drawing.Point(30, 50)
        Me.lbl_Title.Text = "DalraBex"
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.TabIndex = 0
        '
        'lbl_Version
        '
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.ForeColor = System.Drawing.Color.White
        Me.lbl_Version.Location = New System.Drawing.Point(34, 110)
        Me.lbl_Version.Text = "Version"
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.TabIndex = 1
        '
        'lbl_Loading
        '
        Me.lbl_Loading.AutoSize = True
        Me.lbl_Loading.ForeColor = System.Drawing.Color.White
        Me.lbl_Loading.Location = New System.Drawing.Point(34, 160)
        Me.lbl_Loading.Text = "Loading ..."
        Me.lbl_Loading.Name = "lbl_Loading"
        Me.lbl_Loading.TabIndex = 2
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 200)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.lbl_Loading)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ShowInTaskbar = False
        Me.Name = "frmSplash"
        Me.Text = "DalraBex"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents lbl_Loading As System.Windows.Forms.Label
End Class
