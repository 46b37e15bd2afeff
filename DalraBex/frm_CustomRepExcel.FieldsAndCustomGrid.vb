' Backs a custom Excel report form with filter tables, selection builders and helper routines.
' SP_EmployeeInfo drops and recreates a SQL Server procedure that turns chosen employee fields
' into one row per field. Fill_CustomDGrid builds the table of selectable report columns for a
' report type. The date filter handler sets dt_Startval and dt_Endval, writes them back to the
' pickers, then calls Filter_EmployeeList. blnDtp_To keeps that handler and dtp_From_ValueChanged
' from re-entering each other. blnLoad keeps the select-all company checkbox inert until it is
' cleared, and Validation must pass before a period is used.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports excel = Microsoft.Office.Interop.Excel    'add .net (Microsoft Excel 14.0 object library) refrence in com bcoz we r using Microsoft.Office.Interop.Excel.dll which works on .net
Imports BasReport
Imports System.Data.SqlClient
Imports System.Object
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Net.Mail

Partial Public Class frm_CustomRepExcel
    Inherits System.Windows.Forms.Form

#Region " Dataset & Datatable Definition "
    ''' <summary>
    ''' Master lists the form loads for companies, branches, departments, designations and grades;
    ''' the Dt_Search tables further down hold the filtered counterparts.
    ''' </summary>
    Dim Dt_Company As New DataTable
    Dim Dt_Branch As New DataTable
    Dim Dt_Department As New DataTable
    Dim Dt_Designation As New DataTable
    Dim Dt_Grade As New DataTable

    Dim Dt_EmpList As New DataTable
    Dim Dt_ShiftGroup As New DataTable
    Dim Dt_ShiftMst As New DataTable


    Dim Dt_CompImage As New DataTable
    Dim Dt_Device As New DataTable
    Dim Dt_PrintOption As New DataTable
    Dim Dt_TemplateCombo As New DataTable
    Dim Dt_PrintOptionByTemplate As New DataTable

    Dim Dt_SearchCompany As New DataTable
    ''' <summary>
    ''' In Visual Basic, "As New" in a multi-name Dim gives each name its own new DataTable, so
    ''' Dt_EmpGroup and Dt_EmpGroupA are separate tables.
    ''' </summary>
    Dim Dt_EmpGroup, Dt_EmpGroupA As New DataTable
    Dim Dt_SearchBranch As New DataTable
    Dim Dt_SearchDepartment As New DataTable
    Dim Dt_SearchDesignation As New DataTable
    Dim Dt_SearchGrade As New DataTable
    Dim Dt_SearchEmpList As New DataTable
    Dim Dt_SearchShiftGroup As New DataTable
    Dim Dt_SearchShiftMst As New DataTable

    Dim Dt_template As New DataTable

#End Region

#Region "Variable Declaration"
    ''declare StrinBuilders For EmployeeID String, Branch ID String,department id string,Desingamtion Id String,Grade Id String,Company id String
    Dim strBuildEmp, strBranchID, intTeamplateId, strDeptID, strEmpGroupID As New StringBuilder
    ''' <summary>
    ''' Each name declared with As New gets its own StringBuilder; none of these builders is shared
    ''' with another.
    ''' </summary>
    Dim strDesigId, strGradId, strCompID, strShiftGrpID As New StringBuilder
    Dim strShiftID As New StringBuilder

    Dim TotalCheckBoxes As Integer = 0
    Dim TotalCheckedCheckBoxes As Integer = 0
    Dim IsHeaderCheckBoxClicked As Boolean = False
    ''' <summary>
    ''' The three sort choices, in the order a combo would list them: keep source order, ascending,
    ''' descending.
    ''' </summary>
    Private SortArraty() As String = New String() {"Original", "Ascending", "Descending"}
    Dim TemplateId As Integer = 0
    ''' <summary>
    ''' Starts True, so chk_AllComp_CheckedChanged ignores every toggle until something sets this to
    ''' False after loading.
    ''' </summary>
    Dim blnLoad As Boolean = True

