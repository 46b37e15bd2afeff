<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroup_Assignment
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
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.lbl_Name = New System.Windows.Forms.Label()
        Me.txt_Name = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_DispName = New System.Windows.Forms.Label()
        Me.txt_DispName = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Month = New System.Windows.Forms.Label()
        Me.dtp_Month = New System.Windows.Forms.DateTimePicker()
        Me.lbl_Remarks = New System.Windows.Forms.Label()
        Me.txt_Remarks = New CustomTextBox.CustomTextBox(Me.components)
        Me.dgv_Shift = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.pnl_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(720, 32)
        Me.pnl_Header.TabIndex = 90
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 5)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Text = "Shift Group Master"
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.ForeColor = System.Drawing.Color.White
        Me.btn_Save.Image = Global.DalraBex.My.Resources.Resources.Save_icon
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Save.Location = New System.Drawing.Point(556, 0)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(80, 30)
        Me.btn_Save.TabIndex = 80
        Me.btn_Save.Text = "&Save"
        '
        'btn_Exit
        '
        Me.btn_Exit.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btn_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Exit.ForeColor = System.Drawing.Color.White
        Me.btn_Exit.Image = Global.DalraBex.My.Resources.Resources.close
        Me.btn_Exit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Exit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Exit.Location = New System.Drawing.Point(638, 0)
        Me.btn_Exit.Name = "btn_Exit"
        Me.btn_Exit.Size = New System.Drawing.Size(80, 30)
        Me.btn_Exit.TabIndex = 81
        Me.btn_Exit.Text = "E&xit"
        '
        'lbl_Name
        '
        Me.lbl_Name.Location = New System.Drawing.Point(16, 51)
        Me.lbl_Name.Name = "lbl_Name"
        Me.lbl_Name.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Name.Text = "Group Name"
        '
        'txt_Name
        '
        Me.txt_Name.Location = New System.Drawing.Point(130, 48)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(210, 20)
        Me.txt_Name.TabIndex = 0
        Me.txt_Name.MaxLength = 100
        '
        'lbl_DispName
        '
        Me.lbl_DispName.Location = New System.Drawing.Point(366, 51)
        Me.lbl_DispName.Name = "lbl_DispName"
        Me.lbl_DispName.Size = New System.Drawing.Size(110, 17)
        Me.lbl_DispName.Text = "Display Name"
        '
        'txt_DispName
        '
        Me.txt_DispName.Location = New System.Drawing.Point(480, 48)
        Me.txt_DispName.Name = "txt_DispName"
        Me.txt_DispName.Size = New System.Drawing.Size(210, 20)
        Me.txt_DispName.TabIndex = 1
        Me.txt_DispName.MaxLength = 100
        '
        'lbl_Month
        '
        Me.lbl_Month.Location = New System.Drawing.Point(16, 79)
        Me.lbl_Month.Name = "lbl_Month"
        Me.lbl_Month.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Month.Text = "Applicable Month"
        '
        'dtp_Month
        '
        Me.dtp_Month.Location = New System.Drawing.Point(130, 76)
        Me.dtp_Month.Name = "dtp_Month"
        Me.dtp_Month.Size = New System.Drawing.Size(110, 20)
        Me.dtp_Month.TabIndex = 2
        Me.dtp_Month.CustomFormat = "MMM-yyyy"
        Me.dtp_Month.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'lbl_Remarks
        '
        Me.lbl_Remarks.Location = New System.Drawing.Point(366, 79)
        Me.lbl_Remarks.Name = "lbl_Remarks"
        Me.lbl_Remarks.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Remarks.Text = "Remarks"
        '
        'txt_Remarks
        '
        Me.txt_Remarks.Location = New System.Drawing.Point(480, 76)
        Me.txt_Remarks.Name = "txt_Remarks"
        Me.txt_Remarks.Size = New System.Drawing.Size(210, 20)
        Me.txt_Remarks.TabIndex = 3
        Me.txt_Remarks.MaxLength = 200
        '
        'dgv_Shift
        '
        Me.dgv_Shift.Location = New System.Drawing.Point(10, 110)
        Me.dgv_Shift.Name = "dgv_Shift"
        Me.dgv_Shift.Size = New System.Drawing.Size(700, 300)
        Me.dgv_Shift.TabIndex = 4
        Me.dgv_Shift.AllowUserToAddRows = False
        Me.dgv_Shift.AllowUserToDeleteRows = False
        Me.dgv_Shift.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Shift.RowHeadersVisible = False
        '
        'frmGroup_Assignment
        '
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.dgv_Shift)
        Me.Controls.Add(Me.txt_Remarks)
        Me.Controls.Add(Me.lbl_Remarks)
        Me.Controls.Add(Me.dtp_Month)
        Me.Controls.Add(Me.lbl_Month)
        Me.Controls.Add(Me.txt_DispName)
        Me.Controls.Add(Me.lbl_DispName)
        Me.Controls.Add(Me.txt_Name)
        Me.Controls.Add(Me.lbl_Name)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(720, 420)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmGroup_Assignment"
        Me.Name = "frmGroup_Assignment"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents txt_Name As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_DispName As System.Windows.Forms.Label
    Friend WithEvents txt_DispName As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Month As System.Windows.Forms.Label
    Friend WithEvents dtp_Month As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_Remarks As System.Windows.Forms.Label
    Friend WithEvents txt_Remarks As CustomTextBox.CustomTextBox
    Friend WithEvents dgv_Shift As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
