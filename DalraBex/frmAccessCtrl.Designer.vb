<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccessCtrl
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnl_Header = New System.Windows.Forms.Panel()
        Me.lbl_Header = New System.Windows.Forms.Label()
        Me.btn_Browse = New System.Windows.Forms.Button()
        Me.btn_Import = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.lbl_File = New System.Windows.Forms.Label()
        Me.txt_File = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Count = New System.Windows.Forms.Label()
        Me.dgv_Punch = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(640, 32)
        Me.pnl_Header.TabIndex = 90
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 5)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Text = "Import UHF Data"
        '
        'btn_Browse
        '
        Me.btn_Browse.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Browse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Browse.ForeColor = System.Drawing.Color.White
        Me.btn_Browse.Location = New System.Drawing.Point(394, 0)
        Me.btn_Browse.Name = "btn_Browse"
        Me.btn_Browse.Size = New System.Drawing.Size(80, 30)
        Me.btn_Browse.TabIndex = 80
        Me.btn_Browse.Text = "&Browse"
        '
        'btn_Import
        '
        Me.btn_Import.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Import.ForeColor = System.Drawing.Color.White
        Me.btn_Import.Image = Global.DalraBex.My.Resources.Resources.import
        Me.btn_Import.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Import.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Import.Location = New System.Drawing.Point(476, 0)
        Me.btn_Import.Name = "btn_Import"
        Me.btn_Import.Size = New System.Drawing.Size(80, 30)
        Me.btn_Import.TabIndex = 81
        Me.btn_Import.Text = "&Import"
        '
        'btn_Exit
        '
        Me.btn_Exit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Image = Global.DalraBex.My.Resources.Resources.close
        Me.btn_Exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Exit.Location = New System.Drawing.Point(558, 0)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(80, 30)
        Me.btn_Exit.TabIndex = 82
        Me.btn_Exit.Text = "E&xit"
        '
        'lbl_File
        '
        Me.lbl_File.Location = New System.Drawing.Point(16, 51)
        Me.lbl_File.Name = "lbl_File"
        Me.lbl_File.Size = New System.Drawing.Size(110, 17)
        Me.lbl_File.Text = "File"
        '
        'txt_File
        '
        Me.txt_File.Location = New System.Drawing.Point(130, 48)
        Me.txt_File.Name = "txt_File"
        Me.txt_File.Size = New System.Drawing.Size(490, 20)
        Me.txt_File.TabIndex = 0
        '
        'lbl_Count
        '
        Me.lbl_Count.Location = New System.Drawing.Point(10, 76)
        Me.lbl_Count.Name = "lbl_Count"
        Me.lbl_Count.Size = New System.Drawing.Size(600, 20)
        Me.lbl_Count.Text = "Rows: 0"
        '
        'dgv_Punch
        '
        Me.dgv_Punch.Location = New System.Drawing.Point(10, 98)
        Me.dgv_Punch.Name = "dgv_Punch"
        Me.dgv_Punch.Size = New System.Drawing.Size(620, 332)
        Me.dgv_Punch.TabIndex = 1
        Me.dgv_Punch.AllowUserToAddRows = False
        Me.dgv_Punch.AllowUserToDeleteRows = False
        Me.dgv_Punch.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Punch.RowHeadersVisible = False
        '
        'frmAccessCtrl
        '
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Import)
        Me.pnl_Header.Controls.Add(Me.btn_Browse)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.dgv_Punch)
        Me.Controls.Add(Me.lbl_Count)
        Me.Controls.Add(Me.txt_File)
        Me.Controls.Add(Me.lbl_File)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(640, 440)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAccessCtrl"
        Me.Name = "frmAccessCtrl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Browse As System.Windows.Forms.Button
    Friend WithEvents btn_Import As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_File As System.Windows.Forms.Label
    Friend WithEvents txt_File As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Count As System.Windows.Forms.Label
    Friend WithEvents dgv_Punch As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
