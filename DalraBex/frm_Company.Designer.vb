<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Company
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
        Me.lbl_CompCode = New System.Windows.Forms.Label()
        Me.txt_CompCode = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_CompName = New System.Windows.Forms.Label()
        Me.txt_CompName = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Address1 = New System.Windows.Forms.Label()
        Me.txt_Address1 = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Address2 = New System.Windows.Forms.Label()
        Me.txt_Address2 = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Country = New System.Windows.Forms.Label()
        Me.txt_Country = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_State = New System.Windows.Forms.Label()
        Me.txt_State = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_City = New System.Windows.Forms.Label()
        Me.txt_City = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Pin = New System.Windows.Forms.Label()
        Me.txt_Pin = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Phone = New System.Windows.Forms.Label()
        Me.txt_Phone = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_Email = New System.Windows.Forms.Label()
        Me.txt_Email = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_web = New System.Windows.Forms.Label()
        Me.txt_web = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_TinNo = New System.Windows.Forms.Label()
        Me.txt_TinNo = New CustomTextBox.CustomTextBox(Me.components)
        Me.lbl_PanNo = New System.Windows.Forms.Label()
        Me.txt_PanNo = New CustomTextBox.CustomTextBox(Me.components)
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
        Me.lbl_Header.Text = "Company Master"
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
        'lbl_CompCode
        '
        Me.lbl_CompCode.Location = New System.Drawing.Point(16, 51)
        Me.lbl_CompCode.Name = "lbl_CompCode"
        Me.lbl_CompCode.Size = New System.Drawing.Size(110, 17)
        Me.lbl_CompCode.Text = "Company Code"
        '
        'txt_CompCode
        '
        Me.txt_CompCode.Location = New System.Drawing.Point(130, 48)
        Me.txt_CompCode.Name = "txt_CompCode"
        Me.txt_CompCode.Size = New System.Drawing.Size(210, 20)
        Me.txt_CompCode.TabIndex = 0
        Me.txt_CompCode.MaxLength = 15
        '
        'lbl_CompName
        '
        Me.lbl_CompName.Location = New System.Drawing.Point(366, 51)
        Me.lbl_CompName.Name = "lbl_CompName"
        Me.lbl_CompName.Size = New System.Drawing.Size(110, 17)
        Me.lbl_CompName.Text = "Company Name"
        '
        'txt_CompName
        '
        Me.txt_CompName.Location = New System.Drawing.Point(480, 48)
        Me.txt_CompName.Name = "txt_CompName"
        Me.txt_CompName.Size = New System.Drawing.Size(210, 20)
        Me.txt_CompName.TabIndex = 1
        Me.txt_CompName.MaxLength = 100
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
        'lbl_Country
        '
        Me.lbl_Country.Location = New System.Drawing.Point(16, 107)
        Me.lbl_Country.Name = "lbl_Country"
        Me.lbl_Country.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Country.Text = "Country"
        '
        'txt_Country
        '
        Me.txt_Country.Location = New System.Drawing.Point(130, 104)
        Me.txt_Country.Name = "txt_Country"
        Me.txt_Country.Size = New System.Drawing.Size(210, 20)
        Me.txt_Country.TabIndex = 4
        Me.txt_Country.MaxLength = 100
        '
        'lbl_State
        '
        Me.lbl_State.Location = New System.Drawing.Point(366, 107)
        Me.lbl_State.Name = "lbl_State"
        Me.lbl_State.Size = New System.Drawing.Size(110, 17)
        Me.lbl_State.Text = "State"
        '
        'txt_State
        '
        Me.txt_State.Location = New System.Drawing.Point(480, 104)
        Me.txt_State.Name = "txt_State"
        Me.txt_State.Size = New System.Drawing.Size(210, 20)
        Me.txt_State.TabIndex = 5
        Me.txt_State.MaxLength = 50
        '
        'lbl_City
        '
        Me.lbl_City.Location = New System.Drawing.Point(16, 135)
        Me.lbl_City.Name = "lbl_City"
        Me.lbl_City.Size = New System.Drawing.Size(110, 17)
        Me.lbl_City.Text = "City"
        '
        'txt_City
        '
        Me.txt_City.Location = New System.Drawing.Point(130, 132)
        Me.txt_City.Name = "txt_City"
        Me.txt_City.Size = New System.Drawing.Size(210, 20)
        Me.txt_City.TabIndex = 6
        Me.txt_City.MaxLength = 50
        '
        'lbl_Pin
        '
        Me.lbl_Pin.Location = New System.Drawing.Point(366, 135)
        Me.lbl_Pin.Name = "lbl_Pin"
        Me.lbl_Pin.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Pin.Text = "Pin Code"
        '
        'txt_Pin
        '
        Me.txt_Pin.Location = New System.Drawing.Point(480, 132)
        Me.txt_Pin.Name = "txt_Pin"
        Me.txt_Pin.Size = New System.Drawing.Size(210, 20)
        Me.txt_Pin.TabIndex = 7
        Me.txt_Pin.MaxLength = 20
        '
        'lbl_Phone
        '
        Me.lbl_Phone.Location = New System.Drawing.Point(16, 163)
        Me.lbl_Phone.Name = "lbl_Phone"
        Me.lbl_Phone.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Phone.Text = "Phone No"
        '
        'txt_Phone
        '
        Me.txt_Phone.Location = New System.Drawing.Point(130, 160)
        Me.txt_Phone.Name = "txt_Phone"
        Me.txt_Phone.Size = New System.Drawing.Size(210, 20)
        Me.txt_Phone.TabIndex = 8
        Me.txt_Phone.MaxLength = 50
        '
        'lbl_Email
        '
        Me.lbl_Email.Location = New System.Drawing.Point(366, 163)
        Me.lbl_Email.Name = "lbl_Email"
        Me.lbl_Email.Size = New System.Drawing.Size(110, 17)
        Me.lbl_Email.Text = "Email Id"
        '
        'txt_Email
        '
        Me.txt_Email.Location = New System.Drawing.Point(480, 160)
        Me.txt_Email.Name = "txt_Email"
        Me.txt_Email.Size = New System.Drawing.Size(210, 20)
        Me.txt_Email.TabIndex = 9
        Me.txt_Email.MaxLength = 100
        '
        'lbl_web
        '
        Me.lbl_web.Location = New System.Drawing.Point(16, 191)
        Me.lbl_web.Name = "lbl_web"
        Me.lbl_web.Size = New System.Drawing.Size(110, 17)
        Me.lbl_web.Text = "Website"
        '
        'txt_web
        '
        Me.txt_web.Location = New System.Drawing.Point(130, 188)
        Me.txt_web.Name = "txt_web"
        Me.txt_web.Size = New System.Drawing.Size(210, 20)
        Me.txt_web.TabIndex = 10
        Me.txt_web.MaxLength = 100
        '
        'lbl_TinNo
        '
        Me.lbl_TinNo.Location = New System.Drawing.Point(366, 191)
        Me.lbl_TinNo.Name = "lbl_TinNo"
        Me.lbl_TinNo.Size = New System.Drawing.Size(110, 17)
        Me.lbl_TinNo.Text = "TIN No"
        '
        'txt_TinNo
        '
        Me.txt_TinNo.Location = New System.Drawing.Point(480, 188)
        Me.txt_TinNo.Name = "txt_TinNo"
        Me.txt_TinNo.Size = New System.Drawing.Size(210, 20)
        Me.txt_TinNo.TabIndex = 11
        Me.txt_TinNo.MaxLength = 30
        '
        'lbl_PanNo
        '
        Me.lbl_PanNo.Location = New System.Drawing.Point(16, 219)
        Me.lbl_PanNo.Name = "lbl_PanNo"
        Me.lbl_PanNo.Size = New System.Drawing.Size(110, 17)
        Me.lbl_PanNo.Text = "PAN No"
        '
        'txt_PanNo
        '
        Me.txt_PanNo.Location = New System.Drawing.Point(130, 216)
        Me.txt_PanNo.Name = "txt_PanNo"
        Me.txt_PanNo.Size = New System.Drawing.Size(210, 20)
        Me.txt_PanNo.TabIndex = 12
        Me.txt_PanNo.MaxLength = 30
        '
        'frm_Company
        '
        Me.pnl_Header.Controls.Add(Me.btn_Exit)
        Me.pnl_Header.Controls.Add(Me.btn_Save)
        Me.pnl_Header.Controls.Add(Me.lbl_Header)
        Me.Controls.Add(Me.txt_PanNo)
        Me.Controls.Add(Me.lbl_PanNo)
        Me.Controls.Add(Me.txt_TinNo)
        Me.Controls.Add(Me.lbl_TinNo)
        Me.Controls.Add(Me.txt_web)
        Me.Controls.Add(Me.lbl_web)
        Me.Controls.Add(Me.txt_Email)
        Me.Controls.Add(Me.lbl_Email)
        Me.Controls.Add(Me.txt_Phone)
        Me.Controls.Add(Me.lbl_Phone)
        Me.Controls.Add(Me.txt_Pin)
        Me.Controls.Add(Me.lbl_Pin)
        Me.Controls.Add(Me.txt_City)
        Me.Controls.Add(Me.lbl_City)
        Me.Controls.Add(Me.txt_State)
        Me.Controls.Add(Me.lbl_State)
        Me.Controls.Add(Me.txt_Country)
        Me.Controls.Add(Me.lbl_Country)
        Me.Controls.Add(Me.txt_Address2)
        Me.Controls.Add(Me.lbl_Address2)
        Me.Controls.Add(Me.txt_Address1)
        Me.Controls.Add(Me.lbl_Address1)
        Me.Controls.Add(Me.txt_CompName)
        Me.Controls.Add(Me.lbl_CompName)
        Me.Controls.Add(Me.txt_CompCode)
        Me.Controls.Add(Me.lbl_CompCode)
        Me.Controls.Add(Me.pnl_Header)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(720, 260)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_Company"
        Me.Name = "frm_Company"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_CompCode As System.Windows.Forms.Label
    Friend WithEvents txt_CompCode As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_CompName As System.Windows.Forms.Label
    Friend WithEvents txt_CompName As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Address1 As System.Windows.Forms.Label
    Friend WithEvents txt_Address1 As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Address2 As System.Windows.Forms.Label
    Friend WithEvents txt_Address2 As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Country As System.Windows.Forms.Label
    Friend WithEvents txt_Country As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_State As System.Windows.Forms.Label
    Friend WithEvents txt_State As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_City As System.Windows.Forms.Label
    Friend WithEvents txt_City As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Pin As System.Windows.Forms.Label
    Friend WithEvents txt_Pin As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Phone As System.Windows.Forms.Label
    Friend WithEvents txt_Phone As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_Email As System.Windows.Forms.Label
    Friend WithEvents txt_Email As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_web As System.Windows.Forms.Label
    Friend WithEvents txt_web As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_TinNo As System.Windows.Forms.Label
    Friend WithEvents txt_TinNo As CustomTextBox.CustomTextBox
    Friend WithEvents lbl_PanNo As System.Windows.Forms.Label
    Friend WithEvents txt_PanNo As CustomTextBox.CustomTextBox
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider
End Class
