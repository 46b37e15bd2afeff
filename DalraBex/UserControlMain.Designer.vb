<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControlMain
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btn_New = New System.Windows.Forms.Button()
        Me.btn_Modify = New System.Windows.Forms.Button()
        Me.btn_View = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_Refresh = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.lbl_Search = New System.Windows.Forms.Label()
        Me.txt_Search = New CustomTextBox.CustomTextBox(Me.components)
        Me.dgv_Master = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
        CType(Me.dgv_Master, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.pnl_Header.Controls.Add(Me.txt_Search)
        Me.pnl_Header.Controls.Add(Me.lbl_Search)
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(800, 32)
        Me.pnl_Header.TabIndex = 2
        '
        'lbl_Header
        '
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 6)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Text = "Master"
        '
        'lbl_Search
        '
        Me.lbl_Search.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Search.ForeColor = System.Drawing.Color.White
        Me.lbl_Search.Location = New System.Drawing.Point(440, 9)
        Me.lbl_Search.Name = "lbl_Search"
        Me.lbl_Search.Size = New System.Drawing.Size(150, 16)
        Me.lbl_Search.Text = "Search"
        Me.lbl_Search.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Search
        '
        Me.txt_Search.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.txt_Search.Location = New System.Drawing.Point(596, 6)
        Me.txt_Search.MaxLength = 50
        Me.txt_Search.Name = "txt_Search"
        Me.txt_Search.Size = New System.Drawing.Size(196, 20)
        Me.txt_Search.TabIndex = 0
        '
        'pnl_Button
        '
        Me.pnl_Button.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Button.Controls.Add(Me.btn_New)
        Me.pnl_Button.Controls.Add(Me.btn_Modify)
        Me.pnl_Button.Controls.Add(Me.btn_View)
        Me.pnl_Button.Controls.Add(Me.btn_Delete)
        Me.pnl_Button.Controls.Add(Me.btn_Refresh)
        Me.pnl_Button.Controls.Add(Me.btn_Exit)
        Me.pnl_Button.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl_Button.Name = "pnl_Button"
        Me.pnl_Button.Size = New System.Drawing.Size(800, 36)
        Me.pnl_Button.TabIndex = 1
        '
        'btn_New
        '
        Me.btn_New.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_New.ForeColor = System.Drawing.Color.White
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(90, 30)
        Me.btn_New.TabIndex = 0
        Me.btn_New.Text = "&New"
        '
        'btn_Modify
        '
        Me.btn_Modify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Modify.ForeColor = System.Drawing.Color.White
        Me.btn_Modify.Name = "btn_Modify"
        Me.btn_Modify.Size = New System.Drawing.Size(90, 30)
        Me.btn_Modify.TabIndex = 1
        Me.btn_Modify.Text = "&Modify"
        '
        'btn_View
        '
        Me.btn_View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_View.ForeColor = System.Drawing.Color.White
        Me.btn_View.Name = "btn_View"
        Me.btn_View.Size = New System.Drawing.Size(90, 30)
        Me.btn_View.TabIndex = 2
        Me.btn_View.Text = "&View"
        '
        'btn_Delete
        '
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Delete.ForeColor = System.Drawing.Color.White
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(90, 30)
        Me.btn_Delete.TabIndex = 3
        Me.btn_Delete.Text = "&Delete"
        '
        'btn_Refresh
        '
        Me.btn_Refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Refresh.ForeColor = System.Drawing.Color.White
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Size = New System.Drawing.Size(90, 30)
        Me.btn_Refresh.TabIndex = 4
        Me.btn_Refresh.Text = "&Refresh"
        '
        'btn_Exit
        '
        Me.btn_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(90, 30)
        Me.btn_Exit.TabIndex = 5
        Me.btn_Exit.Text = "E&xit"
        '
        'dgv_Master
        '
        Me.dgv_Master.AllowUserToAddRows = False
        Me.dgv_Master.AllowUserToDeleteRows = False
        Me.dgv_Master.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.Bisque
        Me.dgv_Master.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Master.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Master.MultiSelect = False
        Me.dgv_Master.Name = "dgv_Master"
        Me.dgv_Master.ReadOnly = True
        Me.dgv_Master.RowHeadersVisible = False
        Me.dgv_Master.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Master.TabIndex = 3
        '
        'UserControlMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.dgv_Master)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Header)
        Me.Name = "UserControlMain"
        Me.Size = New System.Drawing.Size(800, 500)
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Header.PerformLayout()
        Me.pnl_Button.ResumeLayout(False)
        CType(Me.dgv_Master, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_New As System.Windows.Forms.Button
    Friend WithEvents btn_Modify As System.Windows.Forms.Button
    Friend WithEvents btn_View As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Refresh As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_Search As System.Windows.Forms.Label
    Friend WithEvents txt_Search As CustomTextBox.CustomTextBox
    Friend WithEvents dgv_Master As CustomGridView.CustomGridView.CustomGridView
End Class