#End Region

#Region "SP_EmployeeInfo"
    Private Sub SP_EmployeeInfo()
        Try
            ' CREATE PROCEDURE fails if the procedure already exists, so it is dropped first when
            ' sysobjects lists it as a procedure.
            strSql = "if exists (select * from dbo.sysobjects where id = object_id(N'[dbo].MySP_EmployeeInfoList') " & _
                     "and OBJECTPROPERTY(id, N'IsProcedure') = 1) drop procedure [dbo].MySP_EmployeeInfoList "

            Using DB As New BCLWeldaRo.BCLCreateDatabase(G_ConString, "SQL")
                Try
                    ' A failed drop is only reported; the method still goes on to try the create.
                    DB.ExecuteQry(strSql, "SQL")
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
            End Using

            ' The CONVERT to NVARCHAR(500) on every column is needed because UNPIVOT requires all
            ' unpivoted columns to share one type. #EmpInfoResult is created outside the dynamic
            ' EXEC so it is still visible after the EXEC ends, unlike #EmpInfoFinal, which is
            ' created inside the EXEC. UNPIVOT leaves out fields whose value is NULL.
            strSql = "create procedure MySP_EmployeeInfoList" & _
                        " @EmpList varchar(8000)," & _
                        "@DispFields varchar(8000) as " & _
                        "declare @Fields varchar(8000),@position int,@Fldlist varchar(8000),@FldName varchar(100),@sno int set @Fields=@DispFields SET @position=0 set @sno=1 SET @Fldlist=@Fields set @Fldlist=replace( @Fldlist,'[','')" & _
                        " set @Fldlist=replace( @Fldlist,']','') select [Employee Code], [Employee Name] , [Father Name] , [Branch] , [Department]" & _
                        " , [Designation] , [Category] , [Birth Date] , [Joining Date] , [EMP Gender] , [Employment Type] , [Grade] , [Card No]" & _
                        " , [Mother Name] , [Residencial Address] , [Permanent Address] , [Phone No] , [Mobile No] , [Email ID] , [Extension No]" & _
                        " , [Marital Status] , [Blood Group] , [Machine No] , [Bank A/C No] , [Bank Name] , [Branch Name] , [IFSC Code] , [Emergency No]" & _
                        " , [Spouse Name] , [Shift Name],[employee_id],[Branch] as VBranch , [Department] as [VDepartment], [Designation] as [VDesignation]" & _
                        ",[Machine No] as [VMachine No]" & _
                        " into #TempEmp from View_Employees " & _
                        "SELECT CONVERT(NVARCHAR(500),[Employee Code]) as [Employee Code], CONVERT(NVARCHAR(500),[Employee Name]) as [Employee Name], " & _
                        "CONVERT(NVARCHAR(500),[Father Name]) as [Father Name],CONVERT(NVARCHAR(500),[Branch]) as [Branch],CONVERT(NVARCHAR(500),[Department]) as [Department]" & _
                        ",CONVERT(NVARCHAR(500),[Designation]) as [Designation],CONVERT(NVARCHAR(500),[Category]) as [Category],CONVERT(NVARCHAR(500),[Birth Date]) as [Birth Date]" & _
                        ",CONVERT(NVARCHAR(500),[Joining Date]) as [Joining Date],CONVERT(NVARCHAR(500),[EMP Gender]) as [EMP Gender],CONVERT(NVARCHAR(500),[Employment Type]) as [Employment Type]" & _
                        ",CONVERT(NVARCHAR(500),[Grade]) as [Grade],CONVERT(NVARCHAR(500),[Card No]) as [Card No],CONVERT(NVARCHAR(500),[Mother Name]) as [Mother Name]" & _
                        ",CONVERT(NVARCHAR(500),[Residencial Address]) as [Residencial Address],CONVERT(NVARCHAR(500),[Permanent Address]) as [Permanent Address],CONVERT(NVARCHAR(500),[Phone No]) as [Phone No]" & _
                        ",CONVERT(NVARCHAR(500),[Mobile No]) as [Mobile No],CONVERT(NVARCHAR(500),[Email ID]) as [Email ID],CONVERT(NVARCHAR(500),[Extension No]) as [Extension No]" & _
                        ",CONVERT(NVARCHAR(500),[Marital Status]) as [Marital Status],CONVERT(NVARCHAR(500),[Blood Group]) as [Blood Group],CONVERT(NVARCHAR(500),[Machine No]) as [Machine No]" & _
                        ",CONVERT(NVARCHAR(500),[Bank A/C No]) as [Bank A/C No],CONVERT(NVARCHAR(500),[Bank Name]) as [Bank Name],CONVERT(NVARCHAR(500),[Branch Name]) as [Branch Name]" & _
                        ",CONVERT(NVARCHAR(500),[IFSC Code]) as [IFSC Code],CONVERT(NVARCHAR(500),[Emergency No]) as [Emergency No],CONVERT(NVARCHAR(500),[Spouse Name]) as [Spouse Name]" & _
                        ",CONVERT(NVARCHAR(500),[Shift Name]) as [Shift Name],CONVERT(NVARCHAR(500),[VBranch]) as [VBranch],CONVERT(NVARCHAR(500),[VDepartment]) as [VDepartment]" & _
                        ",CONVERT(NVARCHAR(500),[VDesignation]) as [VDesignation],CONVERT(NVARCHAR(500),[employee_id]) as [employee_id]" & _
                        ",CONVERT(NVARCHAR(500),[VMachine No]) as [VMachine No] into #EmpInfo FROM #TempEmp " & _
                        "create table #EmpInfoResult (sno bigint, Field_Name nvarchar(128), Field_Value nvarchar(500), [employee_id] nvarchar(500), [Employee Code] nvarchar(500), VBranch nvarchar(500), VDepartment nvarchar(500), VDesignation nvarchar(500), [VMachine No] nvarchar(500)) " & _
                        "exec ('select ROW_NUMBER() OVER (partition by [Employee Code] ORDER BY  Field_Name ) AS sno,Field_Name,Field_Value,[employee_id]" & _
                        ",[Employee Code],VBranch,VDepartment,VDesignation,[VMachine No] into #EmpInfoFinal from #EmpInfo " & _
                        "unpivot (Field_Value FOR Field_Name IN ('+ @Fields +')) AS unpvt " & _
                        "insert into #EmpInfoResult select * from #EmpInfoFinal where employee_id in ('+  @EmpList +')') " & _
                        "if (right(@Fldlist,1)<>',') SET @Fldlist=@Fldlist+',' " & _
                        "WHILE charindex(',',@Fldlist)>0 " & _
                        "BEGIN SET @FldName = cast(substring(@Fldlist,0, charindex(',',@Fldlist)) as varchar(100)) " & _
                        "update #EmpInfoResult set sno=@sno where Field_Name = @FldName " & _
                        "SET @Fldlist = substring(@Fldlist, charindex(',',@Fldlist)+1, LEN(@Fldlist) - @position) set @sno=@sno+1 End " & _
                        "select * from #EmpInfoResult drop table #EmpInfoResult "

            Using DB As New BCLWeldaRo.BCLCreateDatabase(G_ConString, "SQL")
                Try
                    ' Unlike the drop step, a failed create shows its message and leaves the
                    ' method at once; the Using block still disposes the connection object.
                    DB.ExecuteQry(strSql, "SQL")
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                    Exit Sub
                End Try
            End Using

        Catch ex As Exception
            Call ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub


