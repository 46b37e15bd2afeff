' Click handlers for the home control's master and attendance buttons. Each master button disposes
' the home control, stores its trimmed caption in the shared strBtnName, then hands control to
' myStartupForm to open the matching screen. Most lookup masters go through one routine,
' Common_Master_Call, which is given an upper-case key and two descriptive strings. The employee
' and device screens have their own entry points and are followed by a VideoHelp_Tag call. The
' attendance download button instead opens a modal dialog and leaves the home control in place.
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Management
Imports Microsoft.Office

Partial Public Class UserControl_Home
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Forwards the original sender and event arguments to pnlEmp_Click, so the employee screen
    ''' opens through the same routine the startup form's own panel click uses; "EMPMST" is then
    ''' passed to VideoHelp_Tag.
    ''' </summary>
    Private Sub btn_EmpMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EmpMaster.Click
        Me.Dispose()
        strBtnName = btn_EmpMaster.Text.Trim
        myStartupForm.pnlEmp_Click(sender, e)
        myStartupForm.VideoHelp_Tag("EMPMST")
    End Sub

    ''' <summary>
    ''' Same sequence as the employee button, except that Device_Master takes no arguments and the
    ''' tag passed afterwards is "DEVICE".
    ''' </summary>
    Private Sub btn_Device_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Device.Click
        Me.Dispose()
        strBtnName = btn_Device.Text.Trim
        myStartupForm.Device_Master()
        myStartupForm.VideoHelp_Tag("DEVICE")
    End Sub

    ''' <summary>
    ''' Like every lookup master handler below, this differs from the others only in the key and the
    ''' two strings given to Common_Master_Call; none of these handlers calls VideoHelp_Tag.
    ''' </summary>
    Private Sub btn_Department_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Department.Click
        Me.Dispose()
        strBtnName = btn_Department.Text.Trim
        myStartupForm.Common_Master_Call("DEPARTMENT", "Department Information", "Department Master")
    End Sub

    Private Sub btn_Branch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Branch.Click
        Me.Dispose()
        strBtnName = btn_Branch.Text.Trim
        myStartupForm.Common_Master_Call("BRANCH", "Branch Information", "Branch Master")
    End Sub

    Private Sub btn_religion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_religion.Click
        Me.Dispose()
        strBtnName = btn_religion.Text.Trim
        myStartupForm.Common_Master_Call("RELIGION", "Religion Information", "Religion Master")
    End Sub

    Private Sub btn_Social_Status_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Social_Status.Click
        Me.Dispose()
        strBtnName = btn_Social_Status.Text.Trim
        myStartupForm.Common_Master_Call("SOCIALSTATUS", "Social Status Information", "Social Status Master")
    End Sub

    Private Sub btn_Blood_grp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Blood_grp.Click
        Me.Dispose()
        strBtnName = btn_Blood_grp.Text.Trim
        myStartupForm.Common_Master_Call("BLOODGROUP", "Blood Group Information", "Blood Group Master")
    End Sub

    Private Sub btn_Designation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Designation.Click
        Me.Dispose()
        strBtnName = btn_Designation.Text.Trim
        myStartupForm.Common_Master_Call("DESIGNATION", "Designation Information", "Designation Master")
    End Sub

    Private Sub btn_Grade_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Grade.Click
        Me.Dispose()
        strBtnName = btn_Grade.Text.Trim
        myStartupForm.Common_Master_Call("GRADE", "Grade Information", "Grade Master")
    End Sub

    Private Sub btn_Country_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Country.Click
        Me.Dispose()
        strBtnName = btn_Country.Text.Trim
        myStartupForm.Common_Master_Call("COUNTRY", "Country Master Information", "Country Master")
    End Sub

    Private Sub btn_State_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_State.Click
        Me.Dispose()
        strBtnName = btn_State.Text.Trim
        myStartupForm.Common_Master_Call("STATE", "State Master Information", "State Master")
    End Sub

    Private Sub Btn_City_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_City.Click
        Me.Dispose()
        strBtnName = btn_City.Text.Trim
        myStartupForm.Common_Master_Call("CITY", "City Master Information", "City Master")
    End Sub


    Private Sub btn_Downloadd_Att_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Downloadd_Att.Click
        ' The download form's constructor receives the shared strDbtype value, so the dialog works
        ' from whatever that value holds at click time.
        Dim objPunchDown As New frmPunchDownload(strDbtype)
        ' ShowDialog blocks until the download form closes, and the form is disposed right after,
        ' so every click builds a fresh instance; unlike the master buttons, the home control
        ' itself is not disposed here.
        objPunchDown.ShowDialog()
        objPunchDown.Dispose()
    End Sub
End Class
