Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.IO
Imports Newtonsoft.Json


Public Class frmPunchDetails
    Dim Ds_Device As DataSet
    Dim Ds_GridRec As DataSet
    Dim ds_PunchDtls As DataSet

    Private Sub BorderPaint(sender As Object, e As PaintEventArgs)
        Dim ctrl As Control = DirectCast(sender, Control)
        ' Draws a one-pixel blue rectangle just inside the form's edges, and only when the control
        ' being painted is the form itself; a child control that routes its Paint event here gets
        ' no border.
        If ctrl.Name = Me.Name Then
            Using p As New Pen(Color.Blue)
                e.Graphics.DrawRectangle(p, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub

    Private Sub Invalidate(sender As Object, e As EventArgs)
        Me.Invalidate(sender, e)

    End Sub

    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HT_CAPTION tells Windows that the left button went down on the
    ''' window's caption, so Windows starts its own move loop and the form follows the mouse.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2

    <DllImportAttribute("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function
    <DllImportAttribute("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function
    Private Sub pnlHeader_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlHeader.MouseDown
        ' The panel holds the mouse capture from this MouseDown, so the capture is released first;
        ' the caption message below then lets Windows drag the form by pnlHeader as if it were a
        ' title bar.
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub


    Private Sub frmPunchDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the device grid, shows the device count, then runs the report at once through
        ' btn_Go_Click. Every step here fails silently, because the empty Catch swallows any
        ' exception.
        Try
            MyAction()
            Fill_grid()
            ' If Fill_grid failed, or strDbtype matched no case, Ds_Device has no table and this
            ' line throws. The silent Catch then also skips the first report run.
            lbl_TotDev.Text = "Total Device : " & Ds_Device.Tables(0).Rows.Count
            btn_Go_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Fill_grid()
        Ds_Device = New DataSet
        Dim str_qry As String = ""
        Try
            ' The SQL and ORACLE settings share one query read through GetdataSetLocal with
            ' G_ConString. ACCESS uses GetdataSet with Jet functions instead: trim, clng, and
            ' cstr(b.id) so that the text Dev_Location can be compared with the branch id. Any
            ' other value leaves Ds_Device as an empty DataSet.
            Select Case strDbtype.ToUpper()
                Case "SQL", "ORACLE"
                    ' "1 as chk" starts every device row checked, so the report run from Load
                    ' covers every listed device. Dev_Code is cast to int so the Order by is
                    ' numeric: codes 2 and 10 sort as 2, 10 rather than as text "10", "2".
                    Ds_Device = GetdataSetLocal("select 1 as chk, Dev_Id,cast(Dev_Code as int) as Dev_Code" _
                                       & ",Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Direction,Dev_ConType" _
                                       & ",Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort" _
                                       & ",Dev_LastLogDown,Dev_WorkingStat,Dev_Location as Branch_id,Product,UniqueId from Device_info a inner join branch_master b on a.Dev_Location=b.id where a.product not in('S-F1K','S-F2K') Order by Dev_Code", G_ConString)
                Case "ACCESS"
                    Ds_Device = GetdataSet("select 1 as chk, Dev_Id,clng(trim(Dev_Code)) as Dev_Code" _
                                           & " ,trim(Dev_Name) as Dev_Name" _
                                           & ",trim(Dev_SortName) as Dev_SortName,trim(b.name) as Dev_Location" _
                                           & ",trim(Dev_Direction) as Dev_Direction" _
                                           & ",trim(Dev_ConType) as Dev_ConType,trim(Dev_Type) as Dev_Type" _
                                           & ",trim(Dev_Ip) as Dev_Ip,Dev_PortNum,Dev_BaudRate" _
                                           & ",Dev_Pwd,Dev_ComPort,Dev_LastLogDown" _
                                           & ",trim(Dev_WorkingStat) as Dev_WorkingStat,trim(Dev_Location) as Branch_id" _
                                           & ",trim(Product) as Product,UniqueId" _
                                           & " from Device_info a inner join branch_master b on a.Dev_Location=cstr(b.id) where a.product not in('S-F1K','S-F2K') Order by clng(trim(Dev_Code))")
            End Select
            With dgvDev
                ' The grid is unbound before the new table is bound, so the old binding is dropped
                ' before the columns are set up again.
                .DataSource = Nothing
                .DataSource = Ds_Device.Tables(0)
                .GridDateFormat = "dd/MM/yyyy"

                'chk, Dev_Id,Dev_Code,Dev_Name,Dev_SortName,Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,
                'Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Branch_id,Product,UniqueId

                .CreateCheckBox("chk", "", 30S, False, True, False, False)
                .CreateTextBox("Dev_Id", "Dev Id", 120S, True, False)
                .CreateTextBox("Dev_Code", "Dev Code", 100S, True, True)
                .CreateTextBox("Dev_Name", "Device Name", 150S, True, True)
                .CreateTextBox("Dev_SortName", "Short Name", 100S, True, True)
                .CreateTextBox("Dev_Location", "Location", 150S, True, True)
                .CreateTextBox("Dev_Type", "Category", 100S, True, True)
                .CreateTextBox("Product", "Product", 100S, True, True)
                .CreateTextBox("Dev_Ip", "IP Address", 110S, True, True)
                .CreateTextBox("Dev_PortNum", "Port No", 90S, True, True)
                .CreateTextBox("UniqueId", "Unique Id", 120S, True, True)
                .CreateTextBox("Dev_Direction", "Direction", 70S, True, True)
                .CreateTextBox("Dev_ConType", "Connection Type", 130S, True, True)
                .CreateTextBox("Dev_Pwd", "Password", 80S, True, False)
                .CreateTextBox("Dev_ComPort", "ComPort", 80S, True, True)
                .CreateTextBox("Dev_BaudRate", "Baud Rate", 90S, True, True)
                .CreateTextBox("Dev_LastLogDown", "Dev_LastLogDown", 80S, True, False)
                .CreateTextBox("Dev_WorkingStat", "Status", 70S, True, True)
                .CreateTextBox("Branch_id", "Branch_id", 80S, True, False)
                .RowsDefaultCellStyle.BackColor = Color.Bisque
                .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub

    Private Sub Fill_Punch()
        Try
            With dgvPunch
                ' The grid is first bound to the empty typed table from Grid_Dataset, so the
                ' columns can be created even when the report returns no rows. func_GetPunchDtls
                ' swaps in the real result only when it has rows.
                .DataSource = Nothing

                Call Grid_Dataset()

                .DataSource = Ds_GridRec.Tables(0)
                .GridDateFormat = "dd/MM/yyyy"
                .CreateTextBox("AdmissionNo", "Admin No/Emp Code", 150S, True, False)
                .CreateTextBox("Card_No", "Card No", 100S, True, True)
                .CreateTextBox("Stu_Name", "Employee Name", 200S, True, True)
                .CreateTextBox("Branch_name", "Branch", 150S, True, True)
                .CreateTextBox("Class", "Department", 150S, True, True)
                .CreateTextBox("designation", "Designation", 150S, True, True)
                .CreateTextBox("Punch_Time", "Punch Time", 130S, True, True)
                .CreateTextBox("Dev_Name", "Device Name", 175S, True, True)
                .CreateTextBox("punchdown_time", "Punch Down Time", 130S, True, False)
                .CreateTextBox("dev_code", "Device Code", 100S, True, False)
                .CreateTextBox("vehicle_name", "Vehicle Name", 100S, True, False)
                .CreateTextBox("User_type", "User Type", 90S, True, False)
                .CreateTextBox("device_installed", "Punched At", 100S, True, False)
                .CreateTextBox("org_name", "Org. Name", 120S, True, False)
                .CreateTextBox("db_nm", "DB Name", 120S, True, False)
                .CreateTextBox("punch_date_time", "punch_date_time", 90S, True, False)

                .RowsDefaultCellStyle.BackColor = Color.Bisque
                .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige

            End With


        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub


    Private Sub Grid_Dataset()
        ' Builds an empty table whose column names match the aliases the punch report returns. It
        ' exists only so that Fill_Punch has a schema to create dgvPunch columns against.
        Try
            Ds_GridRec = New DataSet

            Dim dt As New DataTable("Emp_Punch")
            dt.Columns.Add("AdmissionNo", System.Type.GetType("System.String"))
            dt.Columns.Add("Card_No", System.Type.GetType("System.String"))
            dt.Columns.Add("Stu_Name", System.Type.GetType("System.String"))
            dt.Columns.Add("Class", System.Type.GetType("System.String"))
            dt.Columns.Add("Punch_Time", System.Type.GetType("System.DateTime"))

            dt.Columns.Add("punchdown_time", System.Type.GetType("System.DateTime"))
            dt.Columns.Add("dev_code", System.Type.GetType("System.Int32"))
            dt.Columns.Add("vehicle_name", System.Type.GetType("System.Int32"))
            dt.Columns.Add("User_type", System.Type.GetType("System.String"))
            dt.Columns.Add("device_installed", System.Type.GetType("System.String"))
            dt.Columns.Add("org_name", System.Type.GetType("System.String"))
            dt.Columns.Add("db_nm", System.Type.GetType("System.String"))
            dt.Columns.Add("punch_date_time", System.Type.GetType("System.DateTime"))
            dt.Columns.Add("Branch_name", System.Type.GetType("System.Int32"))
            dt.Columns.Add("Dev_Name", System.Type.GetType("System.Int32"))
            dt.Columns.Add("designation", System.Type.GetType("System.String"))
            Ds_GridRec.Tables.Add(dt)


        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub



    Private Sub func_RefreshGrid()

        Dim intclientId As Integer = 0
        Dim intDevcode As Integer = 0
        Dim strdate As String = ""
        Dim strdevcode As String = ""

        Dim dt As New DataTable
        Dim DTChk As New DataTable

        ' AcceptChanges marks every device row as unchanged, and the filter below is applied to a
        ' copy. Filtering the copy keeps dgvDev's bound view showing all devices while only the
        ' checked ones are selected.
        Ds_Device.AcceptChanges()
        DTChk = Ds_Device.Tables(0).Copy

        DTChk.DefaultView.RowFilter = "chk=1"

        ' ToTable with True keeps only distinct dev_code values. For example, checked rows with
        ' codes 3, 7 and 7 give a two-row table holding 3 and 7.
        dt = DTChk.DefaultView.ToTable(True, "dev_code")


        ' With no device checked the method warns and returns before any query runs, which also
        ' guarantees that dt has at least one row below.
        If dt.Rows.Count <= 0 Then
            MessageBox.Show("Please select device", "Required", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The table name becomes the element name in the XML written next, giving one tbldev
        ' element per selected code.
        dt.TableName = "tbldev"

        If strDbtype = "SQL" Or strDbtype = "ORACLE" Then
            ' For the stored procedure, the codes travel as one XML string, which the procedure
            ' receives as its first parameter.
            Using sw As StringWriter = New StringWriter()
                dt.WriteXml(sw)
                strdevcode = sw.ToString()
            End Using
        Else
            strdevcode = ""
            ' For Access, the codes become a quoted list for an IN clause. Codes 3 and 7 give
            ' "'3','7',", and the Remove call drops the trailing comma. The earlier row check
            ' means the string is never empty here.
            For Each row As DataRow In dt.Rows
                strdevcode = strdevcode & "'" & row(0).ToString.Replace("'", "''") & "',"
            Next
            strdevcode = strdevcode.Remove(strdevcode.Length - 1)
        End If


        Try

            func_GetPunchDtls(intclientId, strdevcode)

        Catch ex As Exception
            ' Exceptions whose message contains the numeric-format text are dropped silently, and
            ' any other message is shown. The method stops in both cases.
            If ex.Message.Contains("Input string was not in a correct format.") = False Then

                MessageBox.Show(ex.Message, "Error")
            End If
            Exit Sub
        End Try

    End Sub


    Function func_GetPunchDtls(p_clientId As Integer, p_Device_code As String) As Boolean

        Dim ds As DataSet

        Dim dt As DataTable
        Dim dtUsertype As DataTable

        Dim strBRowids As String = Nothing
        Dim strDepRowids As String = Nothing
        Dim strEmpIds As String = Nothing

        Dim strClients As String = Nothing
        Dim strDevices As String = Nothing
        Dim strDeviceNames As String = Nothing


        ' The branch and department filters are always empty strings here, so the stored procedure
        ' receives blanks for both.
        strBRowids = ""
        strDepRowids = ""
        strEmpIds = ""

        strClients = ""
        strDevices = ""
        strDeviceNames = ""

        Dim strQuery As String = Nothing

        ds = Nothing
        dtUsertype = Nothing

        Dim strDateFrom As String = Nothing
        Dim strDateTo As String = Nothing

        ' Date drops any time of day, and the fixed yyyy-MM-dd pattern keeps the string
        ' independent of the machine's regional date settings.
        strDateFrom = Me.dtp_ReportDate.Value.Date.ToString("yyyy-MM-dd")
        strDateTo = Me.dtp_ReportDateTo.Value.Date.ToString("yyyy-MM-dd")

        Try

            If strDbtype = "SQL" Or strDbtype = "ORACLE" Then

                ' Single quotes inside the device XML are doubled so that the whole XML stays one
                ' string literal in the Exec statement.
                strQuery = "Exec [SP_PUNCH_REPORT_auto] '" & Replace(p_Device_code, "'", "''") & "','" & strDateFrom & "','" & strDateTo & "','" & strBRowids & "','" & strDepRowids & "'"

                ds = GetdataSetLocal(strQuery, G_ConString)

            ElseIf strDbtype = "ACCESS" Then

                ' The inner join keeps only punches from devices listed in Device_info. The left
                ' joins keep punches whose card matches no employee, and those rows show 'NA'.
                ' Department and designation both come from emp_common_master, told apart by
                ' tag_type. Jet needs the nested parentheses to chain several joins. The upper
                ' bound is one day after DateTo, so punches late on the last selected day are
                ' still included.
                strQuery = " select  iif(isnull(emp.employee_code),'NA',emp.employee_code) as AdmissionNo," & _
                   " iif(isnull(emp.card_no),'NA',emp.card_no)  as card_no," & _
                   " iif(isnull(emp.employee_fname),'NA',employee_fname) +' '" & _
                   " +iif(isnull(emp.employee_lname),'NA',employee_lname) as stu_name," & _
                   " iif(isnull(empc.name),'NA',empc.name) as Class," & _
                   " format(att.att_punchRecDate,'dd/mm/yyyy hh:mm:ss') as punch_time," & _
                   " att.Dev_Id as dev_code, 'NA' as vehicle_name ,'EMPLOYEE' as User_type ,'NA'" & _
                   " AS device_installed,'NA' as org_name," & _
                   " 'NA' as db_nm,format(att.att_punchdownDate,'dd/mm/yyyy hh:mm:ss') as punchdown_time,att.att_punchRecDate as punch_date_time," & _
                   " iif(isnull(bm.name),'NA',bm.name) as Branch_name,di.Dev_Name as Dev_Name" & _
                   ",iif(isnull(empDesig.name),'NA',empDesig.name) as designation " & _
                   " from (((((tran_deviceattrec as att " & _
                   " inner join Device_info di on (att.Dev_Id= di.dev_code))" & _
                   " left join employees as emp on (att.Card_Number = emp.Card_no))" & _
                   " left join emp_common_master as empc on (emp.department_id=empc.id and empc.tag_type='DEPARTMENT'))" & _
                   " left join emp_common_master empDesig on (emp.designation_id=empDesig.id and empDesig.tag_type='DESIGNATION'))" & _
                   " left join branch_master bm on (emp.branch_id = bm.id))" & _
                   " where (att_punchrecdate between cdate('" & strDateFrom & "')" & _
                   " and  dateadd('d',1,cdate('" & strDateTo & "')) and " & _
                   " att.Dev_Id in (" & p_Device_code & ") ) " & _
                   " order by att.att_punchRecDate  "

                ds = GetdataSet(strQuery)

            End If

            ' Keeps the last result in the field, and it stays there even when dgvPunch still
            ' shows the empty schema.
            ds_PunchDtls = ds

            ' Fill_Punch resets dgvPunch to the empty typed table and recreates its columns before
            ' any result is bound.
            Fill_Punch()

            ' If strDbtype matched neither branch, ds is still Nothing and this line throws. The
            ' Catch then shows the message and returns False.
            lblTotRecs.Text = ds.Tables(0).Rows.Count.ToString

            ' With zero rows the grid keeps the empty schema, so the headers still show and the
            ' count label reads 0.
            If ds.Tables(0).Rows.Count > 0 Then
                dgvPunch.DataSource = ds.Tables(0)
            End If

            Return True

        Catch ex As Exception

            MessageBox.Show(ex.Message)
            Return False

        End Try

    End Function
    Private Sub btn_Go_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Go.Click
        Try

            ' The punch tab is selected before the refresh, so the user sees the results grid, or
            ' the warning about selecting a device.
            TB_ControlMain.SelectedTab = tp_Punch
            func_RefreshGrid()



        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        Try

            ' Runs the same refresh as btn_Go_Click but leaves the selected tab unchanged.
            func_RefreshGrid()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnMinimise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinimise.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Try
            Dim d As DialogResult

            d = MessageBox.Show("Do you want to exit?", "Confirm", MessageBoxButtons.YesNo)
            If d = DialogResult.Yes Then
                ' The form is closed and disposed only after the user confirms with Yes. Answering
                ' No leaves it open.
                Me.Close() : Me.Dispose()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub dtp_ReportDate_ValueChanged(sender As Object, e As EventArgs) Handles dtp_ReportDate.ValueChanged

    End Sub

    Private Sub dtp_ReportDateTo_ValueChanged(sender As Object, e As EventArgs) Handles dtp_ReportDateTo.ValueChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    Private Sub lblTotRecs_Click(sender As Object, e As EventArgs) Handles lblTotRecs.Click

    End Sub

    Private Sub lblSearchOn_Click(sender As Object, e As EventArgs) Handles lblSearchOn.Click

    End Sub

    Private Sub dgvPunch_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPunch.CellContentClick

    End Sub

    Private Sub tp_Punch_Click(sender As Object, e As EventArgs) Handles tp_Punch.Click

    End Sub

    Private Sub btn_DevClear_Click(sender As Object, e As EventArgs) Handles btn_DevClear.Click

    End Sub

    Private Sub txt_SearchDev_TextChanged(sender As Object, e As EventArgs) Handles txt_SearchDev.TextChanged

    End Sub

    Private Sub lbl_SearchDev_Click(sender As Object, e As EventArgs) Handles lbl_SearchDev.Click

    End Sub

    Private Sub lbl_TotDev_Click(sender As Object, e As EventArgs) Handles lbl_TotDev.Click

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub chk_All_CheckedChanged(sender As Object, e As EventArgs) Handles chk_All.CheckedChanged

    End Sub

    Private Sub tp_Device_Click(sender As Object, e As EventArgs) Handles tp_Device.Click

    End Sub

    Private Sub TB_ControlMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TB_ControlMain.SelectedIndexChanged

    End Sub

    Private Sub pnlHeader_Paint(sender As Object, e As PaintEventArgs) Handles pnlHeader.Paint

    End Sub

    Private Sub dgvDev_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDev.CellContentClick

    End Sub
End Class
