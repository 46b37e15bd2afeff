' Drives the main window's navigation and its release and license housekeeping. Each menu or
' shortcut handler sets the shared Test marker and calls TextShow to pick the screen title. It
' then updates the shared screen flags through Enable_MainButton, builds a user control, applies
' UserAccess restrictions for any user other than id 1, and swaps the control into pnlMain. A
' handler exits early when its flag is false, and Enable_MainButton clears the flag of the screen
' just opened, so clicking that button again does nothing until another screen is chosen. The
' class also reads the installed release from the database and checks a license server for a newer
' release on a background worker, showing a popup notifier when one exists.
Imports BCLWeldaRo

Imports System.Data.OleDb
Imports System.Management
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Threading

Imports System.IO

Imports Microsoft.Win32
Imports System.ServiceProcess

Partial Public Class TimeMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the release table read by LoadMaxRelease; each call replaces it.
    ''' </summary>
    Dim Dt_ReleaseInfo As New DataTable

    ''' <summary>
    ''' Reads the RELEASE master and treats the first row's rel_id and rel_version as the installed
    ''' release, then shows that version on the label and on the update link.
    ''' </summary>
    Public Function LoadMaxRelease() As Integer
        Using BclRelease As New BCLCommonMaster(m_Variable.G_ConString, "RELEASE", strDbtype, 1)
            Try
                Dt_ReleaseInfo = BclRelease.GetMaster(0, strDbtype).Tables("Master_info")
                ' With no rows, the current release id and version keep whatever values they had
                ' before.
                If Dt_ReleaseInfo.Rows.Count > 0 Then
                    ' intCurRelease_Id is the value that ShowPopup and Display_Popup compare
                    ' against intMaxRelease_Id to decide whether an update is offered.
                    m_Variable.intCurRelease_Id = Dt_ReleaseInfo.Rows(0).Item("rel_id")
                    m_Variable.strVersion = Dt_ReleaseInfo.Rows(0).Item("rel_version").ToString.Trim
                    Me.lbl_Version.Text = m_Variable.strVersion
                    Me.LinkLabel_newRelease.Text = "Click here to update version " & m_Variable.strVersion
                    Me.lbl_Version.Refresh()
                End If
            Catch ex As Exception
                ' Read errors are shown to the user and swallowed.
                MessageBox.Show(ex.Message.ToString)
            End Try
        End Using
    End Function

#Region "Recreate_DemoLic"

    ''' <summary>
    ''' Builds a caret-joined license record, writes it encrypted to strWindowPath and, in Server
    ''' mode, also stores it in company_rules row 1. Returns True on success, and False if the file
    ''' save fails or anything throws.
    ''' </summary>
    Private Function Recreate_DemoLic(ByVal dtValid1 As Date, ByVal strActStatus1 As String, ByVal strValidStatus1 As String, ByVal strSerial1 As String, ByVal strConModeStat As String) As Boolean
        Try

            dtValid = dtValid1
            ' An expiry date already in the past marks the license invalid and forces valid status
            ' "I", ignoring strValidStatus1. For example, a date of yesterday gives blnValidLic
            ' False and status "I".
            If dtValid < System.DateTime.Now Then
                m_Variable.blnValidLic = False
                strActStatus = strActStatus1
                strValidStatus = "I"
            Else
                m_Variable.blnValidLic = True
                strActStatus = strActStatus1
                strValidStatus = strValidStatus1
            End If

            ' Joins seven fields with "^" in a fixed order: activation status, date, valid status,
            ' machine count, employee count, serial and connection mode. The date uses a fixed
            ' format with the invariant culture, so the text does not change with regional
            ' settings.
            Dim strJoined As String = strActStatus & "^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & strValidStatus & "^" & m_Variable.intValid_Machine.ToString & "^" & m_Variable.intValid_Emp.ToString & "^" & strSerial1.ToString & "^" & strConModeStat

            'For 2nd Time Login or Start After Locking
            If System.IO.File.Exists(m_Variable.strWindowPath) Then
                ' Both the current and the previous license files are removed before writing, so
                ' only the fresh record remains on disk.
                System.IO.File.Delete(m_Variable.strWindowPath)
            End If
            If System.IO.File.Exists(m_Variable.strWindowPrevPath) Then
                System.IO.File.Delete(m_Variable.strWindowPrevPath)
            End If
            ' A failed save shows an error and returns False before the database is touched.
            If Not IOFunction.SaveEncriptFile(m_Variable.strWindowPath, strJoined) Then
                MessageBox.Show("Sorry product could not be activate..", "Please contact support our team!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Recreate_DemoLic = False
                Exit Function
            End If
            ' Only the exact, case-sensitive mode "Server" also updates the database copy.
            If strConModeStat = "Server" Then
                Using BCLDev As New BCLDevice(m_Variable.G_ConString, 0, strDbtype)
                    ' blnAccess selects the column name, value_data or value. Single quotes in the
                    ' ciphertext are doubled so the SQL string literal stays intact.
                    If m_Variable.blnAccess Then
                        ' DeleteBackup is handed the UPDATE statement to execute.
                        BCLDev.DeleteBackup("Update company_rules set value_data='" & EncDec.EncryptData(strJoined).Replace("'", "''") & "' where id=1", strDbtype)
                    Else
                        BCLDev.DeleteBackup("Update company_rules set value='" & EncDec.EncryptData(strJoined).Replace("'", "''") & "' where id=1", strDbtype)
                    End If
                End Using
            End If
            Recreate_DemoLic = True
        Catch ex As Exception
            ' Any exception is shown and the function returns False.
            MsgBox(ex.Message.ToString)
            Recreate_DemoLic = False
        End Try
    End Function

#End Region
#Region "Show MdiClient "
    ''' <summary>
    ''' Holds the current screen title, which TextShow chooses from Test.
    ''' </summary>
    Dim strActiveScreen As String = "Projects"
    ''' <summary>
    ''' Maps Test to a title. When Test is empty, which is how every handler that passes a header
    ''' calls it, the header argument becomes the title. Any other value of Test leaves the title
    ''' unchanged. "Users" is compared case-sensitively, while the other values are upper-cased
    ''' first.
    ''' </summary>
    Private Sub TextShow(Optional ByVal strTopHeader As String = "")
        If Test.ToUpper = "EMPLOYEE" Then
            strActiveScreen = "Employee Master"
        ElseIf Test.ToUpper = "HOME" Then
            strActiveScreen = "HOME"
        ElseIf Test = "Users" Then
            strActiveScreen = "Users"
        ElseIf Test.ToUpper = "Device Master".ToUpper Then
            strActiveScreen = "Device Master"
        ElseIf Test.ToUpper = "" Then
            strActiveScreen = strTopHeader
        End If
    End Sub
#End Region
#Region "Project Menu"
    ''' <summary>
    ''' Opens the employee master. Test is set before the guard, so it stays "Employee" even when
    ''' the handler exits early.
    ''' </summary>
    Public Sub pnlEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EmpMaster.Click
        Test = ""
        Test = "Employee"

        ' Exits when the employee master is already open (its flag was cleared) or when
        ' blnEmpMstDisable turns it off.
        If m_Variable.blnEmpMaster = False Or m_Variable.blnEmpMstDisable = True Then
            Exit Sub
        End If
        ' Clears only blnEmpMaster, so this button is inert until another screen sets the flag
        ' back.
        Enable_MainButton(True, True, True, True, True, False, True)
        TextShow()
        Dim FrmEmp As New UserControlMain("EMPMST", "Employee Information")

        ' User id 1 skips restrictions. For everyone else, UserAccess with id 17 is applied to the
        ' control before it is shown.
        If m_Variable.intGlobalUserID <> 1 Then
            Dim Access_Check As New UserAccess(17, m_Variable.intGlobalUserID, strDbtype)
            Access_Check.ApplyRestriction(FrmEmp)
        End If
        ' Clear comes before Add so that pnlMain hosts exactly one screen at a time.
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(FrmEmp)
        pnlMain.Refresh()
        ' Shows the video help button and tags it for this screen.
        VideoHelp_Tag("EMPMST")
    End Sub
#End Region

#Region "Device Master And Shift"
    ''' <summary>
    ''' Has no flag guard of its own; the F8 shortcut checks blnDeviceDisable before calling it. It
    ''' sets blnHome so the Home button works again, and uses access id 28.
    ''' </summary>
    Public Sub Device_Master()
        Test = ""
        Test = "Device Master"
        TextShow()
        m_Variable.blnHome = True
        Dim FrmTeamJobPosition As New UserControlMain("DEVICE", "Device Configuration")
        If m_Variable.intGlobalUserID <> 1 Then
            Dim Access_Check As New UserAccess(28, m_Variable.intGlobalUserID, strDbtype)
            Access_Check.ApplyRestriction(FrmTeamJobPosition)
        End If
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(FrmTeamJobPosition)
        pnlMain.Refresh()
    End Sub
    ''' <summary>
    ''' Opens any UserControlMain screen by tag and header, with the title taken from the third
    ''' argument. Every tag gets the same access id, 34. The Category button and the F6 shortcut use
    ''' it.
    ''' </summary>
    Sub Common_Master_Call(ByVal strFrmTag As String, ByVal strFrmHeader As String, ByVal strTextShowDisplay As String)
        Test = ""
        TextShow(strTextShowDisplay)
        ' The home screen is left, so Home opens it again.
        m_Variable.blnHome = True
        Dim FrmDS As New UserControlMain(strFrmTag, strFrmHeader)
        If m_Variable.intGlobalUserID <> 1 Then
            Dim Access_Check As New UserAccess(34, m_Variable.intGlobalUserID, strDbtype)
            Access_Check.ApplyRestriction(FrmDS)
        End If

        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(FrmDS)
        pnlMain.Refresh()
    End Sub

    ''' <summary>
    ''' Like Shift_Master and ShiftRoster_Click, this opens its screen with no Handles clause, no
    ''' flag guard and no access restriction.
    ''' </summary>
    Public Sub Shift_Group(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Test = ""
        TextShow("Shift Group Details")
        m_Variable.blnHome = True
        Dim frmShift_Group As New UserControlMain("SHIFTGROUP", "Shift Group Details")
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(frmShift_Group)
        pnlMain.Refresh()
    End Sub
    Public Sub Shift_Master(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Test = ""
        TextShow("Shift Master")
        m_Variable.blnHome = True
        Dim frmShiftmaster As New UserControlMain("SHIFTMASTER", "Shift Details")
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(frmShiftmaster)
        pnlMain.Refresh()
    End Sub

#End Region

#Region "Employee Navigation Function"
    ''' <summary>
    ''' Exits when the group screen is already open. Otherwise it clears blnGroup and opens the
    ''' CATEGORY master through Common_Master_Call.
    ''' </summary>
    Private Sub pnlNavSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Category.Click
        If m_Variable.blnGroup = False Then Exit Sub
        Enable_MainButton(True, True, True, True, True, True, False)
        Call Common_Master_Call("CATEGORY", "Employee Group Information", "Employee Group Master")
        VideoHelp_Tag("CATEGORY")
    End Sub
#End Region
#Region "Home"
    ''' <summary>
    ''' Loads the home control without checking blnHome or changing any flags, unlike pnlHome_Click.
    ''' </summary>
    Public Sub MYHOme()
        Test = ""
        Test = "Home"
        TextShow()
        Dim FrmEmp As New UserControl_Home
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(FrmEmp)
    End Sub
    Public Sub pnlHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Home.Click
        Test = ""
        Test = "Home"
        ' Video help is hidden before the guard, so it is hidden even when Home is already shown.
        myStartupForm.VideoHelp_Tag("HIDE")
        ' A false blnHome means Home is the screen already open.
        If m_Variable.blnHome = False Then Exit Sub
        Enable_MainButton(False, True, True, True, True, True, True)
        TextShow()
        Dim FrmEmp As New UserControl_Home
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(FrmEmp)
    End Sub
#End Region

#Region "DownloadMenu"

    ''' <summary>
    ''' Opens the attendance download dialog modally and disposes it after it closes. pnlMain is
    ''' left unchanged.
    ''' </summary>
    Private Sub Panel5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Downloadd_Att.Click
        Test = ""
        ' Clears blnDownload, although this handler does not test that flag.
        Enable_MainButton(True, True, False, True, True, True, True)
        TextShow("Download Attendance")
        Dim FrmPunchDwLog As New frmPunchDownload(strDbtype)
        FrmPunchDwLog.ShowDialog()
        FrmPunchDwLog.Dispose()
    End Sub

#End Region
#Region "Attendance Log"
    ''' <summary>
    ''' Opens the date-wise punch log with access id 23; the F4 shortcut also reaches it.
    ''' </summary>
    Public Sub DailyattLog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DailyAttLog.Click
        Test = ""
        If m_Variable.blnDateWisePunch = False Then Exit Sub
        Enable_MainButton(True, True, True, True, False, True, True)
        TextShow("Daily Attendance Log")
        Dim FrmatdLog As New UserControl_Attendance("PUNCH_DAILY", "Date Wise Attendance Log Details ")
        If m_Variable.intGlobalUserID <> 1 Then
            Dim Access_Check As New UserAccess(23, m_Variable.intGlobalUserID, strDbtype)
            Access_Check.ApplyRestriction(FrmatdLog)
        End If
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(FrmatdLog)
        pnlMain.Refresh()
        VideoHelp_Tag("DATE_PUNCH")
    End Sub
#End Region

#Region "ProcessMenu"
    ''' <summary>
    ''' Opens the monthly attendance calculation with access id 29; the F5 shortcut also reaches it.
    ''' </summary>
    Public Sub MonthlyAttendance(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MonthlyAttendance.Click
        Test = ""
        If m_Variable.blnAttProcess = False Then Exit Sub
        Enable_MainButton(True, False, True, True, True, True, True)
        TextShow("Attendance Process")
        Dim frmMonthAtt As New UserControl_Attendance("CALCULATE_DAYS", "Calculate Monthly Attendance")
        If m_Variable.intGlobalUserID <> 1 Then
            Dim Access_Check As New UserAccess(29, m_Variable.intGlobalUserID, strDbtype)
            Access_Check.ApplyRestriction(frmMonthAtt)
        End If
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(frmMonthAtt)
        pnlMain.Refresh()
        VideoHelp_Tag("SALARY_PROCESS")
    End Sub
#End Region
#Region "Roster"
    Public Sub ShiftRoster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Test = ""
        TextShow("Shift Roster Master")
        m_Variable.blnHome = True
        Dim frmShiftRoster As New UserControlMain("ROSTERMASTER", "Shift Roster Details")
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(frmShiftRoster)
        pnlMain.Refresh()
    End Sub
#End Region

    ''' <summary>
    ''' Confirming ends the whole application, not just the session.
    ''' </summary>
    Private Sub Lnk_LogOut_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Lnk_LogOut.LinkClicked
        If MessageBox.Show("Are You Sure To Logout....", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' After InitializeComponent, shows the login user and time, hides the toggle button and the
    ''' top panel, and calls ShowQuick_Link, which hides the navigation panel and widens the content
    ''' panels.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        Me.lbl_User_Name.Text = m_Variable.strLoginUser_Name
        Me.lbl_User_Name.Refresh()

        ' The current Date is converted to label text using the current culture's format.
        Me.lbl_login_Time.Text = System.DateTime.Now
        Me.lbl_login_Time.Refresh()
        btn_ShowHide.Visible = False
        pnlTop.Visible = False
        ShowQuick_Link()
    End Sub

#Region "Projects Activites Form"
    ''' <summary>
    ''' Opens the employee-wise punch log, without an access restriction.
    ''' </summary>
    Public Sub pnl_Att_Log_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AttnLogAll.Click
        Test = ""
        If m_Variable.blnEmpWisePunch = False Then Exit Sub
        Enable_MainButton(True, True, True, False, True, True, True)
        TextShow("Attendance Log")
        Dim FrmdaiInf As New UserControl_Attendance("PUNCH", "Attendance Log Details")
        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(FrmdaiInf)
        pnlMain.Refresh()
        VideoHelp_Tag("EMP_PUNCH")
    End Sub

    ''' <summary>
    ''' Disposes the splash form when the timer fires. This method has no Handles clause.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSplash.Dispose()
    End Sub
    ''' <summary>
    ''' The button text decides the action. "Show Quick Link &gt;&gt;", set by ShowQuick_Link, means
    ''' the navigation panel is hidden, so HideQuickLink is called to display it. The comparison is
    ''' case-insensitive.
    ''' </summary>
    Private Sub btn_ShowHide_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ShowHide.Click
        If btn_ShowHide.Text.ToUpper = "SHOW Quick Link >>".ToUpper Then
            Call HideQuickLink()
        Else
            Call ShowQuick_Link()
        End If
    End Sub
    ''' <summary>
    ''' Hides the navigation panel and stretches the top and main panels across the form at x 0, 4
    ''' pixels narrower than the form. Sets blnShow to False.
    ''' </summary>
    Private Sub ShowQuick_Link()
        Me.btn_ShowHide.Text = "Show Quick Link >>"

        pnlNavigationBackground.Visible = False

        pnlTop.Width = Me.Width - 4
        Me.pnlTop.Location = New Point(0, pnlTop.Location.Y)

        pnlMain.Width = Me.Width - 4
        Me.pnlMain.Location = New Point(0, pnlMain.Location.Y)

        blnShow = False
    End Sub
    ''' <summary>
    ''' Shows the navigation panel and narrows both panels by its width, placing them at x 185 and
    ''' 188. For example, a 1000-pixel form with a 180-pixel panel leaves both panels 816 pixels
    ''' wide.
    ''' </summary>
    Private Sub HideQuickLink()
        Me.btn_ShowHide.Text = "Hide Quick Link <<"

        pnlNavigationBackground.Visible = True

        pnlTop.Width = Me.Width - pnlNavigationBackground.Width - 4
        Me.pnlTop.Location = New Point(185, pnlTop.Location.Y)

        pnlMain.Width = Me.Width - pnlNavigationBackground.Width - 4
        Me.pnlMain.Location = New Point(188, pnlMain.Location.Y)

        blnShow = True
    End Sub

    ''' <summary>
    ''' Queries WMI Win32_NetworkAdapterConfiguration for the MAC of the first IP-enabled adapter,
    ''' without colons; "00:1A:2B:3C:4D:5E" becomes "001A2B3C4D5E". Returns an empty string if no
    ''' adapter qualifies. On an exception it shows the message and returns Nothing.
    ''' </summary>
    Friend Function GetMACAddress() As String
        Try
            Dim mc As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            Dim MACAddress As String = String.Empty
            For Each mo As ManagementObject In moc
                ' Once an address is found, later adapters are skipped. Objects are disposed only
                ' while the search is still running.
                If (MACAddress.Equals(String.Empty)) Then
                    If CBool(mo("IPEnabled")) Then MACAddress = mo("MacAddress").ToString()
                    mo.Dispose()
                End If
                ' Runs on every pass, but changes the value only once.
                MACAddress = MACAddress.Replace(":", String.Empty)
            Next
            GetMACAddress = MACAddress
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Ticking the box lets the parent panel auto-size; unticking collapses it to the checkbox
    ''' height plus 4 pixels. The Created check skips this while the form is still being built.
    ''' </summary>
    Private Sub chk_ShortKey_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_ShortKey.CheckedChanged
        If Not Me.Created Then Return

        Dim _ParentPanel As Control
        Dim _CheckBox As CheckBox
        _ParentPanel = CType(sender, Control).Parent
        _CheckBox = CType(sender, CheckBox)

        If _CheckBox.Checked Then
            _ParentPanel.AutoSize = True
            _CheckBox.Text = "Shortcut Keys                    (-)"
        Else
            _ParentPanel.AutoSize = False
            _ParentPanel.Height = chk_ShortKey.Height + 4
            _CheckBox.Text = "Shortcut Keys                    (+)"
        End If
    End Sub
    ''' <summary>
    ''' Esc asks before logging out and F1 opens the help file. F3 to F8 are shortcuts, each blocked
    ''' when its disable flag is set.
    ''' </summary>
    Private Sub TimeMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If MessageBox.Show("Are You Sure To Logout....", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Application.Exit()
                End If
            ElseIf e.KeyCode = Keys.F1 Then
                If m_Variable.blnHelpDisable = True Then Exit Sub
                Help.ShowHelp(Me.ParentForm, "DalraBex.chm", HelpNavigator.KeywordIndex, "Introduction")
            ElseIf e.KeyCode = Keys.F3 Then 'ShortCuts Employee Master
                If m_Variable.blnEmpMstDisable = True Then Exit Sub
                ' Calls the menu handler directly, so its own flag guard still applies.
                pnlEmp_Click(sender, e)
            ElseIf e.KeyCode = Keys.F4 Then 'ShortCuts Manual Punchs
                If m_Variable.blnManulPunchDisable = True Then Exit Sub
                DailyattLog(sender, e)

            ElseIf e.KeyCode = Keys.F5 Then 'ShortCuts Salary Process
                If m_Variable.blnSalProcesDisable = True Then Exit Sub
                MonthlyAttendance(sender, e)
            ElseIf e.KeyCode = Keys.F6 Then 'ShortCuts Leave Entry
                If m_Variable.blnLevEntryDisable = True Then Exit Sub
                Common_Master_Call("LEAVE_ENTRY", "Employee Leave Information", "Employee Leave Summary")
            ElseIf e.KeyCode = Keys.F7 Then 'ShortCuts Daily Attendance Report
                If m_Variable.blnDailyRptDisable = True Then Exit Sub
                ' The daily report opens modally with access id 50. Unlike the menu handlers, the
                ' restriction is applied to user 1 as well.
                Dim frmDaiRpt As New frm_ReportCaller_Daily("DAILY", "Daily Attendance Report", 0, strDbtype)
                Dim Access_Check As New UserAccess(50, m_Variable.intGlobalUserID, strDbtype)
                Access_Check.ApplyRestriction(frmDaiRpt)
                frmDaiRpt.ShowDialog()
            ElseIf e.KeyCode = Keys.F8 Then 'ShortCuts Device Master
                If m_Variable.blnDeviceDisable = True Then Exit Sub
                Call Device_Master()
            End If
        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try

    End Sub

#Region "Enable Main Button for Security"
    ''' <summary>
    ''' Writes all seven screen flags at once. False marks the screen currently open, whose button
    ''' handler then exits early.
    ''' </summary>
    Private Sub Enable_MainButton(ByVal _blnHome As Boolean, ByVal _blnAttProcess As Boolean, ByVal _blnDownload As Boolean, ByVal _blnEmpWisePunch As Boolean, ByVal _blnDateWisePunch As Boolean, ByVal _blnEmpMaster As Boolean, ByVal _blnGroup As Boolean)
        Try
            m_Variable.blnHome = _blnHome
            m_Variable.blnAttProcess = _blnAttProcess
            m_Variable.blnDownload = _blnDownload
            m_Variable.blnEmpWisePunch = _blnEmpWisePunch
            m_Variable.blnDateWisePunch = _blnDateWisePunch
            m_Variable.blnEmpMaster = _blnEmpMaster
            m_Variable.blnGroup = _blnGroup
        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub
#End Region
#Region "PopupNotifier_Close_Cick"
    ''' <summary>
    ''' Opens the download page only when the popup has content text, which ShowPopup sets only when
    ''' a newer release was found.
    ''' </summary>
    Private Sub PopupNotifier_release_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupNotifier_release.Click
        Try
            If Not PopupNotifier_release.ContentText.Trim().Length = 0 Then
                System.Diagnostics.Process.Start("http://www.release-portal.example/frmDownload.html")
            End If
        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub
#End Region
#Region "Get Latest Version Info"
    ''' <summary>
    ''' Acts only for the tag "RELEASE" and requires an internet connection. It decrypts
    ''' LicServer.ini and splits it on "^" into server, port, user and password. If the server's
    ''' port is open, it reads the newest release_info row into intMaxRelease_Id and
    ''' strMaxRelVersion, then sets the popup title and content.
    ''' </summary>
    Private Sub ShowPopup(ByVal strTag As String)
        Try
            strTittle = ""
            strContentText = ""
            Dim strresult As String()

            If strTag.ToUpper = "RELEASE" Then
                If ModGeneral.IsConnectedToInternet() = False Then
                    MessageBox.Show("You must be connected to the internet for download", "Internet connection not detected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    MessageBox.Show("Please re-establish connection to the Internet and try again, thank you.")
                    Exit Sub
                Else
                    Try
                        If Not IO.File.Exists(strLicpath & "\LicServer.ini") Then
                            MessageBox.Show("Please download the file LicServer.ini from :" & vbCr & "http://release-portal.example/frmDownload.html" & vbCr & "And paste at C:\Program Files\DalraBex", "LicServer file missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        Dim strDecVal As String = IOFunction.ReadDecriptFile(m_Variable.G_AplPath & "\LicServer.ini").ToString
                        strresult = strDecVal.Split("^"c)
                        ' Split always returns at least one element. A file with fewer than four
                        ' fields throws, and the inner Catch reports it.
                        If strresult.Length > 0 Then
                            ' For example, "host^1433^user^pw" gives
                            ' "Server=host,1433;Database=Product_Lic;User Id=user;Password=pw;".
                            m_Variable.strConString = "Server=" & strresult(0).ToString & "," & strresult(1).ToString & ";Database=Product_Lic;User Id=" & strresult(2).ToString & ";Password=" & strresult(3).ToString & ";"
                            If ModDev.CheckPortOpen1(strresult(0).ToString) = True Then
                                Dim Dt_Lic As New DataTable
                                ' The query runs once to check for Nothing, then again to take its
                                ' first table.
                                If ModSql.GetdataSet("select top 1 rel_id,rel_version,rel_date,remarks from release_info order by rel_id desc", m_Variable.strConString, "SQL") Is Nothing Then Exit Sub
                                Dt_Lic = ModSql.GetdataSet("select top 1 rel_id,rel_version,rel_date,remarks from release_info order by rel_id desc", m_Variable.strConString, "SQL").Tables(0)
                                If Dt_Lic.Rows.Count > 0 Then
                                    intMaxRelease_Id = Dt_Lic.Rows(0).Item("rel_id")
                                    strMaxRelVersion = Dt_Lic.Rows(0).Item("rel_version")
                                Else
                                    ' With no rows, the id becomes 0, so no update is offered.
                                    intMaxRelease_Id = 0
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ModGeneral.ShowErrorMessage(ex)
                    End Try
                End If
                ' This comparison runs even after an error, using whatever intMaxRelease_Id
                ' already holds.
                If intMaxRelease_Id > m_Variable.intCurRelease_Id Then
                    strTittle = "A new update " & strMaxRelVersion & " is available now," & vbCrLf & "It is highly recommended to update," & vbCrLf & "in order to increase your software performance."
                    strContentText = "Click Here to download"
                Else
                    strContentText = String.Empty
                    strTittle = "New Release Not Available"
                End If
                Exit Sub
            End If
        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub
#End Region
#Region "UpdateVersion"
    Private Sub LinkLabel_newRelease_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_newRelease.LinkClicked
        Try
            ' The label text is upper-cased but the latest version is not. When they match, the
            ' user is told they are up to date; otherwise the check is re-run and the popup shown.
            If Me.lbl_Version.Text.Trim.ToUpper = strMaxRelVersion.Trim Then
                MessageBox.Show("You are using currently updated version", "DalraBex Attendance Version", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Call ShowPopup("RELEASE")
            Call Display_Popup()
        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub
#End Region
#Region "Renew License"

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLblRenew.LinkClicked
        Try
            ' Opens the renewal page in the default browser.
            Dim procInfo As New ProcessStartInfo("http://renewals.example/licence/RenewLicence.aspx")
            Process.Start(procInfo)
        Catch ex As Exception
            ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub
#End Region
#Region "BW_Name"
    ''' <summary>
    ''' The progress form shown while the automatic download starts.
    ''' </summary>
    Dim df As New MyProgress()
    ''' <summary>
    ''' Runs on the worker thread and checks for a newer release only when a network interface is
    ''' available.
    ''' </summary>
    Private Sub BWLic_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWLic.DoWork
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
            Call ShowPopup("RELEASE")
        End If
    End Sub

    ''' <summary>
    ''' Runs after the check finishes. If APP_RULES row 14 holds "YES" (any case), it shows
    ''' progress, opens the automatic download form without waiting for it, and disposes the
    ''' progress form at once. It then updates the release popup.
    ''' </summary>
    Private Sub BWLic_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWLic.RunWorkerCompleted
        Dim dtAppRules As New DataTable
        Using BCLApp As New BCLCommonMaster(m_Variable.G_ConString, "APP_RULES", strDbtype, 1)
            dtAppRules = BCLApp.GetMaster(0, strDbtype).Tables("Master_info")

        End Using
        dtAppRules.DefaultView.RowFilter = "id=14"

        If dtAppRules.DefaultView.ToTable().Rows.Count > 0 Then
            Dim value As String = CType(dtAppRules.DefaultView.ToTable().Rows(0)("value"), String)
            If value.ToUpper = "YES" Then
                df = New MyProgress()
                df.show_data("Please Wait ...Downloading Data From Device")
                Dim frm As New frmAutoDown(strDbtype)
                frm.Show()
                df.Dispose()
            End If

        End If
        Display_Popup()
    End Sub

    ''' <summary>
    ''' When a newer release exists, shows the link with that version and raises the popup. The
    ''' popup stays for 3000 ms and animates for 1000 ms in 10 ms steps. Otherwise the link is
    ''' hidden and cleared.
    ''' </summary>
    Private Sub Display_Popup()
        If intMaxRelease_Id > m_Variable.intCurRelease_Id Then
            Me.LinkLabel_newRelease.Visible = True
            Me.LinkLabel_newRelease.Text = "Click here to update version " & strMaxRelVersion

            Me.PopupNotifier_release.TitleText = strTittle
            Me.PopupNotifier_release.ContentText = strContentText
            Me.PopupNotifier_release.ShowCloseButton = True
            Me.PopupNotifier_release.Delay = 3000
            Me.PopupNotifier_release.AnimationInterval = 10
            Me.PopupNotifier_release.AnimationDuration = 1000
            Me.PopupNotifier_release.TitlePadding = New Padding(0)
            Me.PopupNotifier_release.ContentPadding = New Padding(35)
            Me.PopupNotifier_release.ImagePadding = New Padding(0)
            Me.PopupNotifier_release.Scroll = True
            Me.PopupNotifier_release.Popup()
        Else
            Me.LinkLabel_newRelease.Visible = False
            Me.LinkLabel_newRelease.Text = ""
        End If
    End Sub

#End Region

#Region "Common_TeamManagement_Call"
    ''' <summary>
    ''' Same flow as Common_Master_Call, but hosts a UserControl_TeamManageMent and applies no
    ''' access restriction.
    ''' </summary>
    Sub Common_TeamManagement_Call(ByVal strFrmTag As String, ByVal strFrmHeader As String, ByVal strTextShowDisplay As String)
        Test = ""
        TextShow(strTextShowDisplay)
        m_Variable.blnHome = True
        Dim FrmDS As New UserControl_TeamManageMent(strFrmTag, strFrmHeader)

        pnlMain.Controls.Clear()
        pnlMain.Controls.Add(FrmDS)
        pnlMain.Refresh()
    End Sub
    Private Sub btnAutoDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoDown.Click
        Dim fr As New frmAutoDownConfig(strDbtype)
        ' Opens the automatic download settings modally.
        fr.ShowDialog()
    End Sub
#End Region

    Private Sub btn_OracleConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OracleConfig.Click
        ' Two specific serial numbers get the punch-record dialog and every other serial gets the
        ' Oracle settings dialog. Only the second comparison is case-insensitive.
        If m_Variable.strSerialNo = "S41562796" Or m_Variable.strSerialNo.ToUpper = "S81352245" Then
            Dim frmDaiIn_Out As New frm_Espalier_DailyInOut("ESPALIER", "Employee's Punch Record", strDbtype)
            frmDaiIn_Out.ShowDialog()
        Else
            Dim FrmOra As New frmOracleConfig
            FrmOra.ShowDialog()
        End If
    End Sub

#Region "video help program values"
    ''' <summary>
    ''' Stores the tag in strVTag. "HIDE" hides the help button and stops its timer; any other tag
    ''' shows the button and starts the timer.
    ''' </summary>
    Public Sub VideoHelp_Tag(ByVal strVidTag As String)
        strVTag = strVidTag
        If strVTag = "HIDE" Then
            btn_VideoHelp.Visible = False
            Timer_VidoHelp.Enabled = False
        Else
            btn_VideoHelp.Visible = True
            Timer_VidoHelp.Enabled = True
        End If
    End Sub
#End Region
End Class
