' Builds and launches the monthly attendance reports when the Generate button is clicked. The
' handler gathers the ticked employees from the grid into a one-column table. It passes that table
' on either as XML kept in m_Variable.strstaticTable or through CraeteStaticBulk_EmpTable. It then
' maps the group-by choice and the selected report option to the codes Parameter1, Parameter2 and
' Parameter5. Most options end by opening frmReportsViewer with those codes, a date range and a
' heading. Some serial-number and option combinations instead run a stored procedure through
' BCLCommonMaster or call one of the form's export routines, then return.
Imports BCLWeldaRo
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frm_ReportCallerMonthly
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole generate flow for one click; each early return is an Exit Sub. Any exception
    ''' not caught by an inner handler reaches the outer Catch and is shown by ShowErrorMessage.
    ''' </summary>
    Private Sub btn_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Generate.Click
        Dim rptGen As frmReportsViewer
        ' When the global licence-expired flag is True, only a message box is shown and no report
        ' or export runs.
        If m_Variable.blnGlobalLicExpired = True Then
            MessageBox.Show("Invalid argument to unary operator", "")
        Else
            Try
                Dim dt_SelectedEmployees As DataTable
                Dim dr_SelectedEmployees As DataRow
                ' cntr receives each grid row's checkbox value in turn, and chk is the row index.
                Dim cntr, chk As Integer
                ' List is filled only on the Form 12 plus ACCESS path, and is read later when
                ' Parameter5 is built for that report.
                Dim List As ArrayList = New ArrayList()
                dt_SelectedEmployees = New DataTable
                cntr = 0
                ' The selection table has a single string column, employee_id, with one row per
                ' ticked grid row in grid order.
                dt_SelectedEmployees.Columns.Add("employee_id", Type.GetType("System.String"))
                dgv_EmpList.Refresh()
                ' Row indexes run from 0 to Rows.Count - 1, so an empty grid skips the loop and
                ' leads to the no-selection message below.
                For chk = 0 To dgv_EmpList.Rows.Count - 1
                    ' The checkbox cell can hold DBNull, which counts as unchecked. Otherwise its
                    ' value is converted to the Integer cntr, so a Boolean True becomes
                    ' -1. Both 1 and -1 are therefore taken as ticked.
                    cntr = IIf(IsDBNull(dgv_EmpList.Item("chk", chk).Value), 0, dgv_EmpList.Item("chk", chk).Value)
                    If cntr = 1 Or cntr = -1 Then
                        dr_SelectedEmployees = dt_SelectedEmployees.NewRow()
                        ' An employee_id cell holding DBNull is stored as the text "0" rather than
                        ' being skipped.
                        dr_SelectedEmployees("employee_id") = IIf(IsDBNull(dgv_EmpList.Item("employee_id", chk).Value), 0, dgv_EmpList.Item("employee_id", chk).Value).ToString
                        dt_SelectedEmployees.Rows.Add(dr_SelectedEmployees)
                    End If
                Next
                ' With no ticked rows the user is warned and nothing is generated, so every later
                ' step can rely on the table having at least one row.
                If dt_SelectedEmployees.Rows.Count = 0 Then
                    MessageBox.Show("Please Select Employee...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' Only the monthly-format option combined with serial F91760455 serialises the
                ' selection as XML. The table name Emp set below becomes the element name of each
                ' row in that XML.
                If rbtn_monthlyformat.Checked = True And m_Variable.strSerialNo = "F91760455" Then
                    'place this code because table is to pass as  parameter to SP in case of this report
                    dt_SelectedEmployees.TableName = "Emp"
                    Dim strXML As String = ""
                    Using sw As StringWriter = New StringWriter()
                        ' WriteXml writes the rows into the StringWriter, and the resulting string
                        ' is stored in m_Variable.strstaticTable before the writer is disposed at
                        ' End Using.
                        dt_SelectedEmployees.WriteXml(sw)
                        strXML = sw.ToString()
                        m_Variable.strstaticTable = strXML
                    End Using
                Else
                    ' For Form 12 on an ACCESS database, the overload taking the extra argument 2
                    ' is used and its result is kept in List. Every other case uses the
                    ' two-argument overload and keeps no result.
                    If rbtnform12.Checked = True And strDbType = "ACCESS" Then
                        List = CraeteStaticBulk_EmpTable(dt_SelectedEmployees, 2, strDbType)
                    Else
                        CraeteStaticBulk_EmpTable(dt_SelectedEmployees, strDbType)
                    End If
                End If

                strEmpID = "a" 'Using a without emp name,address and employee id
                ParameterCompNm = "a" 'Using a without employee name
                ParameterCompAddress = "a" 'using a without Employee address
                'Group By Selection
                If ddl_GroupBy.Text.Trim() = "Without Grouping" Then
                    Parameter1 = "A"
                ElseIf ddl_GroupBy.Text.Trim() = "Group by Location" Then
                    Parameter1 = "B"
                ElseIf ddl_GroupBy.Text.Trim() = "Group by Department" Then
                    Parameter1 = "C"
                ElseIf ddl_GroupBy.Text.Trim() = "Group by Designation" Then
                    Parameter1 = "D"
                ElseIf ddl_GroupBy.Text.Trim() = "Group by Machine Code" Then
                    Parameter1 = "E"
                ElseIf ddl_GroupBy.Text.Trim() = "Group by Paybill" Then
                    Parameter1 = "F"
                End If
                'Group By Selection -- End
                Select Case Caller

                    Case 6
                        ' A True result from Validation stops the handler before any report
                        ' parameters are chosen.
                        If Validation() Then Exit Sub
                        ' ReportTitle starts empty. Options that never assign it, such as
                        ' employee-wise performance, produce a heading that begins with an empty
                        ' title.
                        Dim ReportTitle As String = String.Empty
                        ' The radio buttons are tested in a fixed order, and the first checked one
                        ' decides Parameter2 and the title. If none is checked, Parameter2 keeps
                        ' its previous value.
                        If rbtnmnthlyatt.Checked = True Then
                            Parameter2 = "SUMMARY"
                            ReportTitle = "Monthly Attendance Report (Summary)"
                        ElseIf rdidinout.Checked = True Then
                            ' The serial number is upper-cased before comparison, so this match
                            ' ignores the letter case of the stored serial.
                            If m_Variable.strSerialNo.ToUpper = "F11973899" Then
                                Parameter2 = "BERHAMPUR"
                                ReportTitle = "Monthly Attendance Report with (In\Out) Time"
                            Else
                                Parameter2 = "DETAIL"
                                ReportTitle = "Monthly Attendance Report with (In\Out) Time"
                            End If
                        ElseIf rbtnmusterRoll.Checked = True Then
                            Parameter2 = "MROLL"
                            ReportTitle = "Muster Roll Register  "

                        ElseIf rbtnPerformanceReg.Checked = True Then
                            Parameter2 = "PR"
                            ReportTitle = "Employee's Performance Register"
                        ElseIf rbtnform25.Checked = True Then
                            Parameter2 = "FORM25"
                            ReportTitle = "Attendance Register (Form No-25)"
                        ElseIf rbtnperformanceSum.Checked = True Then 'Employee Performance(Summary)
                            Parameter2 = "PRS"
                            ReportTitle = "Employee's Performance Register"
                        ElseIf rbtnlateArr.Checked = True Then
                            Parameter2 = "LATE_ARR"
                            ReportTitle = "Employee's Late Arrival (In Minute) Register"
                        ElseIf rbtnlateDep.Checked = True Then
                            Parameter2 = "LATE_DEP"
                            ReportTitle = "Employee's Late Departure (In Minute) Register"
                        ElseIf rbtnEarlyarr.Checked = True Then
                            Parameter2 = "EARLY_ARR"
                            ReportTitle = "Employee's Early Arrival (In Minute) Register"
                        ElseIf rbtnEarlydep.Checked = True Then
                            Parameter2 = "EARLY_DEP"
                            ReportTitle = "Employee's Early Departure (In Minute) Register"
                        ElseIf rbtnOtRegister.Checked = True Then
                            Parameter2 = "OVERTIME"
                            ReportTitle = "Employee's Over Time (In Hours) Register"
                        ElseIf rbtnAbbestism.Checked = True Then   'absentesim
                            Parameter2 = "ABSENT"
                            ReportTitle = "Employee's Absenteeism Register"
                        ElseIf rbtnEmpattper.Checked = True Then
                            'Employee Wise Attendance Percentage
                            Parameter2 = "E"
                            ' Only some options assign Parameter5. The others leave whatever an
                            ' earlier click put in it, and that value is still passed to the
                            ' viewer.
                            Parameter5 = "EP"
                            ReportTitle = "Employee Wise Attendance Percentage"
                        ElseIf rbtnDeptAttPer.Checked = True Then
                            'Department Wise Attendance Percentage
                            Parameter2 = "D"
                            ' Department-wise percentage forces grouping code A, overriding the
                            ' group-by selection mapped above.
                            Parameter1 = "A"
                            Parameter5 = "DP"
                            ReportTitle = "Department Wise Attendance Percentage"
                        ElseIf rbtnDepPerfor.Checked = True Then
                            'Employee Wise Performance(Total Late+Early+OT)
                            If m_Variable.strSerialNo = "F12028582" Then
                                Parameter2 = "E"
                                Parameter5 = "EWB"
                            Else
                                Parameter2 = "E"
                                Parameter5 = "EWA"
                            End If
                        ElseIf rbtnDepAtt.Checked = True Then
                            'Department Wise Attendance(D,A,DWA)
                            Parameter2 = "D"
                            ' As with the percentage report, department-wise attendance ignores
                            ' the group-by choice and always sends A.
                            Parameter1 = "A"
                            Parameter5 = "DWA"
                            ReportTitle = "Department Wise Attendance"
                        ElseIf rbtnEarlyDepSumm.Checked = True Then
                            Parameter2 = "EARLY_DEP_SUMM"
                            ReportTitle = "Early Departure Summary (Hrs)"
                        ElseIf rbtnOtSumm.Checked = True Then
                            Parameter2 = "OVERTIME_SUMM"
                            ReportTitle = "Over Time Summary"
                        ElseIf rbtnEarlrAttDetail.Checked = True Then
                            Parameter2 = "EARLY_ARR_SUMM"
                            ReportTitle = "Early Attendance Detail (Hrs)"
                        ElseIf rbtnLateOverStay.Checked = True Then
                            'Late Stay and Over Stay (1)
                            If m_Variable.strSerialNo = "F22788664" Then
                                Parameter2 = "LATE_OVERSTAY"
                                Parameter5 = "FutureSystems"
                                ReportTitle = "Late and Over Stay"
                            Else
                                Parameter2 = "LATE_OVERSTAY"
                                Parameter5 = "LO" 'Late In and Overstay Combined
                                ReportTitle = "Late and Over Stay"
                            End If

                        ElseIf rbtnShiftAtt.Checked = True Then 'Shift wise attendance
                            Parameter2 = "SHIFTWISEATT"
                            ' Shift-wise attendance also forces grouping code A whatever was
                            ' picked in the group-by list.
                            Parameter1 = "A"
                            Parameter5 = "SWA"
                            ReportTitle = "Shift Wise Attendance"
                        ElseIf rbtnLoss.Checked = True Then
                            Parameter2 = "TOTAL_LOSS"
                            Parameter5 = "TL"
                            ReportTitle = "Total Loss and Over Stay"
                        ElseIf rbtnform12.Checked = True Then
                            Parameter2 = "FORM12"
                            ' vbCr separates the three title lines so that the heading spans
                            ' several lines.
                            ReportTitle = "Form No. 12" + vbCr + "(Rule No. 76)" + vbCr + "Register of adult workers as per prescribed under sec. 62 of the act"
                            ' Parameter5 is cleared first so the employee list built below does
                            ' not append to an earlier value. Outside ACCESS it is sent as an
                            ' empty string.
                            Parameter5 = ""
                            If strDbType = "ACCESS" Then
                                For Each StrEmp As String In List
                                    ' Each employee in List is followed by a comma; for a list
                                    ' holding E1 and E2 this gives "E1,E2,".
                                    Parameter5 = Parameter5 + StrEmp + ","
                                Next
                                ' Strings.Left drops the final comma, turning "E1,E2," into
                                ' "E1,E2". This step relies on List holding at least one entry,
                                ' since the length asked for is one less than the string's.
                                Parameter5 = Strings.Left(Parameter5, Parameter5.Length - 1)
                            End If
                        ElseIf rbtn_monthlyformat.Checked = True Then
                            ' For the monthly-format option, the serial number picks either a
                            ' Parameter2 code for the viewer or a dedicated export routine that
                            ' ends the handler. The tests mix upper-cased and exact-case
                            ' comparisons, and the first matching ElseIf wins.
                            If m_Variable.strSerialNo.ToUpper = "S91445868" Then
                                Parameter2 = "RALBENIX"
                                ReportTitle = "Monthly Attendance Report"
                            ElseIf m_Variable.strSerialNo.ToUpper = "S91459076" Or m_Variable.strSerialNo.ToUpper = "S91458961" Or m_Variable.strSerialNo.ToUpper = "S91458953" Or m_Variable.strSerialNo.ToUpper = "S91458940" Or m_Variable.strSerialNo.ToUpper = "S41540662" Or m_Variable.strSerialNo.ToUpper = "S41562020" Then
                                Parameter2 = "BRASARO"
                                ReportTitle = "Monthly Attendance Report"
                            ElseIf m_Variable.strSerialNo.ToUpper = "S01444215" Then
                                Parameter2 = "SUNSHINE"
                                ReportTitle = "Employee Wise Attendance Detail"
                            ElseIf m_Variable.strSerialNo.ToUpper = "S21454664" Then
                                Parameter2 = "3M"
                                ReportTitle = "Attendance Report"
                            ElseIf m_Variable.strSerialNo.ToUpper = "S71536542" Or m_Variable.strSerialNo.ToUpper = "F71651363" Or m_Variable.strSerialNo.ToUpper = "F71653843" Or m_Variable.strSerialNo.ToUpper = "S71566994" Or m_Variable.strSerialNo.ToUpper = "S71537517" Or m_Variable.strSerialNo = "F71654158" Or m_Variable.strSerialNo = "F71653689" Or m_Variable.strSerialNo = "S71627844" Or m_Variable.strSerialNo = "F71651429" Or m_Variable.strSerialNo = "S71567805" Or m_Variable.strSerialNo = "S71537304" Or m_Variable.strSerialNo = "S71566784" Or m_Variable.strSerialNo = "F71652458" Or m_Variable.strSerialNo = "S71627823" Or m_Variable.strSerialNo = "S71627487" Or m_Variable.strSerialNo = "S61673878" Or m_Variable.strSerialNo = "S71676880" Or m_Variable.strSerialNo = "S71627884" Or m_Variable.strSerialNo = "S81350747" Or m_Variable.strSerialNo = "F71653021" Or m_Variable.strSerialNo = "S71537334" Or m_Variable.strSerialNo = "F71654350" Or m_Variable.strSerialNo = "S71537040" Or m_Variable.strSerialNo = "S71537285" Or m_Variable.strSerialNo = "S71537447" Or m_Variable.strSerialNo = "F41748156" Or m_Variable.strSerialNo = "F41755030" Or m_Variable.strSerialNo = "F41747679" Or m_Variable.strSerialNo = "S71627640" Or m_Variable.strSerialNo = "F41748376" Or m_Variable.strSerialNo = "F81757760" Or m_Variable.strSerialNo = "F81757440" Or m_Variable.strSerialNo = "F81745334" Or m_Variable.strSerialNo = "F81758798" Or m_Variable.strSerialNo = "S41671204" Or m_Variable.strSerialNo = "F81759095" Or m_Variable.strSerialNo = "F41756924" Or m_Variable.strSerialNo = "F81745426" Or m_Variable.strSerialNo = "F81758281" Or m_Variable.strSerialNo = "S71536852" Or m_Variable.strSerialNo = "F81759183" Or m_Variable.strSerialNo = "F31843442" Or m_Variable.strSerialNo = "F71863350" Then
                                Parameter2 = "ITI"
                                ReportTitle = "Employee's Work Status"
                            ElseIf m_Variable.strSerialNo.ToUpper = "F51841202" Or m_Variable.strSerialNo.ToUpper = "S81352247" Then
                                Parameter2 = "VELVELIN"
                                ReportTitle = "Monthly Attendance Report"
                            ElseIf m_Variable.strSerialNo = "F41757007" Or m_Variable.strSerialNo = "S81352245" Then
                                ' This serial bypasses the viewer entirely, and the handler ends
                                ' once its export routine returns.
                                Call WriteToExcel()
                                Exit Sub

                            ElseIf m_Variable.strSerialNo.ToUpper = "S41632796" Then
                                Parameter2 = "PRC"
                                ReportTitle = "Employee's Performance Register"
                            ElseIf m_Variable.strSerialNo = "S41541031" Or m_Variable.strSerialNo = "S41540809" Or m_Variable.strSerialNo = "S91725111" Then
                                Call WriteToExcelMelmevo()
                                Exit Sub
                            ElseIf m_Variable.strSerialNo.ToUpper = "S91778831" Then
                                Call WriteToCSV_SELVETOR()
                                Exit Sub
                            ElseIf m_Variable.strSerialNo = "S41562601" Or m_Variable.strSerialNo = "S41562955" Then
                                ' The same FENRIVO routine is called with MISS_PUNCH here, PRESENT
                                ' for daily work hours and ABSENT for early out, so its argument
                                ' selects which of the three outputs it produces.
                                Call WriteToExcelFENRIVO("MISS_PUNCH")
                                Exit Sub
                            ElseIf m_Variable.strSerialNo = "F91759796" Or m_Variable.strSerialNo = "F91744144" Or m_Variable.strSerialNo = "S11670319" Then
                                Call WriteToExcelLorvaLin()
                                Exit Sub
                            ElseIf m_Variable.strSerialNo = "F91760455" Then
                                ReportTitle = "Employee's In-Out Report"
                                ' BCLCommonMaster is built with the procedure name IIRM and the
                                ' current database type. The Finally block below disposes it
                                ' whether the call succeeds or the Catch exits early.
                                Dim oBCLCommonMaster_CSV As New BCLCommonMaster(G_ConString, "IIRM", strDbType, 1)
                                Try
                                    ' Execute_StoredProcedure receives strstaticTable and the From
                                    ' and Till dates with their time parts dropped by .Date. The
                                    ' Attendance_info table of its result is kept in Dt_ForExcel.
                                    Dt_ForExcel = oBCLCommonMaster_CSV.Execute_StoredProcedure(strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, strDbType).Tables("Attendance_info")
                                Catch ex As Exception
                                    ' A failed procedure call shows only the exception message and
                                    ' ends the handler. Finally still runs on that Exit Sub.
                                    MessageBox.Show(ex.Message.ToString)
                                    Exit Sub
                                Finally
                                    If Not oBCLCommonMaster_CSV Is Nothing Then
                                        oBCLCommonMaster_CSV.Dispose()
                                    End If
                                End Try

                                ' Emp_Id and row_num are dropped and PunchDate is renamed before
                                ' export. Columns.Remove throws if a column is absent, and the
                                ' outer Catch would then report it.
                                If Dt_ForExcel.Rows.Count > 0 Then
                                    Dt_ForExcel.Columns.Remove("Emp_Id")
                                    Dt_ForExcel.Columns.Remove("row_num")
                                    Dt_ForExcel.Columns("PunchDate").ColumnName = "Punch Date"
                                    ' AcceptChanges commits the column edits before the table is
                                    ' handed to ExportDataTableToExcel.
                                    Dt_ForExcel.AcceptChanges()
                                    ExportDataTableToExcel(Dt_ForExcel, ReportTitle, True)
                                Else
                                    ' When the procedure returns no rows, a warning is shown and
                                    ' nothing is exported; the Exit Sub below ends the handler
                                    ' either way.
                                    MessageBox.Show("No record found...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                                Exit Sub
                            ElseIf m_Variable.strSerialNo = "F71865317" Or m_Variable.strSerialNo = "S81352247" Then
                                ReportTitle = "Employee Attendance Report"
                                ' This branch hard-codes the SQL database type both when building
                                ' BCLCommonMaster and when executing, whatever strDbType holds.
                                Dim oBCLCommonMaster_Excel_format As New BCLCommonMaster(G_ConString, "ATTAMC", "SQL", m_Variable.intGlobalUserID)
                                Try
                                    Dt_ForExcel = oBCLCommonMaster_Excel_format.Execute_StoredProcedure(strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message.ToString)
                                    Exit Sub
                                Finally
                                    If Not oBCLCommonMaster_Excel_format Is Nothing Then
                                        oBCLCommonMaster_Excel_format.Dispose()
                                    End If
                                End Try
                                ' Only Emp_Id and row_num are removed here; unlike the IIRM
                                ' branch, no column is renamed.
                                If Dt_ForExcel.Rows.Count > 0 Then
                                    Dt_ForExcel.Columns.Remove("Emp_Id")
                                    Dt_ForExcel.Columns.Remove("row_num")
                                    ExportDataTableToExcel(Dt_ForExcel, ReportTitle, True)
                                Else
                                    MessageBox.Show("No Record Found", "Infromation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                Exit Sub
                            ElseIf m_Variable.strSerialNo = "S71628556" Then
                                ' The outer Try catches failures from both the procedure and the
                                ' export call. The inner Try/Finally disposes the BCLCommonMaster
                                ' before the outer Catch runs.
                                Try
                                    Dim dt As New DataTable
                                    Dim oBCLCommonMaster_Data As New BCLCommonMaster(G_ConString, "DAILY_ATT_IDS", "SQL", m_Variable.intGlobalUserID)
                                    Try
                                        dt = oBCLCommonMaster_Data.Execute_StoredProcedure(strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                                        If dt.Rows.Count > 0 Then
                                            ' The export runs only when the procedure returned at
                                            ' least one row.
                                            ExportDataTableToDatFile(dt)
                                        Else
                                            MessageBox.Show("No Record Found", "Infromation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                        ' Exit Sub inside the inner Try still runs the Finally
                                        ' disposal before leaving.
                                        Exit Sub
                                    Finally
                                        If Not oBCLCommonMaster_Data Is Nothing Then
                                            oBCLCommonMaster_Data.Dispose()
                                        End If
                                    End Try
                                Catch ex As Exception
                                    ' Errors from the procedure or the file export are reported
                                    ' here, and the handler then ends.
                                    ShowErrorMessage(ex)
                                    Exit Sub
                                End Try
                            ElseIf m_Variable.strSerialNo = "S41541907" Or m_Variable.strSerialNo = "F22318752" Or m_Variable.strSerialNo = "F22688053" Then

                                ' This branch runs two procedures: sp2 supplies a secondary table
                                ' and sp1 the main rows, and both tables go to
                                ' ExportDataTableToExcelB.
                                Dim sp1, sp2 As String
                                Dim Dt_ForExcel1 As DataTable

                                ' F22688053 uses the pair of procedures ending in EXCEL, while the
                                ' other two serials use the pair ending in 1.
                                If m_Variable.strSerialNo = "F22688053" Then
                                    sp1 = "SELVETOR_CUS_1_WITHBREAKTIMEEXCEL"
                                    sp2 = "SELVETOR_CUS_2_WITHBREAKTIMEEXCEL"
                                Else
                                    sp1 = "SELVETOR_CUS_1_WITHBREAKTIME1"
                                    sp2 = "SELVETOR_CUS_2_WITHBREAKTIME1"
                                End If


                                ' sp2 runs first and its Attendance_info table is kept in
                                ' Dt_ForExcel1. A failure here ends the handler before sp1 is
                                ' called.
                                Dim oBCLCommonMaster1 = New BCLCommonMaster(G_ConString, sp2, "SQL", m_Variable.intGlobalUserID)
                                Try
                                    Dt_ForExcel1 = oBCLCommonMaster1.Execute_StoredProcedure(strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message.ToString)
                                    Exit Sub
                                Finally
                                    If Not oBCLCommonMaster1 Is Nothing Then
                                        oBCLCommonMaster1.Dispose()
                                    End If
                                End Try

                                ReportTitle = "Employee's In-Out Report"
                                ' The employee table is prepared again with
                                ' CraeteStaticBulk_EmpTable between the two procedure calls, so
                                ' sp1 runs after this second preparation.
                                CraeteStaticBulk_EmpTable(dt_SelectedEmployees, strDbType)
                                Dim oBCLCommonMaster = New BCLCommonMaster(G_ConString, sp1, "SQL", m_Variable.intGlobalUserID)
                                Try
                                    ' Unlike the sp2 call, this execution passes strDbType rather
                                    ' than the literal SQL, even though the object was built with
                                    ' SQL.
                                    Dt_ForExcel = oBCLCommonMaster.Execute_StoredProcedure(strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, strDbType).Tables("Attendance_info")
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message.ToString)
                                    Exit Sub
                                Finally
                                    If Not oBCLCommonMaster Is Nothing Then
                                        oBCLCommonMaster.Dispose()
                                    End If
                                End Try

                                ' row_num and status_seq are removed for all three serials.
                                ' F22688053 also loses emp_id, Emp_code, Card_number and
                                ' employee_name.
                                If Dt_ForExcel.Rows.Count > 0 Then
                                    Dt_ForExcel.Columns.Remove("row_num")
                                    Dt_ForExcel.Columns.Remove("status_seq")
                                    If m_Variable.strSerialNo = "F22688053" Then
                                        Dt_ForExcel.Columns.Remove("emp_id")
                                        Dt_ForExcel.Columns.Remove("Emp_code")
                                        Dt_ForExcel.Columns.Remove("Card_number")
                                        Dt_ForExcel.Columns.Remove("employee_name")
                                    End If
                                    Dt_ForExcel.AcceptChanges()
                                    ' ExportDataTableToExcelB receives the main table, the date
                                    ' range, the sp2 table, the serial number and the title.
                                    ExportDataTableToExcelB(Dt_ForExcel, dtp_From.Value.Date, dtp_Till.Value.Date, Dt_ForExcel1, m_Variable.strSerialNo, ReportTitle, True)
                                Else
                                    MessageBox.Show("No record found...", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If


                                ' The handler ends here whether or not rows were found, so these
                                ' serials never reach the viewer.
                                Exit Sub

                            ElseIf m_Variable.strSerialNo.ToUpper = "F12025841" Then
                                Try
                                    Dim dt As New DataTable
                                    ' This follows the same pattern as the S71628556 branch, but
                                    ' uses its own procedure and ExportDataTableToDatFile_kenya
                                    ' for output.
                                    Dim oBCLCommonMaster_Data As New BCLCommonMaster(G_ConString, "Monthly_Kenya_Bat", "SQL", m_Variable.intGlobalUserID)
                                    Try
                                        dt = oBCLCommonMaster_Data.Execute_StoredProcedure(strstaticTable, dtp_From.Value.Date, dtp_Till.Value.Date, 0, "SQL").Tables("Attendance_info")
                                        If dt.Rows.Count > 0 Then
                                            ExportDataTableToDatFile_kenya(dt)
                                        Else
                                            MessageBox.Show("No Record Found", "Infromation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        End If
                                        Exit Sub
                                    Finally
                                        If Not oBCLCommonMaster_Data Is Nothing Then
                                            oBCLCommonMaster_Data.Dispose()
                                        End If
                                    End Try

                                Catch ex As Exception
                                    ShowErrorMessage(ex)
                                    Exit Sub
                                End Try
                            Else
                                ' Any serial not matched above falls back to the SUMMARY_FORMAT
                                ' code and the viewer.
                                Parameter2 = "SUMMARY_FORMAT"
                                ReportTitle = "Monthly Attendance Report"
                            End If
                        ElseIf rbtn_DailyWorkHrs.Checked = True Then
                            ' Daily work hours checks its own list of serials for the
                            ' DAILY_WORKHRS code. This list overlaps with the BRASARO list in the
                            ' monthly-format branch but is not identical to it.
                            If m_Variable.strSerialNo.ToUpper = "S91459076" Or m_Variable.strSerialNo.ToUpper = "S91458961" Or m_Variable.strSerialNo.ToUpper = "S91458953" Or m_Variable.strSerialNo.ToUpper = "S91458940" Or m_Variable.strSerialNo.ToUpper = "S41540662" Or m_Variable.strSerialNo = "S41562020" Or m_Variable.strSerialNo = "S41540957" Or m_Variable.strSerialNo.ToUpper = "S81352245" Or m_Variable.strSerialNo = "S91778831" Then
                                Parameter2 = "DAILY_WORKHRS"
                                ReportTitle = "Daily Work Hours Report"
                            ElseIf m_Variable.strSerialNo.ToUpper = "S41632796" Then
                                Parameter2 = "LORVALIN"
                                ReportTitle = "Monthly Working Summary"
                            ElseIf m_Variable.strSerialNo = "S41562601" Or m_Variable.strSerialNo = "S41562955" Then
                                Call WriteToExcelFENRIVO("PRESENT")
                                Exit Sub
                            ElseIf m_Variable.strSerialNo = "F71865317" Then
                                Parameter2 = "AMC"
                                ReportTitle = "Monthly Attendance Report"
                            Else
                                ' Serials not matched above get the SUNSHINE_L late-in detail
                                ' report.
                                Parameter2 = "SUNSHINE_L"
                                ReportTitle = "Late In Time Detail"
                            End If
                        ElseIf rbtn_EarlyOut.Checked = True Then
                            ' For these two serials, early out exports through the FENRIVO routine
                            ' and returns; every other serial gets SUNSHINE_E.
                            If m_Variable.strSerialNo = "S41562601" Or m_Variable.strSerialNo = "S41562955" Then
                                Call WriteToExcelFENRIVO("ABSENT")
                                Exit Sub
                            End If
                            Parameter2 = "SUNSHINE_E"
                            ReportTitle = "Early Out Time Detail"
                        ElseIf rbt_csv_monthly_SPD.Checked = True Then
                            ' Both CSV routines are followed by Exit Sub, so this option never
                            ' opens the viewer.
                            If m_Variable.strSerialNo.ToUpper = "F22076821" Then
                                WriteToCSV_Jalrozo()
                            Else
                                WriteToCSV_SPD()
                            End If
                            Exit Sub
                        ElseIf rbtnIndividual.Checked = True Then
                            Parameter2 = "INDIVIDUAL"
                            ReportTitle = "Individual Monthly Report"
                        ElseIf rbtnIndividualDep.Checked = True Then
                            Parameter2 = "DEP"
                            ReportTitle = "Deparment Wise AVG Working Hours Report"
                        ElseIf rbt_Irregular.Checked = True Then
                            Parameter2 = "IRREGULAR"
                            ReportTitle = "Employee's Irregular Register"
                        ElseIf rbt_dailyAtt.Checked = True Then 'rbt_dailyAtt
                            Parameter2 = "DUBAI"
                            ReportTitle = "Monthly Attendance Sheet"
                        End If
                        ' The filter choice sets the range sent to the viewer. DATE WISE uses the
                        ' From date for both ends, PERIOD WISE uses From to Till, and any other
                        ' text covers the From date's month.
                        If ddl_FilterBy.Text.Trim.ToUpper = "DATE WISE" Then
                            dt_Startval = dtp_From.Value.Date
                            dt_Endval = dtp_From.Value.Date
                        ElseIf ddl_FilterBy.Text.Trim.ToUpper = "PERIOD WISE" Then
                            dt_Startval = dtp_From.Value.Date
                            dt_Endval = dtp_Till.Value.Date
                        Else
                            ' For the month case the start is the first day of From's month, so a
                            ' From on the 15th gives the 1st. Custom_Date derives the end of the
                            ' range from that start.
                            dt_Startval = New DateTime(dtp_From.Value.Year, dtp_From.Value.Month, 1)
                            dt_Endval = Custom_Date(dt_Startval, "M", "F")
                        End If
                        ' These five options format the heading dates themselves with the
                        ' d-MMM-yyyy pattern; the others use the pickers' displayed text.
                        If rbtnIndividual.Checked = True Or rbtnIndividualDep.Checked = True Or rbt_dailyAtt.Checked = True Or rbt_Irregular.Checked = True Or rdidinout.Checked = True Then

                            ' The From date is obtained by converting the picker's Text to
                            ' DateTime, while the Till date comes directly from Value.Date.
                            Dim mTmpFromDate As DateTime = dtp_From.Text
                            Dim mTmpToDate As DateTime = dtp_Till.Value.Date
                            ' The d-MMM-yyyy pattern writes the day without a leading zero, the
                            ' abbreviated month name and a four-digit year, joined by hyphens.
                            Dim FormatLetter As String = "d-MMM-yyyy"
                            Dim FromDate As String = mTmpFromDate.ToString(FormatLetter)
                            Dim ToDate As String = mTmpToDate.ToString(FormatLetter)

                            ' When the From picker shows only month and year, the heading names
                            ' the full month and year and ignores Till.
                            If dtp_From.CustomFormat = "MMM/yyyy" Then
                                Parameter3 = ReportTitle & vbCr & "For the Month of  : " & dtp_From.Value.ToString("MMMM/yyyy")
                            Else
                                ' Equal From and Till dates give a single-date heading; otherwise
                                ' the heading shows the period between them.
                                If dtp_From.Value.Date = dtp_Till.Value.Date Then
                                    Parameter3 = ReportTitle & vbCr & "On Dated  : " & FromDate
                                Else
                                    Parameter3 = ReportTitle & vbCr & "For Period   : " & FromDate & " To " & ToDate & " "
                                End If
                            End If
                        Else
                            If dtp_From.CustomFormat = "MMM/yyyy" Then
                                Parameter3 = ReportTitle & vbCr & "For the Month of  : " & dtp_From.Value.ToString("MMMM/yyyy")
                            Else
                                If dtp_From.Value.Date = dtp_Till.Value.Date Then
                                    ' This path uses the picker Text as displayed, so the heading
                                    ' follows whatever custom format the picker uses.
                                    Parameter3 = ReportTitle & vbCr & "On Dated  : " & dtp_From.Text.Trim
                                Else
                                    Parameter3 = ReportTitle & vbCr & "For Period   : " & dtp_From.Text.Trim & " To " & dtp_Till.Text.Trim & " "
                                End If
                            End If
                        End If
                        ' The viewer receives Caller, the placeholder strings, the grouping and
                        ' report codes, the heading in Parameter3 and the computed start and end
                        ' dates. ShowDialog keeps it modal until closed, after which the handler
                        ' ends.
                        rptGen = New frmReportsViewer(Caller, strEmpID.ToString, dt_Startval.Date, dt_Endval.Date, ParameterCompNm, ParameterCompAddress, Parameter1, Parameter2, Parameter3, "", Parameter5, Nothing, "", strDbType, "")
                        rptGen.ShowDialog()
                End Select

            Catch ex As Exception
                ' Any exception not handled by a branch above is shown through ShowErrorMessage,
                ' and the click ends.
                ShowErrorMessage(ex)
            End Try
        End If

    End Sub

End Class