#End Region

#Region "Click Event of Reset"

#Region "Checkboxes Click Events"
    ''' <summary>
    ''' Expands or collapses the panel that contains the print-option checkbox. The Me.Created check
    ''' skips changes made before the form's window exists, such as the initial state set during
    ''' construction.
    ''' </summary>
    Private Sub Chk_PrintOptionComp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_PrintOptionComp.CheckedChanged
        If Me.Created = False Then Exit Sub
        Dim Chk As CheckBox
        Dim Pan As Control = CType(sender, Control).Parent
        Chk = CType(sender, CheckBox)
        If Chk.Checked = True Then
            ' With AutoSize on, the panel grows to fit all of its child controls.
            Pan.AutoSize = True
            Chk.Text = "Print Option (<<)"
        Else
            Pan.AutoSize = False
            ' When collapsed, the panel is sized to the checkbox alone, plus 1 pixel of height and
            ' 4 of width, which hides every other control in it.
            Pan.Height = Chk_PrintOptionComp.Height + 1
            Pan.Width = Chk_PrintOptionComp.Width + 4
            Chk.Text = "Print Option (>>)"
        End If
    End Sub
#End Region

#Region "Create MACID Address"
    ''' <summary>
    ''' Declared without a return type, so callers get an Object. It holds the hardware address of
    ''' the first interface that GetAllNetworkInterfaces returns, as hex digits with no separators.
    ''' It throws if the machine reports no interfaces.
    ''' </summary>
    Function getMacAddress()
        Dim nics() As Net.NetworkInformation.NetworkInterface = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
        Return nics(0).GetPhysicalAddress.ToString
    End Function
