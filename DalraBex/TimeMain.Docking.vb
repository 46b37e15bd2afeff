' Shows one content panel at a time and gives navigation controls hover feedback. DockPanel fills
' the form with a panel, while UnDockPanel parks a panel off-screen and resets its navigation
' control's image. Mouse enter saves a control's background in the shared imgCurrentNavImage field
' and mouse leave restores it, so the two must pair up. Child controls forward their events to
' their parent.
Imports CustomControls.TextBox
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Math


Partial Public Class TimeMain
    Inherits System.Windows.Forms.Form

#Region "screen docking code"
    ' Screen docking code. Basically just moves and sets the size/visibility of the screen
    Private Sub DockPanel(ByRef objPanel As Panel)
        objPanel.Dock = DockStyle.Fill
        With objPanel
            ' Only "pnlPatients" sets strActiveScreen; other names keep its previous value.
            Select Case .Name
                Case "pnlPatients"
                    strActiveScreen = "Patients"
                Case "pnlClinic"
                Case "pnlUsers"

            End Select

        End With
    End Sub
    Private Sub UnDockPanel(ByRef objPanel As Panel, ByRef objNavControl As Control)
        ' moves the panels and clears them up
        With objPanel
            .Dock = DockStyle.None
            ' The panel is moved to 5000,5000 rather than hidden.
            .Location = New Point(5000, 5000)
            objNavControl.BackgroundImage = imlNavigation.Images(1)
        End With
    End Sub

#End Region

    Private Sub NavigationPanel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' shared code for when the mouse enters the control area
        With sender ' set the new background image
            ' With on an Object uses late binding, so sender needs BackgroundImage and Cursor
            ' members at run time.
            imgCurrentNavImage = .backgroundimage
            .backgroundimage = imlNavigation.Images(2)
            .Cursor = Cursors.Hand
        End With

    End Sub

    Private Sub NavigationPanel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        With sender ' restore the saved background image
            .backgroundimage = imgCurrentNavImage
            .Cursor = Cursors.Default
        End With
    End Sub
    Private Sub NavigationPanel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Replacing the saved image makes the next MouseLeave show image 0 instead of the one
        ' saved on enter.
        imgCurrentNavImage = imlNavigation.Images(0)

    End Sub

    Private Sub NavigationChildControl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Hovering a child highlights its parent control.
        NavigationPanel_MouseEnter(sender.Parent, e)
    End Sub

    Private Sub NavigationChildControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        NavigationPanel_MouseLeave(sender.Parent, e)
    End Sub

    Private Sub NavigationChildControl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        NavigationPanel_MouseUp(sender.parent, e)
    End Sub
End Class
