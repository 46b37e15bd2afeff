<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeviceSdk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDeviceSdk))
        Me.AxSBXPC = New AxSBXPCLib.AxSBXPC()
        CType(Me.AxSBXPC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxSBXPC
        '
        Me.AxSBXPC.Enabled = True
        Me.AxSBXPC.Location = New System.Drawing.Point(41, 19)
        Me.AxSBXPC.Name = "AxSBXPC"
        Me.AxSBXPC.OcxState = CType(resources.GetObject("AxSBXPC.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxSBXPC.Size = New System.Drawing.Size(100, 50)
        Me.AxSBXPC.TabIndex = 0
        '
        'frmDeviceSdk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 83)
        Me.Controls.Add(Me.AxSBXPC)
        Me.Name = "frmDeviceSdk"
        Me.Text = "frmDeviceSdk"
        CType(Me.AxSBXPC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxSBXPC As AxSBXPCLib.AxSBXPC
End Class
