<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_BranchMaster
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
        Me.lbl_BranchName = New System.Windows.Forms.Label()
        Me.txt_BranchName = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Email = New System.Windows.Forms.Label()
        Me.txt_Email = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Address1 = New System.Windows.Forms.Label()
        Me.txt_Address1 = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Address2 = New System.Windows.Forms.Label()
        Me.txt_Address2 = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Pin = New System.Windows.Forms.Label()
        Me.txt_Pin = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Phone = New System.Windows.Forms.Label()
        Me.txt_Phone = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Mobile = New System.Windows.Forms.Label()
        Me.txt_Mobile = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Remarks = New System.Windows.Forms.Label()
        Me.txt_Remarks = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Prefix = New System.Windows.Forms.Label()
        Me.txt_Prefix = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Suffix = New System.Windows.Forms.Label()
        Me.txt_Suffix = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_StartNo = New System.Windows.Forms.Label()
        Me.txt_StartNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Width = New System.Windows.Forms.Label()
        Me.txt_Width = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_PadChar = New System.Windows.Forms.Label()
        Me.txt_PadChar = New CustomTextBox.CustomTextBox(Me.components)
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
        Me.lbl_Header.Text = "Branch Master"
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
        'lbl_BranchName
        '
        Me.lbl_BranchName.Location = New System.Drawing.Point(16, 51)
        Me.lbl_BranchName.Name = "lbl_BranchName"
        Me.lbl_BranchName.Size = New System.Drawing.Size(110, 17)
        Me.lbl_BranchName.Text = "Branch Name"
        '
        'txt_BranchName
        '
        Me.txt_BranchName.Location = New System.Drawing.Point(130, 48)
        Me.txt_BranchName.Name = "txt_BranchName"
        Me.txt_BranchName.Size = New System.Drawing.Size(210, 20)
        Me.txt_BranchName.TabIndex = 0
        Me.txt_BranchName.MaxLength = 100
        '
        'lbl_Email
        '
        Me.lbl_Email.Location = New System.Drawing.Point(366, 51)
        Me.lbl_Email.Name = "lbl_Email"
        Me.lbl_Email.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Email.Text = "Email Id"
        '
        'txt_Email
        '
        Me.txt_Email.Location = New System.Drawing.Point(480, 48)
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Size = New System.Drawing.Size(210, 20)
        Me.txt_Email.TabIndex = 1
        Me.txt_Email.MaxLength = 100
        '
        'lbl_Address1
        '
        Me.lbl_Address1.Location = New System.Drawing.Point(16, 79)
        Me.lbl_Address1.Name = "lbl_Address1"
        Me.lbl_Address1.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Address1.Text = "Address 1"
        '
        'txt_Address1
        '
        Me.txt_Address1.Location = New System.Drawing.Point(130, 76)
        Me.txt_Address1.Name = "txt_Address1"
        Me.txt_Address1.Size = New System.Drawing.Size(210, 20)
        Me.txt_Address1.TabIndex = 2
        Me.txt_Address1.MaxLength = 100
        '
        'lbl_Address2
        '
        Me.lbl_Address2.Location = New System.Drawing.Point(366, 79)
        Me.lbl_Address2.Name = "lbl_Address2"
        Me.lbl_Address2.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Address2.Text = "Address 2"
        '
        'txt_Address2
        '
        Me.txt_Address2.Location = New System.Drawing.Point(480, 76)
        Me.txt_Address2.Name = "txt_Address2"
        Me.txt_Address2.Size = New System.Drawing.Size(210, 20)
        Me.txt_Address2.TabIndex = 3
        Me.txt_Address2.MaxLength = 100
        '
        'lbl_Pin
        '
        Me.lbl_Pin.Location = New System.Drawing.Point(16, 107)
        Me.lbl_Pin.Name = "lbl_Pin"
        Me.lbl_Pin.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Pin.Text = "Pin Code"
        '
        'txt_Pin
        '
        Me.txt_Pin.Location = New System.Drawing.Point(130, 104)
        Me.txt_Pin.Name = "txt_Pin"
        Me.txt_Pin.Size = New System.Drawing.Size(210, 20)
        Me.txt_Pin.TabIndex = 4
        Me.txt_Pin.MaxLength = 20
        '
        'lbl_Phone
        '
        Me.lbl_Phone.Location = New System.Drawing.Point(366, 107)
        Me.lbl_Phone.Name = "lbl_Phone"
        Me.lbl_Phone.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Phone.Text = "Phone No"
        '
        'txt_Phone
        '
        Me.txt_Phone.Location = New System.Drawing.Point(480, 104)
        Me.txt_Phone.Name = "txt_Phone"
        Me.txt_Phone.Size = New System.Drawing.Size(210, 20)
        Me.txt_Phone.TabIndex = 5
        Me.txt_Phone.MaxLength = 50
        '
        'lbl_Mobile
        '
        Me.lbl_Mobile.Location = New System.Drawing.Point(16, 135)
        Me.lbl_Mobile.Name = "lbl_Mobile"
        Me.lbl_Mobile.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Mobile.Text = "Mobile No"
        '
        'txt_Mobile
        '
        Me.txt_Mobile.Location = New System.Drawing.Point(130, 132)
        Me.txt_Mobile.Name = "txt_Mobile"
        Me.txt_Mobile.Size = New System.Drawing.Size(210, 20)
        Me.txt_Mobile.TabIndex = 6
        Me.txt_Mobile.MaxLength = 50
        '
        'lbl_Remarks
        '
        Me.lbl_Remarks.Location = New System.Drawing.Point(366, 135)
        Me.lbl_Remarks.Name = "lbl_Remarks"
        Me.lbl_Remarks.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Remarks.Text = "Remarks"
        '
        'txt_Remarks
        '
        Me.txt_Remarks.Location = New System.Drawing.Point(480, 132)
        Me.txt_Remarks.Name = "txt_Remarks"
        Me.txt_Remarks.Size = New System.Drawing.Size(210, 20)
        Me.txt_Remarks.TabIndex = 7
        Me.txt_Remarks.MaxLength = 200
        '
        'lbl_Prefix
        '
        Me.lbl_Prefix.Location = New System.Drawing.Point(16, 163)
        Me.lbl_Prefix.Name = "lbl_Prefix"
        Me.lbl_Prefix.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Prefix.Text = "Code Prefix"
        '
        'txt_Prefix
        '
        Me.txt_Prefix.Location = New System.Drawing.Point(130, 160)
        Me.txt_Prefix.Name = "txt_Prefix"
        Me.txt_Prefix.Size = New System.Drawing.Size(210, 20)
        Me.txt_Prefix.TabIndex = 8
        Me.txt_Prefix.MaxLength = 10
        '
        'lbl_Suffix
        '
        Me.lbl_Suffix.Location = New System.Drawing.Point(366, 163)
        Me.lbl_Suffix.Name = "lbl_Suffix"
        Me.lbl_Suffix.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Suffix.Text = "Code Suffix"
        '
        'txt_Suffix
        '
        Me.txt_Suffix.Location = New System.Drawing.Point(480, 160)
        Me.txt_Suffix.Name = "txt_Suffix"
        Me.txt_Suffix.Size = New System.Drawing.Size(210, 20)
        Me.txt_Suffix.TabIndex = 9
        Me.txt_Suffix.MaxLength = 10
        '
        'lbl_StartNo
        '
        Me.lbl_StartNo.Location = New System.Drawing.Point(16, 191)
        Me.lbl_StartNo.Name = "lbl_StartNo"
        Me.lbl_StartNo.Size = New System.Drawing.Size(110, 17)
        Me.lbl_StartNo.Text = "Start No"
        '
        'txt_StartNo
        '
        Me.txt_StartNo.Location = New System.Drawing.Point(130, 188)
        Me.txt_StartNo.Name = "txt_StartNo"
        Me.txt_StartNo.Size = New System.Drawing.Size(210, 20)
        Me.txt_StartNo.TabIndex = 10
        Me.txt_StartNo.MaxLength = 9
        '
        'lbl_Width
        '
        Me.lbl_Width.Location = New System.Drawing.Point(366, 191)
        Me.lbl_Width.Name = "lbl_Width"
        Me.lbl_Width.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Width.Text = "Code Width"
        '
        'txt_Width
        '
        Me.txt_Width.Location = New System.Drawing.Point(480, 188)
        Me.txt_Width.Name = "txt_Width"
        Me.txt_Width.Size = New System.Drawing.Size(210, 20)
        Me.txt_Width.TabIndex = 11
        Me.txt_Width.MaxLength = 2
        '
        'lbl_PadChar
        '
        Me.lbl_PadChar.Location = New System.Drawing.Point(16, 219)
        Me.lbl_PadChar.Name = "lbl_PadChar"
        Me.lbl_PadChar.Size = New System.Drawing.Size(110, 17)
        Me.lbl_PadChar.Text = "Pad Character"
        '
        'txt_PadChar
        '
        Me.txt_PadChar.Location = New System.Drawing.Point(130, 216)
        Me.txt_PadChar.Name = "txt_PadChar"
        Me.txt_PadChar.Size = New System.Drawing.Size(210, 20)
        Me.txt_PadChar.TabIndex = 12
        Me.txt_PadChar.MaxLength = 1
        '
        'frm_BranchMaster
        '
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.txt_PadChar)
        Me.Controls.Add(Me.lbl_PadChar)
        Me.Controls.Add(Me.txt_Width)
        Me.Controls.Add(Me.lbl_Width)
        Me.Controls.Add(Me.txt_StartNo)
        Me.Controls.Add(Me.lbl_StartNo)
        Me.Controls.Add(Me.txt_Suffix)
        Me.Controls.Add(Me.lbl_Suffix)
        Me.Controls.Add(Me.txt_Prefix)
        Me.Controls.Add(Me.lbl_Prefix)
        Me.Controls.Add(Me.txt_Remarks)
        Me.Controls.Add(Me.lbl_Remarks)
        Me.Controls.Add(Me.txt_Mobile)
        Me.Controls.Add(Me.lbl_Mobile)
        Me.Controls.Add(Me.txt_Phone)
        Me.Controls.Add(Me.lbl_Phone)
        Me.Controls.Add(Me.txt_Pin)
        Me.Controls.Add(Me.lbl_Pin)
        Me.Controls.Add(Me.txt_Address2)
        Me.Controls.Add(Me.lbl_Address2)
        Me.Controls.Add(Me.txt_Address1)
        Me.Controls.Add(Me.lbl_Address1)
        Me.Controls.Add(Me.txt_Email)
        Me.Controls.Add(Me.lbl_Email)
        Me.Controls.Add(Me.txt_BranchName)
        Me.Controls.Add(Me.lbl_BranchName)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(720, 260)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_BranchMaster"
        Me.Name = "frm_BranchMaster"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_BranchName As System.Windows.Forms.Label
    Friend WithEvents txt_BranchName As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Email As System.Windows.Forms.Label
    Friend WithEvents txt_Email As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Address1 As System.Windows.Forms.Label
    Friend WithEvents txt_Address1 As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Address2 As System.Windows.Forms.Label
    Friend WithEvents txt_Address2 As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Pin As System.Windows.Forms.Label
    Friend WithEvents txt_Pin As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Phone As System.Windows.Forms.Label
    Friend WithEvents txt_Phone As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Mobile As System.Windows.Forms.Label
    Friend WithEvents txt_Mobile As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Remarks As System.Windows.Forms.Label
    Friend WithEvents txt_Remarks As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Prefix As System.Windows.Forms.Label
    Friend WithEvents txt_Prefix As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Suffix As System.Windows.Forms.Label
    Friend WithEvents txt_Suffix As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_StartNo As System.Windows.Forms.Label
    Friend WithEvents txt_StartNo As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Width As System.Windows.Forms.Label
    Friend WithEvents txt_Width As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_PadChar As System.Windows.Forms.Label
    Friend WithEvents txt_PadChar As CustomTextBox.CustomTextBox
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