#End Region

#Region "Fill_CustomDGrid"
    ''' <summary>
    ''' Returns the table behind the column-picker grid. Seven common columns are always included,
    ''' and RptType adds its own. An unknown RptType gets only the common seven. For example,
    ''' "EmpPresent" yields 9 rows and "EmpDailyAtt" yields 20.
    ''' </summary>
    Public Function Fill_CustomDGrid(ByVal RptType As String) As DataTable
        Dim Dt_CustRep As New DataTable
        Dim D_Col As New Dictionary(Of String, String)

        ' Keys are source column names and values are display captions. Dictionary.Add throws on a
        ' duplicate key, so a report branch must never re-add one of these common keys.
        D_Col.Add("S_No", "S.No")
        D_Col.Add("EmployeeCode", "Employee Code")
        D_Col.Add("EmployeeName", "Employee Name")
        D_Col.Add("Department", "Department")
        D_Col.Add("Designation", "Designation")
        D_Col.Add("Branch", "Branch")
        D_Col.Add("card_number", "Card No")

        ' daily attendence report
        If RptType = "EmpDailyAtt" Then
            D_Col.Add("Att_Date", "Date")
            D_Col.Add("shift", "Shift")
            D_Col.Add("shift_start", "Shift Start Time")
            D_Col.Add("shift_end", "Shift End Time")
            D_Col.Add("in_time", "In Time")
            D_Col.Add("out_time", "Out Time")
            D_Col.Add("tot_hrs", "Shift Hrs")
            D_Col.Add("tot_min", "Work Hrs")
            D_Col.Add("ot_minute", "OT Hrs")
            D_Col.Add("In_PunchTag", "In Punch Mode")
            D_Col.Add("out_PunchTag", "Out Punch Mode")
            D_Col.Add("work_status", "Work Status")
            D_Col.Add("remarks", "Remarks")

            ''emp_arr/dep
        ElseIf RptType = "EmpArr_Dep" Then
            D_Col.Add("shift", "Shift")
            D_Col.Add("shift_start", "Shift Start Time")
            D_Col.Add("shift_end", "Shift End Time")
            D_Col.Add("in_time", "In Time")
            D_Col.Add("out_time", "Out Time")
            D_Col.Add("tot_hrs", "Shift Hrs")
            D_Col.Add("tot_min", "Work Hrs")
            D_Col.Add("ot_minute", "OT Hrs")
            ' The same source columns, shift_late_minute and early_dep_minute, get different
            ' captions in each report branch. Only the caption changes, never the key.
            D_Col.Add("shift_late_minute", "Arrival")
            D_Col.Add("early_dep_minute", "Departure")
            D_Col.Add("work_status", "Work Status")
            D_Col.Add("remarks", "Remarks")

            ' early arrival report
        ElseIf RptType = "EmpEarlyArr" Then
            D_Col.Add("shift", "Shift")
            D_Col.Add("shift_start", "Shift Start Time")
            D_Col.Add("shift_end", "Shift End Time")
            D_Col.Add("in_time", "In Time")
            D_Col.Add("out_time", "Out Time")
            D_Col.Add("tot_hrs", "Shift Hrs")
            D_Col.Add("tot_min", "Work Hrs")
            D_Col.Add("ot_minute", "OT Hrs")
            D_Col.Add("shift_late_minute", "Early Arrival")
            D_Col.Add("work_status", "Work Status")
            D_Col.Add("remarks", "Remarks")

            ' employee detail report
        ElseIf RptType = "EmpDetail" Then
            D_Col.Add("BirthDate", "Birth Date")
            D_Col.Add("JoiningDate", "Joining Date")
            D_Col.Add("left_date", "Left Date")
            D_Col.Add("MaritalStatus", "Marital Status")
            D_Col.Add("BloodGroup", "Blood Group")
            D_Col.Add("EmploymentType", "Employment Type")
            D_Col.Add("Grade", "Grade")
            D_Col.Add("FatherName", "Father Name")
            D_Col.Add("MotherName", "Mother Name")
            D_Col.Add("SpouseName", "Spouse Name")
            D_Col.Add("ShiftName", "Shift Name")
            D_Col.Add("Category", "Category")
            D_Col.Add("PhoneNo", "Phone No")
            D_Col.Add("ExtensionNo", "Extension No")
            D_Col.Add("PerAddress", "Permanent Address")
            D_Col.Add("Bank A/C No", "Bank A/C No")
            D_Col.Add("BankName", "Bank Name")
            D_Col.Add("BranchName", "Bank Branch Name")
            D_Col.Add("IFSCCode", "IFSC Code")
            D_Col.Add("EmergencyNo", "Emergency No")
            D_Col.Add("aadhar_no", "Aadhar No")

            ' late arrival report
        ElseIf RptType = "EmpLateArr" Then
            D_Col.Add("shift", "Shift")
            D_Col.Add("shift_start", "Shift Start Time")
            D_Col.Add("shift_end", "Shift End Time")
            D_Col.Add("in_time", "In Time")
            D_Col.Add("out_time", "Out Time")
            D_Col.Add("tot_hrs", "Shift Hrs")
            D_Col.Add("tot_min", "Work Hrs")
            D_Col.Add("ot_minute", "OT Hrs")
            D_Col.Add("shift_late_minute", "Late Arrival")
            D_Col.Add("work_status", "Work Status")
            D_Col.Add("remarks", "Remarks")

            ''emp_early dep
        ElseIf RptType = "EmpEarlyDep" Then
            D_Col.Add("shift", "Shift")
            D_Col.Add("shift_start", "Shift Start Time")
            D_Col.Add("shift_end", "Shift End Time")
            D_Col.Add("in_time", "In Time")
            D_Col.Add("out_time", "Out Time")
            D_Col.Add("tot_hrs", "Shift Hrs")
            D_Col.Add("tot_min", "Work Hrs")
            D_Col.Add("ot_minute", "OT Hrs")
            D_Col.Add("early_dep_minute", "Early Departure")
            D_Col.Add("work_status", "Work Status")
            D_Col.Add("remarks", "Remarks")

            ''emp_late dep
        ElseIf RptType = "EmpLateDep" Then
            D_Col.Add("shift", "Shift")
            D_Col.Add("shift_start", "Shift Start Time")
            D_Col.Add("shift_end", "Shift End Time")
            D_Col.Add("in_time", "In Time")
            D_Col.Add("out_time", "Out Time")
            D_Col.Add("tot_hrs", "Shift Hrs")
            D_Col.Add("tot_min", "Work Hrs")
            D_Col.Add("ot_minute", "OT Hrs")
            D_Col.Add("early_dep_minute", "Late Departure")
            D_Col.Add("work_status", "Work Status")
            D_Col.Add("remarks", "Remarks")

            ''emp working on WO/Holiday
        ElseIf RptType = "EmpWorkWOorHoliday" Then
            D_Col.Add("Att_Date", "Date")
            D_Col.Add("shift", "Shift")
            D_Col.Add("shift_start", "Shift Start Time")
            D_Col.Add("shift_end", "Shift End Time")
            D_Col.Add("in_time", "In Time")
            D_Col.Add("out_time", "Out Time")
            D_Col.Add("tot_hrs", "Shift Hrs")
            D_Col.Add("tot_min", "Work Hrs")
            D_Col.Add("ot_minute", "OT Hrs")
            D_Col.Add("work_status", "Work Status")
            D_Col.Add("remarks", "Remarks")

            ''I_half/II_half Status
        ElseIf RptType = "EmpIorIIWorkStatus" Then
            D_Col.Add("Att_Date", "Date")
            D_Col.Add("shift", "Shift")
            D_Col.Add("shift_start", "Shift Start Time")
            D_Col.Add("shift_end", "Shift End Time")
            D_Col.Add("in_time", "In Time")
            D_Col.Add("out_time", "Out Time")
            D_Col.Add("tot_hrs", "Shift Hrs")
            D_Col.Add("tot_min", "Work Hrs")
            D_Col.Add("I_Half", "I-Half")
            D_Col.Add("II_Half", "II-Half")
            D_Col.Add("work_status", "Work Status")
            D_Col.Add("remarks", "Remarks")

            ' present
        ElseIf (RptType = "EmpPresent" Or RptType = "EmpOnDuty" Or RptType = "EmpAbsent") Then
            D_Col.Add("Punch_Date", "Date")
            D_Col.Add("Grade", "Grade")
        End If

        ' Chk holds 0 or 1 for the grid's selection checkbox. Each row starts unchecked.
        Dt_CustRep.Columns.Add("Chk", GetType(Int32))
        Dt_CustRep.Columns.Add("field_name", GetType(String))
        Dt_CustRep.Columns.Add("DispName", GetType(String))
        Dt_CustRep.Columns.Add("ColName", GetType(String))

        Dim Dr As DataRow

        For Each KVP As KeyValuePair(Of String, String) In D_Col
            Dr = Dt_CustRep.NewRow
            Dr("Chk") = 0
            ' field_name and DispName both start as the caption, and ColName keeps the source
            ' column key.
            Dr("field_name") = KVP.Value
            Dr("DispName") = KVP.Value
            Dr("ColName") = KVP.Key
            Dt_CustRep.Rows.Add(Dr)

        Next KVP
        Return Dt_CustRep
    End Function
#End Region

#End Region

#Region "RefreshForm"
    Private Sub btn_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Try
            ' Close raises the form's closing events; Dispose then releases the form and its
            ' controls.
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            Call ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub
#End Region

#Region "FilterBy_SelectedIndexChanged"
    ''' <summary>
    ''' Sets the report period from the filter mode. Date Wise, or an empty selection, locks Till to
    ''' From. Period Wise lets both pickers vary. Month Wise snaps the start to the 1st, so 17 March
    ''' becomes 1 March, and takes the end from Custom_Date.
    ''' </summary>
    Private Sub ddl_FilterBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' While this flag is True, the picker value assignments below make
            ' dtp_From_ValueChanged return at once instead of calling this handler again.
            blnDtp_To = True
            If ddl_FilterBy.Text.ToUpper.Trim = "DATE WISE" Or ddl_FilterBy.Text = "" Then
                dtp_From.CustomFormat = "dd/MM/yyyy"
                dtp_Till.CustomFormat = "dd/MM/yyyy"
                dtp_Till.Enabled = False
                Lbl_DateTill.Enabled = False
                dtp_Till.Value = dtp_From.Value
                dt_Startval = dtp_From.Value.Date
                dt_Endval = dtp_From.Value.Date
            ElseIf ddl_FilterBy.Text.ToUpper.Trim = "PERIOD WISE" Then
                dtp_Till.Enabled = True
                Lbl_DateTill.Enabled = True
                dtp_From.CustomFormat = "dd/MM/yyyy"
                dtp_Till.CustomFormat = "dd/MM/yyyy"
                dt_Startval = dtp_From.Value.Date
                dt_Endval = dtp_Till.Value.Date
            ElseIf ddl_FilterBy.Text.ToUpper.Trim = "MONTH WISE" Then
                dtp_From.CustomFormat = "MMM/yyyy"
                dtp_Till.CustomFormat = "MMM/yyyy"
                dtp_Till.Enabled = False
                Lbl_DateTill.Enabled = False
                dtp_Till.Value = dtp_From.Value
                Dim dtTemp As Date = New DateTime(dtp_From.Value.Year, dtp_From.Value.Month, 1)
                dt_Startval = dtTemp
                dt_Endval = Custom_Date(dt_Startval, "M", "F")
            End If

            ' The computed dates are written back so the pickers show exactly the period that
            ' Filter_EmployeeList then uses.
            dtp_From.Value = dt_Startval.Date
            dtp_Till.Value = dt_Endval.Date

            Filter_EmployeeList()
            blnDtp_To = False
        Catch ex As Exception
            Call ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A date change made by the user re-applies the current filter mode; changes made by the
    ''' filter handler itself are ignored through blnDtp_To.
    ''' </summary>
    Private Sub dtp_From_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If blnDtp_To = True Then Exit Sub
            ddl_FilterBy_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            Call ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub
