<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ImportWeekOff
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ImportWeekOff))
        Me.pnl_Header = New System.Windows.Forms.Panel()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lbl_Header = New System.Windows.Forms.Label()
        Me.btnOperation = New System.Windows.Forms.Button()
        Me.txtPath = New CustomTextBox.CustomTextBox(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpto_date = New System.Windows.Forms.DateTimePicker()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.lbl_EndDate = New System.Windows.Forms.Label()
        Me.lbl_FromDate = New System.Windows.Forms.Label()
        Me.btn_Template_Down = New System.Windows.Forms.Button()
        Me.Btn_Upload = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpExcel = New System.Windows.Forms.TabPage()
        Me.dgvDisp = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.tpDup = New System.Windows.Forms.TabPage()
        Me.dgvDup = New CustomGridView.CustomGridView.CustomGridView(Me.components)
        Me.pnl_Header.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpExcel.SuspendLayout()
        CType(Me.dgvDisp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpDup.SuspendLayout()
        CType(Me.dgvDup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_Header
        '
        Me.pnl_Header.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.pnl_Header.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Controls.Add(Me.btnExit)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.pnl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnl_Header.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Header.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnl_Header.Name = "pnl_Header"
        Me.pnl_Header.Size = New System.Drawing.Size(1005, 34)
        Me.pnl_Header.TabIndex = 59
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Save.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.ForeColor = System.Drawing.Color.White
        Me.btn_Save.Image = My.Resources.Resources.Save_icon
        Me.btn_Save.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Save.Location = New System.Drawing.Point(840, 1)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(80, 30)
        Me.btn_Save.TabIndex = 246
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnExit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnExit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Image = My.Resources.Resources.close
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(922, 1)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 30)
        Me.btnExit.TabIndex = 245
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'lbl_Header
        '
        Me.lbl_Header.AutoSize = True
        Me.lbl_Header.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Header.ForeColor = System.Drawing.Color.White
        Me.lbl_Header.Location = New System.Drawing.Point(3, 7)
        Me.lbl_Header.Name = "lbl_Header"
        Me.lbl_Header.Size = New System.Drawing.Size(155, 16)
        Me.lbl_Header.TabIndex = 244
        Me.lbl_Header.Text = "Import Employee's Roster"
        '
        'btnOperation
        '
        Me.btnOperation.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnOperation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnOperation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnOperation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOperation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOperation.ForeColor = System.Drawing.Color.White
        Me.btnOperation.Image = My.Resources.Resources.import
        Me.btnOperation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOperation.Location = New System.Drawing.Point(347, 40)
        Me.btnOperation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOperation.Name = "btnOperation"
        Me.btnOperation.Size = New System.Drawing.Size(80, 30)
        Me.btnOperation.TabIndex = 61
        Me.btnOperation.Text = "&Browse"
        Me.btnOperation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOperation.UseVisualStyleBackColor = False
        '
        'txtPath
        '
        Me.txtPath.AutoFormat = CustomTextBox.CustomTextBox.KTB_AUTOFORMAT_SETTINGS.Standart
        Me.txtPath.CustomInputTypeString = Nothing
        Me.txtPath.DisabledBackColor = System.Drawing.SystemColors.Control
        Me.txtPath.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.txtPath.EnterFocusColor = System.Drawing.Color.Empty
        Me.txtPath.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.Text
        Me.txtPath.IsValidated = False
        Me.txtPath.LeaveFocusColor = System.Drawing.Color.Empty
        Me.txtPath.Location = New System.Drawing.Point(72, 41)
        Me.txtPath.MandatoryColor = System.Drawing.Color.Empty
        Me.txtPath.MandatoryField = False
        Me.txtPath.Multiline = True
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Precision = CustomTextBox.CustomTextBox.KTB_PRECISION_SETTINGS.Zero
        Me.txtPath.ReadOnly = True
        Me.txtPath.RegularExpression = Nothing
        Me.txtPath.RegularExpressionErrorMessage = Nothing
        Me.txtPath.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPath.ShowMessage = True
        Me.txtPath.Size = New System.Drawing.Size(271, 29)
        Me.txtPath.TabIndex = 63
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 14)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "File Name"
        '
        'dtpto_date
        '
        Me.dtpto_date.CustomFormat = "dd/MM/yyyy"
        Me.dtpto_date.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpto_date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpto_date.Location = New System.Drawing.Point(689, 43)
        Me.dtpto_date.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpto_date.Name = "dtpto_date"
        Me.dtpto_date.Size = New System.Drawing.Size(103, 22)
        Me.dtpto_date.TabIndex = 125
        '
        'dtpFrom
        '
        Me.dtpFrom.CustomFormat = "dd/MM/yyyy"
        Me.dtpFrom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom.Location = New System.Drawing.Point(508, 44)
        Me.dtpFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(103, 22)
        Me.dtpFrom.TabIndex = 124
        '
        'lbl_EndDate
        '
        Me.lbl_EndDate.AutoSize = True
        Me.lbl_EndDate.Location = New System.Drawing.Point(630, 47)
        Me.lbl_EndDate.Name = "lbl_EndDate"
        Me.lbl_EndDate.Size = New System.Drawing.Size(56, 14)
        Me.lbl_EndDate.TabIndex = 127
        Me.lbl_EndDate.Text = "To Date"
        '
        'lbl_FromDate
        '
        Me.lbl_FromDate.AutoSize = True
        Me.lbl_FromDate.Location = New System.Drawing.Point(433, 49)
        Me.lbl_FromDate.Name = "lbl_FromDate"
        Me.lbl_FromDate.Size = New System.Drawing.Size(72, 14)
        Me.lbl_FromDate.TabIndex = 126
        Me.lbl_FromDate.Text = "From Date"
        '
        'btn_Template_Down
        '
        Me.btn_Template_Down.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Template_Down.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Template_Down.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Template_Down.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Template_Down.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Template_Down.ForeColor = System.Drawing.Color.White
        Me.btn_Template_Down.Image = CType(resources.GetObject("btn_Template_Down.Image"), System.Drawing.Image)
        Me.btn_Template_Down.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Template_Down.Location = New System.Drawing.Point(828, 40)
        Me.btn_Template_Down.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn_Template_Down.Name = "btn_Template_Down"
        Me.btn_Template_Down.Size = New System.Drawing.Size(171, 30)
        Me.btn_Template_Down.TabIndex = 247
        Me.btn_Template_Down.Text = "Download Template File"
        Me.btn_Template_Down.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Template_Down.UseVisualStyleBackColor = False
        '
        'Btn_Upload
        '
        Me.Btn_Upload.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Upload.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Upload.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Upload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Upload.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Upload.ForeColor = System.Drawing.Color.White
        Me.Btn_Upload.Image = My.Resources.Resources.button_upload_01
        Me.Btn_Upload.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Upload.Location = New System.Drawing.Point(8, 84)
        Me.Btn_Upload.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Btn_Upload.Name = "Btn_Upload"
        Me.Btn_Upload.Size = New System.Drawing.Size(79, 30)
        Me.Btn_Upload.TabIndex = 248
        Me.Btn_Upload.Text = "Upload"
        Me.Btn_Upload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_Upload.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Image = My.Resources.Resources.close
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(89, 84)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 30)
        Me.Button1.TabIndex = 249
        Me.Button1.Text = "Cancel"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpExcel)
        Me.TabControl1.Controls.Add(Me.tpDup)
        Me.TabControl1.Location = New System.Drawing.Point(4, 121)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(997, 410)
        Me.TabControl1.TabIndex = 250
        '
        'tpExcel
        '
        Me.tpExcel.Controls.Add(Me.dgvDisp)
        Me.tpExcel.Location = New System.Drawing.Point(4, 23)
        Me.tpExcel.Name = "tpExcel"
        Me.tpExcel.Padding = New System.Windows.Forms.Padding(3)
        Me.tpExcel.Size = New System.Drawing.Size(989, 383)
        Me.tpExcel.TabIndex = 0
        Me.tpExcel.Text = " Correct record from excel sheet"
        Me.tpExcel.UseVisualStyleBackColor = True
        '
        'dgvDisp
        '
        Me.dgvDisp.AllowUserToAddRows = False
        Me.dgvDisp.AllowUserToDeleteRows = False
        Me.dgvDisp.BackgroundColor = System.Drawing.Color.SeaShell
        Me.dgvDisp.CellBackgroundColor = System.Drawing.Color.RoyalBlue
        Me.dgvDisp.CellEditColorAfter = System.Drawing.Color.DarkGray
        Me.dgvDisp.CellEditColorBegin = System.Drawing.Color.Chocolate
        Me.dgvDisp.CellForeColor = System.Drawing.Color.White
        Me.dgvDisp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDisp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvDisp.GridDateFormat = Nothing
        Me.dgvDisp.Location = New System.Drawing.Point(3, 6)
        Me.dgvDisp.Name = "dgvDisp"
        Me.dgvDisp.ReadOnly = True
        Me.dgvDisp.RowHeadersVisible = False
        Me.dgvDisp.Size = New System.Drawing.Size(983, 374)
        Me.dgvDisp.TabIndex = 62
        '
        'tpDup
        '
        Me.tpDup.Controls.Add(Me.dgvDup)
        Me.tpDup.Location = New System.Drawing.Point(4, 23)
        Me.tpDup.Name = "tpDup"
        Me.tpDup.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDup.Size = New System.Drawing.Size(987, 380)
        Me.tpDup.TabIndex = 1
        Me.tpDup.Text = "Incorrect record from excel sheet"
        Me.tpDup.UseVisualStyleBackColor = True
        '
        'dgvDup
        '
        Me.dgvDup.AllowUserToAddRows = False
        Me.dgvDup.AllowUserToDeleteRows = False
        Me.dgvDup.BackgroundColor = System.Drawing.Color.SeaShell
        Me.dgvDup.CellBackgroundColor = System.Drawing.Color.SeaShell
        Me.dgvDup.CellEditColorAfter = System.Drawing.Color.SeaShell
        Me.dgvDup.CellEditColorBegin = System.Drawing.Color.SeaShell
        Me.dgvDup.CellForeColor = System.Drawing.Color.Black
        Me.dgvDup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDup.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvDup.GridDateFormat = Nothing
        Me.dgvDup.Location = New System.Drawing.Point(3, 6)
        Me.dgvDup.Name = "dgvDup"
        Me.dgvDup.ReadOnly = True
        Me.dgvDup.RowHeadersVisible = False
        Me.dgvDup.Size = New System.Drawing.Size(981, 371)
        Me.dgvDup.TabIndex = 63
        '
        'frm_ImportWeekOff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1005, 532)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Btn_Upload)
        Me.Controls.Add(Me.btn_Template_Down)
        Me.Controls.Add(Me.dtpto_date)
        Me.Controls.Add(Me.dtpFrom)
        Me.Controls.Add(Me.lbl_EndDate)
        Me.Controls.Add(Me.lbl_FromDate)
        Me.Controls.Add(Me.btnOperation)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnl_Header)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "frm_ImportWeekOff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_ImportWeekOff"
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Header.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.tpExcel.ResumeLayout(False)
        CType(Me.dgvDisp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpDup.ResumeLayout(False)
        CType(Me.dgvDup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnOperation As System.Windows.Forms.Button
    Friend WithEvents txtPath As CustomTextBox.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpto_date As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbl_EndDate As System.Windows.Forms.Label
    Friend WithEvents lbl_FromDate As System.Windows.Forms.Label
    Friend WithEvents btn_Template_Down As System.Windows.Forms.Button
    Friend WithEvents Btn_Upload As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpExcel As System.Windows.Forms.TabPage
    Friend WithEvents dgvDisp As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents tpDup As System.Windows.Forms.TabPage
    Friend WithEvents dgvDup As CustomGridView.CustomGridView.CustomGridView
    Friend WithEvents btn_Save As System.Windows.Forms.Button
End Class
