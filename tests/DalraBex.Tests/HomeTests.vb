Imports System.Reflection
Imports DalraBex
Imports Xunit

''' <summary>
''' Behind the licence gate, the main window's buttons and the home screen's menu as a logged-in user
''' reaches them: the main window (not shown, so its start does not run) with the home screen in its
''' panel.
''' </summary>
<Collection("Database")>
Public Class HomeTests

    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        m_Variable.blnSqlServer = True
        m_Variable.intGlobalUserID = 1
        ' The buttons of the main window are enabled as TimeMain's start leaves them.
        m_Variable.blnHome = True : m_Variable.blnAttProcess = True : m_Variable.blnDownload = True : m_Variable.blnEmpWisePunch = True
        m_Variable.blnDateWisePunch = True : m_Variable.blnEmpMaster = True : m_Variable.blnGroup = True
    End Sub

    Private Shared ReadOnly Property MainPanel As Panel
        Get
            Return Ui.Find(Of Panel)(myStartupForm, "pnlMain")
        End Get
    End Property

    ''' <summary>A new home screen in the main window's panel, loaded as the shown window loads it.</summary>
    Private Shared Function NewHome() As UserControl_Home
        Dim home As New UserControl_Home
        MainPanel.Controls.Clear()
        MainPanel.Controls.Add(home)
        GetType(UserControl).GetMethod("OnLoad", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(home, New Object() {EventArgs.Empty})
        Return home
    End Function

    ''' <summary>What a screen in the main panel or an opened window is: its type, and the master key of a master list.</summary>
    Private Shared Function Describe(ByVal ctl As Control) As String
        Dim fldTag As FieldInfo = ctl.GetType.GetField("strFrmTag", BindingFlags.NonPublic Or BindingFlags.Instance)
        If TypeOf ctl Is UserControlMain AndAlso fldTag IsNot Nothing Then Return ctl.GetType.Name & ":" & CStr(fldTag.GetValue(ctl))
        Return ctl.GetType.Name
    End Function

    Private ReadOnly dialogs As New List(Of String)

    ''' <summary>Clicks the button and tells what it opened: the windows, then a new screen in the main panel.</summary>
    Private Function Opened(ByVal parent As Control, ByVal strButton As String) As String
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList
        Dim content As Control = MainPanel.Controls.Cast(Of Control).FirstOrDefault
        dialogs.Clear()
        ' The control the designer's field of that name holds (the one its Handles clause names).
        Dim btn As Control = CType(parent.GetType.GetProperty(strButton, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(parent), Control)
        ' Mono shows every folder dialog in one window, which the window watcher meets only once.
        Dim tmrFolder As New Timer With {.Interval = 200}
        AddHandler tmrFolder.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible And x.GetType.Name = "DialogForm").ToList
                                           dialogs.Add("FolderBrowserDialog")
                                           f.Close()
                                       Next
                                   End Sub
        tmrFolder.Start()
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(btn, New Object() {EventArgs.Empty})
        Application.DoEvents()
        Dim lst As New List(Of String)(dialogs.Distinct)
        For Each f As Form In Application.OpenForms.Cast(Of Form).Except(before).Where(Function(x) x.GetType.Name <> "DialogForm").ToList
            lst.Add(Describe(f))
            f.Dispose()
        Next
        Dim now As Control = MainPanel.Controls.Cast(Of Control).FirstOrDefault
        If now IsNot Nothing AndAlso now IsNot content Then lst.Add(Describe(now))
        Return strButton & "=" & String.Join(",", lst)
    End Function

    Private Function RecordDialog(ByVal f As Form) As Boolean
        Dim objText As Object = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)
        dialogs.Add(If(objText IsNot Nothing, "MessageBox", Describe(f)))
        If objText IsNot Nothing Then
            Ui.Answer(f, "No")
        Else
            ' Closed until it is gone: a window closed while it still loads stays open.
            Dim tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick, Sub()
                                     If f.IsDisposed OrElse Not f.Visible Then tmr.Dispose() Else f.Close()
                                 End Sub
            tmr.Start()
        End If
        Return True
    End Function

    <Fact>
    Public Sub EveryHomeMenuEntryOpensItsScreen()
        Dim lstResult As New List(Of String)
        Ui.Run(
            Sub()
                Dim home As UserControl_Home = NewHome()
                ' Backup and Restore first ask for a folder in Mono's folder dialog, which blocks this
                ' test's window thread once cancelled.
                For Each btn As Button In AllButtons(home).Where(Function(b) b.Name <> "btnBackup" And b.Name <> "btnRestore")
                    lstResult.Add(Opened(NewHome(), btn.Name))
                Next
            End Sub, AddressOf RecordDialog)
        ' Refresh redraws the charts and Help opens the help file: no screen. The designer's
        ' leftover buttons (Button1, Button16, Button24) have no handler.
        Assert.Equal(New String() {
            "btn_EmpDailyTempStatus=frmGraphViewer",
            "btnRefresh=",
            "btn_EmpStatus=frmGraphViewer",
            "btn_TodayPresent=frmGraphViewer",
            "btn_EmpDatailsBranch=frmGraphViewer",
            "btn_State=UserControlMain:STATE",
            "btn_City=UserControlMain:CITY",
            "btn_Country=UserControlMain:COUNTRY",
            "btn_Social_Status=UserControlMain:SOCIALSTATUS",
            "btn_Nationality=UserControlMain:NATIONALITY",
            "btn_Blood_grp=UserControlMain:BLOODGROUP",
            "btn_religion=UserControlMain:RELIGION",
            "btn_AppMst=UserControlMain:USERPERMISSION",
            "btn_RoleApplied=frmAssignRoleToUser",
            "btn_Role=UserControlMain:ROLE",
            "btn_UserMst=UserControlMain:USER",
            "btnScheduler=UserControlMain:SCHEDULER",
            "btnReportGroupApply=UserControlMain:REPORTGROUPEMP",
            "btnReportGroup=UserControlMain:REPORTGROUPCONFIG",
            "btnReportGrpConfig=UserControlMain:REPORTCONFIGTRA",
            "btn_Holiday=UserControlMain:HOLIDAYMST",
            "btn_HolidayGroup=UserControlMain:HOLIDAYGROUP",
            "btn_Leave=UserControlMain:LEAVETYPE",
            "btn_LeaveGroup=UserControlMain:LEAVEGROUP",
            "btn_LeaveApproval=UserControlMain:LEAVE_APPROVAL",
            "btn_SMSApi=UserControlMain:SMSAPI",
            "btn_SMSConfig=UserControlMain:EMAILCONFIQ",
            "btn_EmailConfig=UserControlMain:TEMPLATE",
            "btn_Template=UserControlMain:TEMPLATE_MST",
            "btnPopupConfig=frmPopSetup",
            "btn_ImportLeave=frmImportEmpLeaveEntry",
            "btn_AccessSQL=frmMigrateAccessToSql",
            "btn_Approver=UserControlMain:APPROVER",
            "btn_EmpMaster=UserControlMain:EMPMST",
            "btn_Company=UserControlMain:COMPMST",
            "btn_Qualification=UserControlMain:QUALIFICATION",
            "btn_Department=UserControlMain:DEPARTMENT",
            "btn_Designation=UserControlMain:DESIGNATION",
            "btn_Grade=UserControlMain:GRADE",
            "btn_Branch=UserControlMain:BRANCH",
            "btn_Category=UserControlMain:CATEGORY",
            "btn_CustomRepExcel=frm_CustomRepExcel",
            "btn_DeviceStatus=frm_DeviceListCaller",
            "btn_SchedulerRep=frm_SchedulerRepCaller",
            "btn_CustomReport=frm_CustomReport_Caller",
            "btn_EmpReport=frm_ReportLeftJoin",
            "btn_MemoReport=frm_ReportCallerMemo",
            "btn_GraphReport=frm_ReportCallerGraph",
            "btn_UpdateLic=frmUpdateLic",
            "btn_CBT=frmVideo",
            "btnQryAnalyzer=frmQueryLogin,frmQueryAnalyzer",
            "btn_About=frmAbout",
            "btn_Help=",
            "btnLic=frmRegistration,MessageBox",
            "btn_ImportRoster=frm_ImportWeekOff",
            "btnEmpRoster=frm_RosterAssign",
            "btn_ShiftMaster=UserControlMain:SHIFTMASTER",
            "btnSiftGrp=UserControlMain:SHIFTGROUP",
            "btn_Shift_Roster=UserControlMain:ROSTERMASTER",
            "btnMasterReport=frm_MasterReportCaller",
            "btn_Shift=frm_ReportCaller",
            "btnRptOnduty=frm_ReportCaller",
            "btnLeave=frmLeaveReportCaller",
            "btn_EmpInfo=frm_ReportCaller",
            "btn_Salary_Report=frm_ReportCaller",
            "btnPunch=frm_ReportCaller_Daily",
            "btnAttendance=frm_ReportCallerMonthly",
            "btnDbConfig=frmDdConfig,UserControl_Home",
            "btnImporttxtNew=frmImportTxtNew",
            "btnRestorUtil=frm_BackupRestorePunch",
            "btnBakUtil=frmBackUpFingre",
            "btnImporttxt=frmImportTxt",
            "btn_Device=UserControlMain:DEVICE",
            "btn_Downloadd_Att=frmPunchDownload",
            "btn_Device_Admin=frmDevAdmin",
            "btn_TeamMgmt=UserControl_TeamManageMent",
            "btn_MonthlyAttendance=UserControl_Attendance",
            "btn_DailyAttLog=UserControl_Attendance",
            "btn_AttnLogAll=UserControl_Attendance",
            "btn_leaveEntry=UserControlMain:LEAVE_ENTRY",
            "btnOnDuty=UserControlMain:ONDUTY_ENTRY",
            "btnStandAlone=frmStandAlon",
            "btn_RepTemplate=UserControlMain:REPORTTEMPLATE",
            "btnAppConfig=frmAppSettings",
            "btnDevEmp=frmEmpFrmDevice",
            "btn_BulkUpdate=frm_BulkUpdateEmp",
            "btnDoorData=frmAccessCtrl",
            "btn_ImportEmployee=frmImportEmp"}, lstResult.Where(Function(r) Not r.StartsWith("Button")).ToArray)
    End Sub

    Private Shared Sub EnableMainButtons()
        m_Variable.blnHome = True : m_Variable.blnAttProcess = True : m_Variable.blnDownload = True : m_Variable.blnEmpWisePunch = True
        m_Variable.blnDateWisePunch = True : m_Variable.blnEmpMaster = True : m_Variable.blnGroup = True
    End Sub

    <Fact>
    Public Sub EveryMainWindowButtonOpensItsScreen()
        Dim lstResult As New List(Of String)
        Ui.Run(
            Sub()
                ' The manual pushes (btn_ManualPunchDownload, btn_ManualFTP) need their settings files
                ' (UploadTests opens them with those).
                For Each strButton As String In New String() {"btn_Home", "btn_MonthlyAttendance", "btn_Downloadd_Att", "btn_AttnLogAll", "btn_DailyAttLog", "btn_EmpMaster", "btn_Category", "btnAutoDown", "btn_VideoHelp", "btn_OracleConfig", "btn_FTPConfig", "btn_Spalier"}
                    NewHome()
                    EnableMainButtons()
                    lstResult.Add(Opened(myStartupForm, strButton))
                Next
            End Sub, AddressOf RecordDialog)
        ' Espalier's button opens a screen only for the serials it is made for.
        Assert.Equal(New String() {"btn_Home=UserControl_Home", "btn_MonthlyAttendance=UserControl_Attendance", "btn_Downloadd_Att=frmPunchDownload", "btn_AttnLogAll=UserControl_Attendance", "btn_DailyAttLog=UserControl_Attendance", "btn_EmpMaster=UserControlMain:EMPMST", "btn_Category=UserControlMain:CATEGORY", "btnAutoDown=frmAutoDownConfig", "btn_VideoHelp=frmVideo", "btn_OracleConfig=frmOracleConfig", "btn_FTPConfig=frmFtpSetting", "btn_Spalier="}, lstResult.ToArray)
    End Sub

    <Fact>
    Public Sub HomeOpensAgainAfterAHomeMenuMaster()
        Dim lstResult As New List(Of String)
        Ui.Run(
            Sub()
                lstResult.Add(Opened(myStartupForm, "btn_Home"))
                lstResult.Add(Opened(MainPanel.Controls(0), "btn_Department"))
                lstResult.Add(Opened(myStartupForm, "btn_Home"))
            End Sub, AddressOf RecordDialog)
        Assert.Equal(New String() {"btn_Home=UserControl_Home", "btn_Department=UserControlMain:DEPARTMENT", "btn_Home=UserControl_Home"}, lstResult.ToArray)
    End Sub

    <Fact>
    Public Sub LogOutEndsTheProgramWhenConfirmed()
        Dim answers As New Queue(Of String)(New String() {"No", "Yes"})
        Dim blnOpenAfterNo As Boolean
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                ' The program's message loop, as TimeMain runs it once logged in.
                Using host As New Form
                    AddHandler host.Shown,
                        Sub()
                            Dim logOut As MethodInfo = GetType(TimeMain).GetMethod("Lnk_LogOut_LinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance)
                            logOut.Invoke(myStartupForm, New Object() {myStartupForm, New LinkLabelLinkClickedEventArgs(Nothing)})
                            Application.DoEvents()
                            blnOpenAfterNo = Not host.IsDisposed
                            logOut.Invoke(myStartupForm, New Object() {myStartupForm, New LinkLabelLinkClickedEventArgs(Nothing)})
                        End Sub
                    Application.Run(host)
                End Using
            End Sub,
            Function(f)
                Ui.Answer(f, answers.Dequeue)
                Return True
            End Function)
        Assert.True(blnOpenAfterNo)
        Assert.Equal(New String() {"Please Confirm: Are You Sure To Logout....", "Please Confirm: Are You Sure To Logout...."}, seen.ToArray)
        Assert.Empty(answers)
    End Sub

    <Fact>
    Public Sub TheHomeMenuShowsWhatTheUsersRoleAllows()
        db.Execute("delete from login_info")
        db.Execute("delete from role_restriction")
        db.Execute("insert into login_info (id, login_name, user_password, login_type, permission_id) values (1, 'admin', 'x', 'admin', 1), (2, 'clerk', 'y', 'user', 2)")
        db.Execute("insert into role_restriction (role_id, form_tag, control_name) values (1, 'HOME', 'btnDbConfig'), (2, 'HOME', 'btnDbConfig')")
        Dim blnVisible As New List(Of Boolean)
        Ui.Run(
            Sub()
                For Each intUser As Integer In New Integer() {1, 2}
                    m_Variable.intGlobalUserID = intUser
                    ' Shown in a window of its own, where a hidden button reads as hidden.
                    Dim home As New UserControl_Home
                    Using host As New Form
                        host.Controls.Add(home)
                        host.Show()
                        Application.DoEvents()
                        blnVisible.Add(CType(home.GetType.GetProperty("btnDbConfig", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(home), Control).Visible)
                    End Using
                Next
            End Sub)
        m_Variable.intGlobalUserID = 1
        ' The administrator (user 1) keeps the whole menu; the clerk's role hides what it lists.
        Assert.Equal(New Boolean() {True, False}, blnVisible.ToArray)
    End Sub

    <Fact>
    Public Sub HomeChartsShowTheirFiguresInOracleMode()
        Staff.Reset(db)
        db.Execute("insert into branch_master (id, name) values (2, 'North')")
        Staff.Employee(db, 3, "E103", "103", "Mala", "Iyer")
        Staff.Employee(db, 4, "E104", "104", "Joe", "Das")
        db.Execute("update employees set branch_id=case when employee_id>2 then 2 else 1 end, left_date=case when employee_id=4 then '2024-05-01' else '1900-01-01' end")
        db.Execute("insert into emp_leave_entry (employee_id, leave_id, leave_from, leave_till, is_approved) values (3, 1, cast(getdate() as date), cast(getdate() as date), 'A')")
        Staff.Punch(db, "101", Date.Now.ToString("yyyy-MM-dd HH:mm"))
        ' Oracle mode as start_up.ini's Oracle layout sets it: the database is the service at host:port.
        Dim strServer As String = m_Variable.G_strServerNm
        m_Variable.G_strDbServer = "ORACLE" : m_Variable.blnSqlServer = False : m_Variable.blnOracle = True
        m_Variable.G_strServerNm = strServer.Split(","c)(0) : m_Variable.strOracle_Port = strServer.Split(","c)(1) : m_Variable.G_strInstanceNm = db.Name
        Dim lstCharts As New List(Of String)
        Try
            Assert.True(ModGeneral.CheckSqlDatabaseConnection())
            Assert.Empty(Ui.Run(
                Sub()
                    Using frm As Form = Staff.Host(New UserControl_Home)
                        For Each strChart As String In {"Chart1", "Chart2", "Chart3"}
                            Dim ch As AxMSChart20Lib.AxMSChart = Ui.Find(Of AxMSChart20Lib.AxMSChart)(frm, strChart)
                            Dim lst As New List(Of String)
                            For i As Short = 1 To ch.ColumnCount
                                ch.Column = i
                                lst.Add(ch.ColumnLabel)
                            Next
                            lstCharts.Add(String.Join(",", lst))
                        Next
                    End Using
                End Sub))
        Finally
            m_Variable.G_strDbServer = "SQL" : m_Variable.blnSqlServer = True : m_Variable.blnOracle = False
            m_Variable.G_strServerNm = strServer : m_Variable.G_strInstanceNm = "NO"
            Assert.True(ModGeneral.CheckSqlDatabaseConnection())
        End Try
        Assert.Equal({"Head Office : 2,North : 2", "Absent : 1,Leave : 1,On Duty : 0,Present : 1", "Left Employee : 1,Live Employee : 3"}, lstCharts)
    End Sub

    Private Shared Function AllButtons(ByVal parent As Control) As List(Of Button)
        Dim lst As New List(Of Button)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button Then lst.Add(CType(c, Button))
            lst.AddRange(AllButtons(c))
        Next
        Return lst
    End Function

End Class
