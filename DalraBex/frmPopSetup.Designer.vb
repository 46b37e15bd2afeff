<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPopSetup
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
        Me.dgv_Popup = New System.Windows.Forms.DataGridView
        Me.btn_Save = New System.Windows.Forms.Button
        Me.btn_Exit = New System.Windows.Forms.Button
        CType(Me.dgv_Popup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv_Popup
        '
        Me.dgv_Popup.AllowUserToAddRows = False
        Me.dgv_Popup.AllowUserToDeleteRows = False
        Me.dgv_Popup.Location = New System.Drawing.Point(15, 15)
        Me.dgv_Popup.Size = New System.Drawing.Size(390, 190)
        Me.dgv_Popup.RowHeadersVisible = False
        Me.dgv_Popup.Name = "dgv_Popup"
        Me.dgv_Popup.TabIndex = 0
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(239, 222)
        Me.btn_Save.Size = New System.Drawing.Size(80, 28)
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = True
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.TabIndex = 1
        '
        'btn_Exit
        '
        Me.btn_Exit.Location = New System.Drawing.Point(325, 222)
        Me.btn_Exit.Size = New System.Drawing.Size(80, 28)
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.UseVisualStyleBackColor = True
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.TabIndex = 2
        '
        'frmPopSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 260)
        Me.Controls.Add(Me.dgv_Popup)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.btn_Exit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.CancelButton = Me.btn_Exit
        Me.Name = "frmPopSetup"
        Me.Text = "Popup Configuration"
        CType(Me.dgv_Popup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv_Popup As System.Windows.Forms.DataGridView
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
End Class
