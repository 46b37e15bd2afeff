<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportTxt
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
        Me.pnl_Button = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_Browse = New System.Windows.Forms.Button()
        Me.txt_Path = New System.Windows.Forms.TextBox()
        Me.btn_Upload = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.tab_Import = New System.Windows.Forms.TabControl()
        Me.tab_Correct = New System.Windows.Forms.TabPage()
        Me.tab_Error = New System.Windows.Forms.TabPage()
        Me.dgv_Correct = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.dgv_Error = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
        Me.tab_Import.SuspendLayout()
        Me.tab_Correct.SuspendLayout()
        Me.tab_Error.SuspendLayout()
        CType(Me.dgv_Correct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Error, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Size = New System.Drawing.Size(600, 32)
        Me.pnl_Header.Name = "pnl_Header"
        '
        'lbl_Header
        '
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 6)
        Me.lbl_Header.Text = "Punch From File"
        Me.lbl_Header.Name = "lbl_Header"
        '
        'pnl_Button
        '
        Me.pnl_Button.Controls.Add(Me.btn_Browse)
        Me.pnl_Button.Controls.Add(Me.txt_Path)
        Me.pnl_Button.Controls.Add(Me.btn_Upload)
        Me.pnl_Button.Controls.Add(Me.btn_Save)
        Me.pnl_Button.Controls.Add(Me.btn_Exit)
        Me.pnl_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Button.Size = New System.Drawing.Size(600, 34)
        Me.pnl_Button.Name = "pnl_Button"
        '
        'btn_Browse
        '
        Me.btn_Browse.Size = New System.Drawing.Size(75, 26)
        Me.btn_Browse.Text = "&Browse"
        Me.btn_Browse.Name = "btn_Browse"
        '
        'txt_Path
        '
        Me.txt_Path.Size = New System.Drawing.Size(330, 20)
        Me.txt_Path.Name = "txt_Path"
        '
        'btn_Upload
        '
        Me.btn_Upload.Size = New System.Drawing.Size(75, 26)
        Me.btn_Upload.Text = "&Upload"
        Me.btn_Upload.Name = "btn_Upload"
        '
        'btn_Save
        '
        Me.btn_Save.Size = New System.Drawing.Size(75, 26)
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.Name = "btn_Save"
        '
        'btn_Exit
        '
        Me.btn_Exit.Size = New System.Drawing.Size(75, 26)
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.Name = "btn_Exit"
        '
        'tab_Import
        '
        Me.tab_Import.Controls.Add(Me.tab_Correct)
        Me.tab_Import.Controls.Add(Me.tab_Error)
        Me.tab_Import.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab_Import.Name = "tab_Import"
        '
        'tab_Correct
        '
        Me.tab_Correct.Controls.Add(Me.dgv_Correct)
        Me.tab_Correct.Text = "Correct Records"
        Me.tab_Correct.Name = "tab_Correct"
        '
        'tab_Error
        '
        Me.tab_Error.Controls.Add(Me.dgv_Error)
        Me.tab_Error.Text = "Invalid Records"
        Me.tab_Error.Name = "tab_Error"
        '
        'dgv_Correct
        '
        Me.dgv_Correct.AllowUserToAddRows = False
        Me.dgv_Correct.AllowUserToDeleteRows = False
        Me.dgv_Correct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Correct.RowHeadersVisible = False
        Me.dgv_Correct.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Correct.ReadOnly = True
        Me.dgv_Correct.Name = "dgv_Correct"
        '
        'dgv_Error
        '
        Me.dgv_Error.AllowUserToAddRows = False
        Me.dgv_Error.AllowUserToDeleteRows = False
        Me.dgv_Error.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Error.RowHeadersVisible = False
        Me.dgv_Error.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Error.ReadOnly = True
        Me.dgv_Error.Name = "dgv_Error"
        '
        'frmImportTxt
        '
        Me.ClientSize = New System.Drawing.Size(820, 480)
        Me.Controls.Add(Me.tab_Import)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Header)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmImportTxt"
        Me.Text = "Punch From File"
        CType(Me.dgv_Correct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Error, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Button.ResumeLayout(False)
        Me.tab_Import.ResumeLayout(False)
        Me.tab_Correct.ResumeLayout(False)
        Me.tab_Error.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_Browse As System.Windows.Forms.Button
    Friend WithEvents txt_Path As System.Windows.Forms.TextBox
    Friend WithEvents btn_Upload As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents tab_Import As System.Windows.Forms.TabControl
    Friend WithEvents tab_Correct As System.Windows.Forms.TabPage
    Friend WithEvents tab_Error As System.Windows.Forms.TabPage
    Friend WithEvents dgv_Correct As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents dgv_Error As CustomGridView.CustomGridView.CustomGridView
End Class