#End Region

#Region "Fill Combobox"

#Region " Fill All Combo Box "
    ''' <summary>
    ''' Fills the three combos with fixed lists and selects the first item of each. The lists are
    ''' cleared first, so a repeated call does not duplicate entries.
    ''' </summary>
    Private Sub Fill_AllCombo()
        Try

            With ddl_FilterBy
                .Items.Clear()
                .Items.Add("Date Wise")
                .Items.Add("Period Wise")
                .Items.Add("Month Wise")
                .SelectedIndex = 0
            End With

            With Cmb_Order
                .Items.Clear()
                .Items.Add("Date Wise")
                .Items.Add("Employee Code")
                .SelectedIndex = 0
            End With
            With ddl_Report
                .Items.Clear()
                .Items.Add("Daily Attendance Report")
                .Items.Add("Employee Information")
                .Items.Add("Early Arrival")
                .Items.Add("Late Arrival")
                .Items.Add("Early Departure")
                .Items.Add("Late Departure")
                .Items.Add("Present")
                .Items.Add("On Duty")
                .Items.Add("Absent")
                .Items.Add("Working on WO/Holiday")
                .Items.Add("I Half/II Half Work Status")
                .SelectedIndex = 0
            End With


        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub

#End Region

#End Region

#Region "Fill Datatable"
    Public strConString As String
    Dim dt_General As DataTable

    ''' <summary>
    ''' The fields are set before InitializeComponent, so they already hold the caller's values
    ''' while the designer code builds the controls. The database type defaults to "SQL".
    ''' </summary>
    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, Optional ByVal _strDbType As String = "SQL")

        strCallType = strCall
        strHeaderName = strHeaderNm
        strDbType = _strDbType
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Same as the other constructor, and also stores iCaller in Caller.
    ''' </summary>
    Public Sub New(ByVal strCall As String, ByVal strHeaderNm As String, ByVal iCaller As Integer, Optional ByVal _strDbType As String = "SQL")

        strCallType = strCall
        strHeaderName = strHeaderNm
        Caller = iCaller
        strDbType = _strDbType
        InitializeComponent()

    End Sub

#End Region

#Region "EmployeeIDList"
    ''To get EmpIDList from dgv_MachineList
    Private Sub Get_EmployeeID_List()
        ' Builds strEmpID from every dgv_EmpList row whose chk cell is 1; a DBNull chk counts as
        ' unchecked. Each id is appended with a trailing comma. If no row is checked, "0" is used,
        ' so strEmpID is never empty.
        Try
            ' A fresh builder discards ids collected by an earlier call.
            strBuildEmp = New StringBuilder
            For intRow = 0 To dgv_EmpList.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_EmpList.Item("chk", intRow).Value), 0, dgv_EmpList.Item("chk", intRow).Value)
                If intRec <> 0 Then
                    If (dgv_EmpList.Item("chk", intRow).Value = 1) Then
                        strBuildEmp.Append(dgv_EmpList.Item("employee_id", intRow).Value & ",")
                    End If
                End If
            Next
            If (strBuildEmp.Length = 0) Then
                strBuildEmp.Append(0 & ",")
            End If
            ' Mid drops the final comma; for example, checked ids 5 and 9 give "5,9," and then
            ' "5,9".
            strEmpID = Mid(strBuildEmp.ToString, 1, strBuildEmp.Length - 1)
        Catch ex As Exception
            Call ShowErrorMessage(ex)
        End Try
    End Sub
#End Region


#Region "Date Validation"
    ''' <summary>
    ''' Returns True when the period is rejected, after showing a message and focusing the Till
    ''' picker, and False when it is accepted.
    ''' </summary>
    Public Function Validation() As Boolean
        Try
            dt_Startval = dtp_From.Value.Date
            dt_Endval = dtp_Till.Value.Date
            ' The latest allowed end date is one calendar month after the start, less a day. A
            ' start of 15 Jan allows up to 14 Feb. A start of 31 Jan moves to the last day of
            ' February, then back one day.
            Dim dt_tempEndVal As Date = DateAdd(DateInterval.Month, 1, dt_Startval).AddDays(-1)

            If dt_Endval > dt_tempEndVal Then
                MessageBox.Show("The Date Period can't be greater than One Month", "Invalid Period Selection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dtp_Till.Focus()
                Return True
            End If

            If dt_Startval > dt_Endval Then
                MessageBox.Show("Till Date can't be greater than From Date", "Invalid Period Selection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dtp_Till.Focus()
                Return True
            End If
            Return False
        Catch ex As Exception
            ' After a caught exception the function ends with no explicit Return, so Visual Basic
            ' returns the default, False.
            Call ShowErrorMessage(ex)
        End Try
    End Function
#End Region

#Region "chk_Company"
    ''' <summary>
    ''' Sets the chk cell of every company row to 1 or 0 to match the all-companies checkbox.
    ''' </summary>
    Private Sub chk_AllComp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllComp.CheckedChanged
        Try
            If blnLoad = True Then Exit Sub
            If chk_AllComp.Checked = True Then
                For intRowCheck = 0 To dgv_Company.Rows.Count - 1
                    dgv_Company.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Company.Rows.Count - 1
                    dgv_Company.Item("chk", intRowCheck).Value = 0
                Next
            End If
            ' The assignment that follows makes Dt_SearchCompany refer to the same table object as
            ' Dt_Company, not a copy, so changes through either name show in both.
            Dt_SearchCompany = New DataTable
            Dt_SearchCompany = Dt_Company
        Catch ex As Exception
            Call ModGeneral.ShowErrorMessage(ex)
        End Try
    End Sub

#End Region

End Class
