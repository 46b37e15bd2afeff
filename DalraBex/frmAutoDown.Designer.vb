<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoDown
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
        Me.btn_Download = New System.Windows.Forms.Button()
        Me.btn_Exit = New System.Windows.Forms.Button()
        Me.lbl_Interval = New System.Windows.Forms.Label()
        Me.lbl_Last = New System.Windows.Forms.Label()
        Me.lst_Log = New System.Windows.Forms.ListBox()
        Me.tmr_Download = New System.Windows.Forms.Timer(Me.components)
        Me.pnl_Header.SuspendLayout()
        Me.pnl_Button.SuspendLayout()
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
        Me.lbl_Header.Text = "Auto Download Punch"
        Me.lbl_Header.Name = "lbl_Header"
        '
        'pnl_Button
        '
        Me.pnl_Button.Controls.Add(Me.btn_Download)
        Me.pnl_Button.Controls.Add(Me.btn_Exit)
        Me.pnl_Button.Controls.Add(Me.lbl_Interval)
        Me.pnl_Button.Controls.Add(Me.lbl_Last)
        Me.pnl_Button.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Button.Size = New System.Drawing.Size(600, 34)
        Me.pnl_Button.Name = "pnl_Button"
        '
        'btn_Download
        '
        Me.btn_Download.Size = New System.Drawing.Size(110, 26)
        Me.btn_Download.Text = "Download &Now"
        Me.btn_Download.Name = "btn_Download"
        '
        'btn_Exit
        '
        Me.btn_Exit.Size = New System.Drawing.Size(75, 26)
        Me.btn_Exit.Text = "E&xit"
        Me.btn_Exit.Name = "btn_Exit"
        '
        'lbl_Interval
        '
        Me.lbl_Interval.Size = New System.Drawing.Size(140, 26)
        Me.lbl_Interval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Interval.Name = "lbl_Interval"
        '
        'lbl_Last
        '
        Me.lbl_Last.Size = New System.Drawing.Size(220, 26)
        Me.lbl_Last.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Last.Name = "lbl_Last"
        '
        'lst_Log
        '
        Me.lst_Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_Log.Name = "lst_Log"
        '
        'tmr_Download
        '
        '
        'frmAutoDown
        '
        Me.ClientSize = New System.Drawing.Size(560, 320)
        Me.Controls.Add(Me.lst_Log)
        Me.Controls.Add(Me.pnl_Button)
        Me.Controls.Add(Me.pnl_Header)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmAutoDown"
        Me.Text = "Auto Download"
        Me.pnl_Header.ResumeLayout(False)
        Me.pnl_Button.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnl_Header As System.Windows.Forms.Panel
    Friend WithEvents lbl_Header As System.Windows.Forms.Label
    Friend WithEvents pnl_Button As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_Download As System.Windows.Forms.Button
    Friend WithEvents btn_Exit As System.Windows.Forms.Button
    Friend WithEvents lbl_Interval As System.Windows.Forms.Label
    Friend WithEvents lbl_Last As System.Windows.Forms.Label
    Friend WithEvents lst_Log As System.Windows.Forms.ListBox
    Friend WithEvents tmr_Download As System.Windows.Forms.Timer
End Class
