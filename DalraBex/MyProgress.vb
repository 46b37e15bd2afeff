''' <summary>
''' The "please wait" window: show_data shows it with a message over the running work; the caller
''' closes or disposes it when the work is done.
''' </summary>
Public Class MyProgress
    Inherits System.Windows.Forms.Form

    Private WithEvents lbl_Message As System.Windows.Forms.Label
    Private WithEvents pgb_Wait As System.Windows.Forms.ProgressBar

    Public Sub New()
        Me.lbl_Message = New System.Windows.Forms.Label()
        Me.pgb_Wait = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        Me.lbl_Message.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Message.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Message.Size = New System.Drawing.Size(336, 40)
        Me.lbl_Message.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.pgb_Wait.Location = New System.Drawing.Point(12, 58)
        Me.pgb_Wait.Size = New System.Drawing.Size(336, 18)
        Me.pgb_Wait.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.BackColor = System.Drawing.Color.SeaShell
        Me.ClientSize = New System.Drawing.Size(360, 88)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.pgb_Wait)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>Shows the window with strMessage and paints it before the caller's work goes on.</summary>
    Public Sub show_data(ByVal strMessage As String)
        Me.lbl_Message.Text = strMessage
        Me.Text = strMessage
        If Not Me.Visible Then Me.Show()
        Me.Refresh()
        System.Windows.Forms.Application.DoEvents()
    End Sub

End Class
