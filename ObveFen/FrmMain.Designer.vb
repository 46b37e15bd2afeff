<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.cmdStartMonitoring = New System.Windows.Forms.Button()
        Me.cmdStopMonitoring = New System.Windows.Forms.Button()
        Me.txtPortNo = New System.Windows.Forms.TextBox()
        Me.lblPortNo = New System.Windows.Forms.Label()
        Me.btnPunchDetails = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblLastPunchDtls = New System.Windows.Forms.Label()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.label2 = New System.Windows.Forms.Label()
        Me.btnMinimise = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.label3 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.AxAxImage1 = New AxAXIMAGELib.AxAxImage()
        Me.AxRealSvrOcxTcp1 = New AxRealSvrOcxTcpLib.AxRealSvrOcxTcp()
        Me.Panel1.SuspendLayout()
        Me.pnlHeader.SuspendLayout()
        CType(Me.AxAxImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxRealSvrOcxTcp1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdStartMonitoring
        '
        Me.cmdStartMonitoring.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStartMonitoring.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartMonitoring.Location = New System.Drawing.Point(17, 109)
        Me.cmdStartMonitoring.Name = "cmdStartMonitoring"
        Me.cmdStartMonitoring.Size = New System.Drawing.Size(151, 51)
        Me.cmdStartMonitoring.TabIndex = 0
        Me.cmdStartMonitoring.Text = "Start Monitoring"
        Me.cmdStartMonitoring.UseVisualStyleBackColor = False
        '
        'cmdStopMonitoring
        '
        Me.cmdStopMonitoring.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStopMonitoring.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStopMonitoring.Location = New System.Drawing.Point(168, 109)
        Me.cmdStopMonitoring.Name = "cmdStopMonitoring"
        Me.cmdStopMonitoring.Size = New System.Drawing.Size(151, 51)
        Me.cmdStopMonitoring.TabIndex = 1
        Me.cmdStopMonitoring.Text = "Stop Monitoring"
        Me.cmdStopMonitoring.UseVisualStyleBackColor = False
        '
        'txtPortNo
        '
        Me.txtPortNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtPortNo.Enabled = False
        Me.txtPortNo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortNo.Location = New System.Drawing.Point(135, 75)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(55, 27)
        Me.txtPortNo.TabIndex = 2
        Me.txtPortNo.Text = "7005"
        Me.txtPortNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPortNo
        '
        Me.lblPortNo.AutoSize = True
        Me.lblPortNo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortNo.ForeColor = System.Drawing.Color.White
        Me.lblPortNo.Location = New System.Drawing.Point(16, 79)
        Me.lblPortNo.Name = "lblPortNo"
        Me.lblPortNo.Size = New System.Drawing.Size(113, 19)
        Me.lblPortNo.TabIndex = 5
        Me.lblPortNo.Text = "Port Number"
        '
        'btnPunchDetails
        '
        Me.btnPunchDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPunchDetails.ForeColor = System.Drawing.Color.White
        Me.btnPunchDetails.Location = New System.Drawing.Point(554, 200)
        Me.btnPunchDetails.Name = "btnPunchDetails"
        Me.btnPunchDetails.Size = New System.Drawing.Size(75, 23)
        Me.btnPunchDetails.TabIndex = 106
        Me.btnPunchDetails.Text = "More..."
        Me.btnPunchDetails.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblLastPunchDtls)
        Me.Panel1.ForeColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(328, 75)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(295, 117)
        Me.Panel1.TabIndex = 107
        '
        'lblLastPunchDtls
        '
        Me.lblLastPunchDtls.AutoSize = True
        Me.lblLastPunchDtls.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastPunchDtls.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.lblLastPunchDtls.Location = New System.Drawing.Point(3, 2)
        Me.lblLastPunchDtls.Name = "lblLastPunchDtls"
        Me.lblLastPunchDtls.Size = New System.Drawing.Size(15, 15)
        Me.lblLastPunchDtls.TabIndex = 110
        Me.lblLastPunchDtls.Text = "P"
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.Green
        Me.pnlHeader.Controls.Add(Me.label2)
        Me.pnlHeader.Controls.Add(Me.btnMinimise)
        Me.pnlHeader.Controls.Add(Me.btnExit)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(635, 32)
        Me.pnlHeader.TabIndex = 108
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.ForeColor = System.Drawing.Color.White
        Me.label2.Location = New System.Drawing.Point(2, 6)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(216, 22)
        Me.label2.TabIndex = 106
        Me.label2.Text = "Punch Autodownloader"
        '
        'btnMinimise
        '
        Me.btnMinimise.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMinimise.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnMinimise.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMinimise.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinimise.ForeColor = System.Drawing.Color.Red
        Me.btnMinimise.Image = CType(resources.GetObject("btnMinimise.Image"), System.Drawing.Image)
        Me.btnMinimise.Location = New System.Drawing.Point(573, 1)
        Me.btnMinimise.Name = "btnMinimise"
        Me.btnMinimise.Size = New System.Drawing.Size(30, 30)
        Me.btnMinimise.TabIndex = 4
        Me.btnMinimise.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.Red
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(604, 1)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(30, 30)
        Me.btnExit.TabIndex = 3
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.label3.Location = New System.Drawing.Point(325, 47)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(115, 15)
        Me.label3.TabIndex = 109
        Me.label3.Text = "Last Punch Details :"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'AxAxImage1
        '
        Me.AxAxImage1.Enabled = True
        Me.AxAxImage1.Location = New System.Drawing.Point(70, 183)
        Me.AxAxImage1.Name = "AxAxImage1"
        Me.AxAxImage1.OcxState = CType(resources.GetObject("AxAxImage1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxAxImage1.Size = New System.Drawing.Size(59, 40)
        Me.AxAxImage1.TabIndex = 4
        Me.AxAxImage1.Visible = False
        '
        'AxRealSvrOcxTcp1
        '
        Me.AxRealSvrOcxTcp1.Enabled = True
        Me.AxRealSvrOcxTcp1.Location = New System.Drawing.Point(17, 183)
        Me.AxRealSvrOcxTcp1.Name = "AxRealSvrOcxTcp1"
        Me.AxRealSvrOcxTcp1.OcxState = CType(resources.GetObject("AxRealSvrOcxTcp1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxRealSvrOcxTcp1.Size = New System.Drawing.Size(32, 32)
        Me.AxRealSvrOcxTcp1.TabIndex = 3
        Me.AxRealSvrOcxTcp1.Visible = False
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(635, 226)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnPunchDetails)
        Me.Controls.Add(Me.lblPortNo)
        Me.Controls.Add(Me.AxAxImage1)
        Me.Controls.Add(Me.AxRealSvrOcxTcp1)
        Me.Controls.Add(Me.txtPortNo)
        Me.Controls.Add(Me.cmdStopMonitoring)
        Me.Controls.Add(Me.cmdStartMonitoring)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.AxAxImage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxRealSvrOcxTcp1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdStartMonitoring As System.Windows.Forms.Button
    Friend WithEvents cmdStopMonitoring As System.Windows.Forms.Button
    Friend WithEvents txtPortNo As System.Windows.Forms.TextBox
    Friend WithEvents AxRealSvrOcxTcp1 As AxRealSvrOcxTcpLib.AxRealSvrOcxTcp
    Friend WithEvents AxAxImage1 As AxAXIMAGELib.AxAxImage
    Friend WithEvents lblPortNo As System.Windows.Forms.Label
    Private WithEvents btnPunchDetails As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents btnMinimise As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblLastPunchDtls As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon

End Class
