''' <summary>
''' This form shows one report chosen by the caller code, and it owns the report document it
''' creates.
''' </summary>
Public Class frmReportsViewer
    Public Shared ReportIndex As Byte
    Private objEmp As BCLWeldaRo.BCLCommonMaster
    ''' <summary>
    ''' Holds every table the query returned for this form. LoadEmployee replaces it, each case of
    ''' Load then reads its own tables from it by name or by position, and the FORM12 Summary and
    ''' Detailed buttons read it again later without querying, so it must stay alive for the life of
    ''' the form.
    ''' </summary>
    Private objEmpDataSet As DataSet
    ''' <summary>
    ''' Receives the constructor's Dt_CompLogo argument, which is Nothing when the caller leaves it
    ''' out.
    ''' </summary>
    Dim Dt_Image As DataTable
    ''' <summary>
    ''' Report code given to the constructor. Load selects the query and the layout by it, and
    ''' btnExport_Click selects the export path by it in a second Select Case. A new code needs a
    ''' case in both places, or the Export button does nothing for it.
    ''' </summary>
    Private intCaller As Integer
    ''' <summary>
    ''' Employee argument from the constructor. Only codes 12 to 23, 35 and 36 send it to the query.
    ''' Code 11 sends an empty string, and the other codes send m_Variable.strstaticTable in that
    ''' slot instead.
    ''' </summary>
    Private strEmpID As String
    ''' <summary>
    ''' Start of the range. A caller that passes Nothing gets Date.MinValue, because Nothing for a
    ''' Date is its default value, and that value goes to the query as it is.
    ''' </summary>
    Private dtpFrom As Date
    ''' <summary>
    ''' End of the range. The constructor makes it optional, so it is Date.MinValue unless the
    ''' caller passes it. Codes 12 to 14 also turn it into text with its weekday for the memo
    ''' layout.
    ''' </summary>
    Private dtpTo As Date
    ''' <summary>
    ''' The progress form is closed and disposed on the no-record paths and in the outer Catch.
    ''' </summary>
    Dim df As New MyProgress
    ''' <summary>
    ''' Company name given to the constructor. It is used only as a layout parameter, and its
    ''' position varies by layout: 0 for the daily attendance layout, 1 for the present/absent and
    ''' employee information layouts.
    ''' </summary>
    Dim strCompName As String
    ''' <summary>
    ''' Company address, also used only as a layout parameter. Most layouts take it at position 1,
    ''' the present/absent layout at 4 and employee information at 0.
    ''' </summary>
    Dim strCompAddress As String
    ''' <summary>
    ''' Condition1 to Condition6 are free strings whose meaning depends on intCaller. Each case
    ''' sends some of them to the query in its own order and passes others to the layout as
    ''' parameters, so the same field can be a query filter for one code and a plain parameter for
    ''' another.
    ''' </summary>
    Dim Condition1 As String
    Dim Condition2 As String
    ''' <summary>
    ''' Condition3 can be rewritten during Load: code 3 turns CARDWISE into DETAIL before binding,
    ''' so anything that reads it later sees DETAIL.
    ''' </summary>
    Dim Condition3 As String
    ''' <summary>
    ''' Condition4 also changes after construction. The FORM12 Summary and Detailed buttons write
    ''' FORM12_SUMMARY or FORM12_DTL into it, and the Export button reads it for code 6.
    ''' </summary>
    Dim Condition4 As String
    ''' <summary>
    ''' Condition5 holds the three "~"-separated values of the graph report for code 23. Codes 2, 3,
    ''' 6, 8 and 15 to 17 send it to the query.
    ''' </summary>
    Dim Condition5 As String
    ''' <summary>
    ''' Condition6 is sent to the query by codes 2, 3 and 8 only. No layout takes it as a parameter.
    ''' </summary>
    Dim Condition6 As String
    ''' <summary>
    ''' Database kind passed by the constructor, "SQL" by default. LoadEmployee hands it both to the
    ''' BCLDevice constructor and to GetReport_DataSet.
    ''' </summary>
    Dim strDatabaseType As String
    ''' <summary>
    ''' Sent to the query as the last condition by codes 2 and 3 only.
    ''' </summary>
    Dim strtemperature As String
    Dim Str_FullFromDate, Str_FullToDate As String
    ''' <summary>
    ''' The one report document this form owns at a time. Each branch of Load assigns a new layout.
    ''' The FORM12 buttons close and dispose the old one before replacing it, and btnExit_Click
    ''' disposes the last one. Both export routines write whatever it holds, so it must be assigned
    ''' before either export runs.
    ''' </summary>
    Dim rd As CrystalDecisions.CrystalReports.Engine.ReportDocument


    ''' <summary>
    ''' The four paging buttons only forward to the viewer, which tracks the current page itself.
    ''' This form keeps no page state of its own.
    ''' </summary>
    Private Sub btnFst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFst.Click
        'move to first page
        crReports.ShowFirstPage()
    End Sub


    Private Sub btnNxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNxt.Click
        crReports.ShowNextPage()
    End Sub


    Private Sub btnPrv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrv.Click
        crReports.ShowPreviousPage()

    End Sub


    Private Sub btnLst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLst.Click
        crReports.ShowLastPage()
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' Only an empty box is rejected. Text made of spaces is passed on to the search.
        If txtSearch.Text = "" Then
            MessageBox.Show("Please Enter Value to Search !", "Search Field is Blank", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Else
            ' The text goes to the viewer's own search of the report it shows. Nothing is searched
            ' in the DataSet.
            crReports.SearchForText(txtSearch.Text)
        End If
    End Sub

    Private Sub cboZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZoom.SelectedIndexChanged
        ' The list holds only whole numbers as text, and DropDownList blocks typed input. So the
        ' conversion only ever sees listed values. The value is a percentage, for example 150 for
        ' one and a half times size.
        Dim int_crZoom As Integer = CType(cboZoom.Text, Integer)
        crReports.Zoom(int_crZoom)
    End Sub


    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Prints whatever the viewer currently shows, so after a FORM12 view switch it prints the
        ' view that is on screen.
        crReports.PrintReport()
    End Sub


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' The report document is closed and disposed before the form so the report engine lets go
        ' of the loaded report. rd is Nothing when Load found no layout for the caller code.
        If Not rd Is Nothing Then
            rd.Close()
            rd.Dispose()
        End If

        ' Disposing the form also closes it. The designer Dispose then releases the viewer and the
        ' other controls.
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the data layer query and stores the result in objEmpDataSet instead of returning it,
    ''' and each case of Load calls this first and then reads tables from that field. The parameters
    ''' share names with form fields, so inside this method strEmpID, dtpFrom and intCaller mean the
    ''' arguments. Omitted strings arrive as empty strings and omitted dates as Date.MinValue. The
    ''' values go to GetReport_DataSet in a fixed order: code, employee, two dates, five conditions,
    ''' then the database type.
    ''' </summary>
    Private Sub LoadEmployee(ByVal intCaller As Integer, Optional ByVal strEmpID As String = "", Optional ByVal dtpFrom As Date = Nothing, Optional ByVal dtTo As Date = Nothing, _
                             Optional ByVal Cond1 As String = "", Optional ByVal Cond2 As String = "", Optional ByVal Cond3 As String = "", Optional ByVal Cond4 As String = "", Optional ByVal Cond5 As String = "")
        ' The device object is created per load and disposed by Using when the query returns or
        ' fails.
        Using bcl As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, intCaller, strDatabaseType)
            Try
                ' A new empty DataSet is in place before the call, so even when the query fails
                ' the field is never Nothing, and callers reach their table lookup rather than a
                ' null field.
                objEmpDataSet = New DataSet
                ' If this call throws, objEmpDataSet is left as the empty DataSet created above,
                ' with no tables. Each caller then reads Tables(0) or a table by name, and that
                ' throws into the caller's own Catch. So a load failure shows two messages.
                objEmpDataSet = bcl.GetReport_DataSet(intCaller, strEmpID, dtpFrom, dtTo, Cond1, Cond2, Cond3, Cond4, Cond5, strDatabaseType)
            Catch ex As Exception
                ' Only the message is shown and the exception is not passed back. The caller
                ' cannot tell a failed query from an empty one except through the tables that are
                ' missing.
                MessageBox.Show(ex.Message.ToString)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The report code passed to the constructor chooses which data is loaded, which layout is
    ''' built and which stored conditions fill its parameters. The parameter positions must match
    ''' the order in each layout.
    ''' </summary>
    Private Sub frmReportsViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Every case follows the same steps. It queries with its own argument order and stops
            ' with a message when no rows came back. Then it creates one layout, binds a table,
            ' fills parameters by position and hands the document to the viewer last. A code with
            ' no case here loads nothing and leaves the viewer empty.
            Select Case intCaller


                ' Codes 1 and 2 share the layouts but not the query. The code itself goes to the
                ' data layer, and Condition4 chooses the layout afterwards.
                Case 1, 2
                    'SINGLE MULTIPLE EMP ID
                    Try
                        If intCaller = 1 Then
                            LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition1)
                        ElseIf intCaller = 2 Then
                            ' Code 2 fills all five condition slots, the last one with the
                            ' temperature string. Neither code sends Condition2 or Condition3 to
                            ' the query. Those two reach the layouts only as parameters.
                            LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition1, Condition4, Condition5, Condition6, strtemperature)
                        End If
                        ' When no rows come back, the progress form is closed and the user is
                        ' told. This form is closed during Load, so it is never left open with
                        ' an empty viewer.
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            ' Exit Sub right after Close stops Load from building a layout for a
                            ' form that is already closing.
                            Me.Close()
                            Exit Sub
                        End If
                        ' Cases 1 and 2 compare Condition4 in upper case, so any letter case
                        ' selects the layout. The other cases compare their condition strings
                        ' exactly as passed.
                        If Condition4.ToUpper = "PUNCH_IMAGE" Or Condition4.ToUpper = "RAW_PUNCH" Or Condition4.ToUpper = "GOLDEN" Or Condition4.ToUpper = "PUNCH_IMAGE_VISTOR" Then
                            ' rd is declared as the base ReportDocument, so every generated layout
                            ' class fits in it. The index passed to SetParameterValue counts the
                            ' chosen layout's own parameters in order, starting at 0.
                            rd = New rpt_Punch_WithImage
                            ' The wait cursor covers only binding and the title change, and it is
                            ' reset before parameters are filled. If binding throws, the Catch at
                            ' the end of the block resets it.
                            Me.Cursor = Cursors.WaitCursor
                            ' The table is looked up by name, and a DataTableCollection name
                            ' lookup returns Nothing when the query produced no such table. The
                            ' name must match a table that the query for this code returns.
                            rd.SetDataSource(objEmpDataSet.Tables("Present_Absent"))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            ' This layout gets Condition2, Condition3 and Condition4 in that
                            ' order. The mode name is passed on as the caller typed it, not
                            ' upper-cased.
                            rd.SetParameterValue(0, Condition2)
                            rd.SetParameterValue(1, Condition3)
                            rd.SetParameterValue(2, Condition4)
                            crReports.ReportSource = rd
                        ElseIf Condition4.ToUpper = "DEVICE_PUNCH" Then
                            rd = New rpt_DevicePunch
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Present_Absent"))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition2)
                            rd.SetParameterValue(1, Condition3)
                            rd.SetParameterValue(2, Condition4)
                            rd.SetParameterValue(3, Condition5)
                            crReports.ReportSource = rd
                        ElseIf Condition4.ToUpper = "DAYNINGHTS" Then
                            rd = New rpt_DailyAttendance
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Daily_Attendance"))
                            Me.Text = "Daily Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, strCompName)
                            rd.SetParameterValue(1, strCompAddress)
                            rd.SetParameterValue(2, Condition1)
                            rd.SetParameterValue(3, Condition2)
                            rd.SetParameterValue(4, Condition4)
                            crReports.ReportSource = rd

                        ElseIf Condition4.ToUpper = "IN_OUT" Then
                            ' IN_OUT, IN_OUT_RAILWAY and RSTATUS differ only in the layout class.
                            ' All three bind Present_Absent and take Condition2, Condition3,
                            ' Condition4 and Condition5 at positions 0 to 3.
                            rd = New rpt_MultiInOut
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Present_Absent"))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition2)
                            rd.SetParameterValue(1, Condition3)
                            rd.SetParameterValue(2, Condition4)
                            rd.SetParameterValue(3, Condition5)
                            crReports.ReportSource = rd

                        ElseIf Condition4.ToUpper = "IN_OUT_RAILWAY" Then
                            rd = New rpt_MultiInOut_railway
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Present_Absent"))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition2)
                            rd.SetParameterValue(1, Condition3)
                            rd.SetParameterValue(2, Condition4)
                            rd.SetParameterValue(3, Condition5)
                            crReports.ReportSource = rd

                        ElseIf Condition4.ToUpper = "RSTATUS" Then
                            rd = New rpt_RailwayEmpStatus
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Present_Absent"))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition2)
                            rd.SetParameterValue(1, Condition3)
                            rd.SetParameterValue(2, Condition4)
                            rd.SetParameterValue(3, Condition5)
                            crReports.ReportSource = rd
                        Else
                            rd = New rpt_PresentAbsent
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Present_Absent"))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition2)
                            rd.SetParameterValue(1, strCompName)
                            rd.SetParameterValue(2, Condition3)
                            rd.SetParameterValue(3, Condition4)
                            rd.SetParameterValue(4, strCompAddress)
                            crReports.ReportSource = rd
                        End If

                    Catch ex As Exception
                        ' ReportSource is set last in each branch, so a failure before it leaves
                        ' the viewer without a report while the form stays open. rd may then hold
                        ' a half-filled layout until Exit disposes it.
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                ' The attendance query receives Condition4, Condition5, Condition6, Condition3 and
                ' the temperature, in that order. Condition3 is therefore both the fourth query
                ' condition and the value that picks the layout below.
                Case 3 'Attendance Report

                    Try
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition4, Condition5, Condition6, Condition3, strtemperature)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If

                        ' These comparisons are exact, unlike those of codes 1 and 2, so a
                        ' lower-case mode name falls through to the daily attendance branch.
                        If Condition3 = "ARMY" Then
                            rd = New rpt_PresentCust
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Emp_info_PaySlip"))
                            ' The ARMY layout reads the pay slip table even though this is an
                            ' attendance report.
                            Me.Text = "Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            rd.SetParameterValue(1, Condition3)
                            crReports.ReportSource = rd
                        ElseIf Condition3 = "MONTHLY_DETAILED_LUNCH" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            ' The two lunch layouts bind Tables(0) by position. They depend on the
                            ' query returning the lunch data as its first table, whatever that
                            ' table is named.
                            rd = New Rpt_montly_lunch
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables(0))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            crReports.ReportSource = rd
                        ElseIf Condition3 = "MONTHLY_DETAILED_LUNCH_SUMMARY" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New Rpt_daily_summary
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables(0))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            ' The summary layout takes the start date itself as its second
                            ' parameter.
                            rd.SetParameterValue(1, dtpFrom)
                            crReports.ReportSource = rd

                        ElseIf Condition3 = "DAILYDUTY" Then
                            ' DAILYDUTY binds the same Daily_Attendance table as the default
                            ' branch, but it uses the shift layout with only Condition1.
                            rd = New Rpt_shift
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Daily_Attendance"))
                            Me.Text = "Daily Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            crReports.ReportSource = rd

                        Else
                            ' CARDWISE is passed to the layout as DETAIL. After this mapping,
                            ' parameter 4 ends up equal to Condition3 in every branch below.
                            If Condition3 = "CARDWISE" Then
                                ' Condition3 is a form field, so this mapping lasts after Load
                                ' returns.
                                Condition3 = "DETAIL"
                            End If
                            rd = New rpt_DailyAttendance
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Daily_Attendance"))
                            Me.Text = "Daily Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, strCompName)
                            rd.SetParameterValue(1, strCompAddress)
                            rd.SetParameterValue(2, Condition1)
                            rd.SetParameterValue(3, Condition2)
                            If Condition3 <> "GSP" And Condition3 <> "NORVATIA" Then
                                rd.SetParameterValue(4, Condition3)
                            Else
                                If Condition3 = "GSP" Then
                                    rd.SetParameterValue(4, "GSP")
                                End If
                                If Condition3 = "NORVATIA" Then
                                    rd.SetParameterValue(4, "NORVATIA")
                                End If
                            End If
                            crReports.ReportSource = rd
                        End If

                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 4
                    'Pay Slip

                    Try
                        ' The pay slip sends Condition1 and Condition4 as the first two query
                        ' conditions. Condition2 reaches only the layout.
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition1, Condition4)
                        ' The pay slip checks Emp_Earning rather than Tables(0). An employee with
                        ' no earning rows gets "No Record Found" even if other tables hold data.
                        If objEmpDataSet.Tables("Emp_Earning").Rows.Count = 0 Then
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        ' The main layout reads Emp_info_PaySlip and its three sub-reports read
                        ' Emp_Att_summary, Emp_Earning and Emp_Deduction. The pay slip query must
                        ' return all four tables.
                        rd = New rptPaySlip
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Emp_info_PaySlip"))
                        ' The sub-reports are bound by name only when the layout has any. Each
                        ' name must match a sub-report in rptPaySlip, or the indexer throws into
                        ' the Catch below.
                        If rd.Subreports.Count > 0 Then
                            rd.Subreports("Attendance_Detail").SetDataSource(objEmpDataSet.Tables("Emp_Att_summary"))
                            rd.Subreports("Earning_Detail").SetDataSource(objEmpDataSet.Tables("Emp_Earning"))
                            rd.Subreports("Deduction_Detail").SetDataSource(objEmpDataSet.Tables("Emp_Deduction"))
                        End If
                        ' Drill-down is turned off for the pay slip only. This form shows no other
                        ' layout for code 4, so the setting affects nothing else.
                        crReports.EnableDrillDown = False
                        Me.Text = "Salary Slip Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, strCompName)
                        rd.SetParameterValue(1, strCompAddress)
                        rd.SetParameterValue(2, Condition1)
                        rd.SetParameterValue(3, Condition2)
                        crReports.ReportSource = rd

                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 5

                    Try
                        ' The salary report sends Condition2 as its only query condition. The
                        ' layout is the same for every value, but Condition2 also decides the
                        ' export path for code 5.
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition2)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        rd = New rptSalary_Matrix
                        Me.Cursor = Cursors.WaitCursor
                        ' The salary matrix takes the company name and address, then Condition1,
                        ' Condition2 and Condition3 at positions 2 to 4.
                        rd.SetDataSource(objEmpDataSet.Tables("Salary_Report"))
                        Me.Text = "Salary Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, strCompName)
                        rd.SetParameterValue(1, strCompAddress)
                        rd.SetParameterValue(2, Condition1)
                        rd.SetParameterValue(3, Condition2)
                        rd.SetParameterValue(4, Condition3)
                        crReports.ReportSource = rd
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")

                        Me.Cursor = Cursors.Default
                    End Try
                Case 6
                    ' REGULAR ATTENDANCE REPORT
                    Try
                        ' Code 6 sends Condition2 and Condition5. Condition2 is both a query
                        ' condition and the layout selector for the blocks below.
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition2, Condition5)
                        ' In case 6, Condition2 picks the layout through a run of separate If
                        ' blocks, not ElseIf. The value lists do not overlap, so at most one block
                        ' assigns rd. A value that matches no block leaves rd unset and the viewer
                        ' empty, and no "No Record Found" message is shown.
                        If Condition2 = "LanveNex" Or Condition2 = "SUMMARY" Or Condition2 = "DETAIL" Or Condition2 = "MROLL" Or Condition2 = "PR" Or Condition2 = "FORM25" Or Condition2 = "PRS" Or Condition2 = "LATE_ARR" Or Condition2 = "LATE_DEP" Or Condition2 = "EARLY_DEP" Or Condition2 = "OVERTIME" Or Condition2 = "ABSENT" Or Condition2 = "EARLY_ARR" Or Condition2 = "SUMMARY_FORMAT" Or Condition2 = "RALBENIX" Or Condition2 = "BRASARO" Or Condition2 = "DAILY_WORKHRS" Or Condition2 = "ITI" Or Condition2 = "GOLDEN" Or Condition2 = "PRC" Or Condition2 = "VELVELIN" Or Condition2 = "BERHAMPUR" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            ' Twenty-two mode names share this layout and the Salary_Report table.
                            ' The name reaches the layout as parameter 3, which is the only value
                            ' that tells these views apart here.
                            rd = New rpt_MonthlyAttendance_New
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Salary_Report"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, strCompName)
                            rd.SetParameterValue(1, strCompAddress)
                            rd.SetParameterValue(2, Condition1)
                            rd.SetParameterValue(3, Condition2)
                            rd.SetParameterValue(4, Condition3)
                            crReports.ReportSource = rd

                        End If
                        ' DUBAI, AMC and the twenty-two names above take the same five parameters
                        ' in the same order. They differ only in the layout class.
                        If Condition2 = "DUBAI" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rpt_MonthlyAttendance_dubai
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Salary_Report"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, strCompName)
                            rd.SetParameterValue(1, strCompAddress)
                            rd.SetParameterValue(2, Condition1)
                            rd.SetParameterValue(3, Condition2)
                            rd.SetParameterValue(4, Condition3)
                            crReports.ReportSource = rd

                        End If
                        ' The irregular layout takes a single parameter, Condition3.
                        If Condition2 = "IRREGULAR" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New Irregular_Dubai
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Salary_Report"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition3)
                            crReports.ReportSource = rd

                        End If
                        If Condition2 = "AMC" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rpt_MonthlyAttendanceAMC
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Salary_Report"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, strCompName)
                            rd.SetParameterValue(1, strCompAddress)
                            rd.SetParameterValue(2, Condition1)
                            rd.SetParameterValue(3, Condition2)
                            rd.SetParameterValue(4, Condition3)
                            crReports.ReportSource = rd

                        End If

                        ' E, D and SHIFTWISEATT share the percentage layout on Dt_Percentage.
                        ' Condition5 goes to the query as the second condition and is passed again
                        ' to the layout as parameter 2.
                        If Condition2 = "E" Or Condition2 = "D" Or Condition2 = "SHIFTWISEATT" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rpt_percentage_summery
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Dt_Percentage"))

                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition3)
                            rd.SetParameterValue(1, Condition1)
                            rd.SetParameterValue(2, Condition5)
                            crReports.ReportSource = rd

                        End If
                        ' The three _SUMM names share one summary layout on Dt_Summery and pass
                        ' the mode name itself as parameter 2.
                        If Condition2 = "EARLY_DEP_SUMM" Or Condition2 = "OVERTIME_SUMM" Or Condition2 = "EARLY_ARR_SUMM" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rpt_Summary
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Dt_Summery"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition3)
                            rd.SetParameterValue(1, Condition1)
                            rd.SetParameterValue(2, Condition2)
                            crReports.ReportSource = rd

                        End If

                        ' LATE_OVERSTAY and TOTAL_LOSS read Dt_Late_Overstay. TOTAL_LOSS also
                        ' appears under codes 21 and 22 with a different layout, so the report
                        ' code decides which one the user gets.
                        If Condition2 = "LATE_OVERSTAY" Or Condition2 = "TOTAL_LOSS" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rpt_LateOverStay
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Dt_Late_Overstay"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition3)
                            rd.SetParameterValue(1, Condition1)
                            rd.SetParameterValue(2, Condition5)
                            crReports.ReportSource = rd

                        End If
                        ' This also shows the Summary and Detailed buttons. Both rebuild rd from
                        ' the DataSet already loaded, so switching views does not query again.
                        ' Condition4 records which of the two is on screen for the export choice.
                        If Condition2 = "FORM12" Then
                            btn_Summary.Visible = True
                            btn_detail.Visible = True
                            ' The export handler reads this value to send the summary view to the
                            ' viewer's own export.
                            Condition4 = "FORM12_SUMMARY"
                            ' This block and btn_Summary_Click build the same summary from the
                            ' same table and parameters. A change to one needs the same change in
                            ' the other.
                            rd = New rpt_Form_Summary12
                            Me.Cursor = Cursors.WaitCursor
                            ' When no table matches the name exactly, a DataTableCollection lookup
                            ' accepts one that differs only in letter case. So the spellings
                            ' Emp_Info_Payslip and Emp_info_PaySlip used in this form reach the
                            ' same table, as long as the query returns only one such table.
                            rd.SetDataSource(objEmpDataSet.Tables("Emp_Info_Payslip"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            rd.SetParameterValue(1, Condition2)
                            rd.SetParameterValue(2, Condition3)
                            crReports.ReportSource = rd

                        End If
                        ' The three SUNSHINE names share the customer daily layout on
                        ' Daily_Attendance. Its parameters are the company name followed by
                        ' Condition1, Condition2 and Condition3.
                        If Condition2 = "SUNSHINE" Or Condition2 = "SUNSHINE_E" Or Condition2 = "SUNSHINE_L" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rpt_DailyAttCust
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Daily_Attendance"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, strCompName)
                            rd.SetParameterValue(1, Condition1)
                            rd.SetParameterValue(2, Condition2)
                            rd.SetParameterValue(3, Condition3)
                            crReports.ReportSource = rd
                        End If
                        ' The 3M layout takes only Condition3.
                        If Condition2 = "3M" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rptDailyAtt3MIndia
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Daily_Attendance"))
                            Me.Text = "Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition3)
                            crReports.ReportSource = rd
                        End If
                        If Condition2 = "OBLATOR" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rpt_EmpOblator
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Dt_Emp_Status"))
                            ' The title bar is left blank for the OBLATOR layout, whose data comes
                            ' from Dt_Emp_Status.
                            Me.Text = ""
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition3)
                            rd.SetParameterValue(1, Condition1)
                            crReports.ReportSource = rd
                        End If
                        If Condition2 = "LORVALIN" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            ' This is the same layout class as the ARMY view of code 3. Here it is
                            ' bound to Tables(0) and given Condition3 and Condition2 instead.
                            rd = New rpt_PresentCust
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables(0))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition3)
                            rd.SetParameterValue(1, Condition2)
                            crReports.ReportSource = rd
                            ' This layout is never shown. The viewer is hidden, the form is asked
                            ' to close, and the user goes straight to the save dialog.
                            ' Export_Custom writes whatever rd holds, so rd must be assigned above
                            ' before this call.
                            crReports.Visible = False
                            Me.Close()
                            Export_Custom()
                        End If

                        If Condition2 = "INDIVIDUAL" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            ' INDIVIDUAL reads Salary_Report with Condition3 as its only
                            ' parameter. DEP below reads Dt_Indivisual with the full five-value
                            ' set.
                            rd = New Rpt_Individual_dubai
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Salary_Report"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition3)
                            crReports.ReportSource = rd

                        End If
                        If Condition2 = "DEP" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rpt_Individual
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Dt_Indivisual"))
                            Me.Text = "Monthly Attendance Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, strCompName)
                            rd.SetParameterValue(1, strCompAddress)
                            rd.SetParameterValue(2, Condition1)
                            rd.SetParameterValue(3, Condition2)
                            rd.SetParameterValue(4, Condition3)
                            crReports.ReportSource = rd

                        End If

                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try

                Case 7

                    Try
                        ' No date range is sent for employee information. Condition3 goes in as
                        ' the first condition.
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom:=Nothing, dtTo:=Nothing, Cond1:=Condition3)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        rd = New rptEmployee_Info
                        Me.Cursor = Cursors.WaitCursor
                        ' Employee information also binds Salary_Report. Its first two parameters
                        ' are the address and then the name, the reverse of the other layouts that
                        ' take both.
                        rd.SetDataSource(objEmpDataSet.Tables("Salary_Report"))
                        Me.Text = "Employee Information Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, strCompAddress)
                        rd.SetParameterValue(1, strCompName)
                        rd.SetParameterValue(2, Condition1)
                        rd.SetParameterValue(3, Condition2)
                        crReports.ReportSource = rd
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 8
                    'leave Report
                    Try
                        ' Leave reports send Condition2, Condition4, Condition5 and Condition6.
                        ' Condition2 names the leave view and is also parameter 2 of both layouts.
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition2, Condition4, Condition5, Condition6)
                        ' The emptiness check reads Emp_Leave by name rather than Tables(0), so it
                        ' tests the same table the layouts read.
                        If objEmpDataSet.Tables("Emp_Leave").Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        ' The leave register layout reads two tables, so each is bound by its
                        ' table name in the layout. The plain leave report binds only Emp_Leave
                        ' through SetDataSource.
                        If Condition2.ToUpper = "LEAVEREGISTER" Then
                            rd = New rpt_LeaveRegister
                            ' Binding through rd.Database.Tables targets one table inside the
                            ' layout by its name there. Both names must exist in
                            ' rpt_LeaveRegister.
                            rd.Database.Tables("Emp_Leave").SetDataSource(objEmpDataSet.Tables("Emp_Leave"))
                            rd.Database.Tables("Emp_Leave_Detail").SetDataSource(objEmpDataSet.Tables("Emp_Leave_Detail"))
                        Else
                            rd = New rpt_LeaveReport
                            rd.SetDataSource(objEmpDataSet.Tables("Emp_Leave"))
                        End If
                        ' Both layouts are bound before this point, so the wait cursor here spans
                        ' only the title change.
                        Me.Cursor = Cursors.WaitCursor
                        Me.Text = "Employee Leave Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition1)
                        rd.SetParameterValue(1, Condition3)
                        rd.SetParameterValue(2, Condition2)

                        crReports.ReportSource = rd
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try

                Case 9

                    Try
                        ' Code 9 uses the plain leave layout with the same three parameters as
                        ' code 8. It sends only Condition2 to the query and checks Tables(0) for
                        ' rows.
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition2)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        rd = New rpt_LeaveReport

                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Emp_Leave"))
                        Me.Text = "Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition1)
                        rd.SetParameterValue(1, Condition3)
                        rd.SetParameterValue(2, Condition2)

                        crReports.ReportSource = rd
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try

                Case 10

                    Try
                        ' The shift schedule sends no conditions, only the table setting and the
                        ' two dates. The Condition values reach the layout only.
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        rd = New rpt_ShiftSchedule
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Shift_Schedule"))
                        Me.Text = "Employee Shift Scheduler"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition3)
                        rd.SetParameterValue(1, Condition1)
                        rd.SetParameterValue(2, Condition2)

                        crReports.ReportSource = rd

                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 11

                    Try

                        ' The employee ID argument is skipped here, so the data layer gets an
                        ' empty string for it.
                        LoadEmployee(intCaller, , dtpFrom, dtpTo, Condition1)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If

                        ' ROSTERMASTER and COMPANY get the landscape layout, and any other name,
                        ' including an empty one, gets the portrait one. Both read the Master
                        ' table and take Condition1 as their only parameter.
                        If Condition1 = "ROSTERMASTER" Or Condition1 = "COMPANY" Then
                            rd = New rpt_MasterReportLandscape
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Master"))
                            Me.Text = "Master Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            crReports.ReportSource = rd
                        Else
                            rd = New rpt_MasterReport
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Master"))
                            Me.Text = "Master Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            crReports.ReportSource = rd
                        End If

                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 12, 13, 14

                    Try

                        ' Assigning a Date to a String uses the current culture's short date.
                        ' Because the value is at midnight, no time is added. DayOfWeek.ToString
                        ' gives the English enum name whatever the culture. The result is the
                        ' short date followed by "(Monday)", for example.
                        Dim strFromDate As String = dtpFrom.Date
                        strFromDate += "(" & dtpFrom.DayOfWeek.ToString & ")"
                        Dim strToDate As String = dtpTo.Date
                        strToDate += "(" & dtpTo.DayOfWeek.ToString & ")"
                        ' Named arguments send only the employee, the dates and Condition2 as the
                        ' second condition. The other conditions stay empty.
                        LoadEmployee(intCaller, strEmpID:=strEmpID, dtpFrom:=dtpFrom, dtTo:=dtpTo, Cond2:=Condition2)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        ' The memo layout takes Condition3, Condition1, the two dates with their
                        ' weekday text, and Condition4, in that order.
                        rd = New rpt_Memo
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Template"))
                        Me.Text = "Memo"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition3)
                        rd.SetParameterValue(1, Condition1)
                        rd.SetParameterValue(2, strFromDate)
                        rd.SetParameterValue(3, strToDate)
                        rd.SetParameterValue(4, Condition4)
                        crReports.ReportSource = rd

                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 15, 16, 17

                    Try

                        ' The query gets the same arguments as the memo codes, plus Condition5 as
                        ' the fifth condition.
                        LoadEmployee(intCaller, strEmpID:=strEmpID, dtpFrom:=dtpFrom, dtTo:=dtpTo, Cond2:=Condition2, Cond5:=Condition5)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        ' The continuation memo reads the same Template table but takes no dates.
                        ' Its parameters are Condition3, Condition1 and Condition4.
                        rd = New rpt_memoCont
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Template"))
                        Me.Text = "Memo"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition3)
                        rd.SetParameterValue(1, Condition1)
                        rd.SetParameterValue(2, Condition4)
                        crReports.ReportSource = rd

                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 18, 19, 20
                    'continous LateArrival

                    Try

                        ' The first condition is skipped so that Condition2 arrives as the second.
                        LoadEmployee(intCaller, strEmpID, dtpFrom, dtpTo, , Condition2)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        ' The continuous report takes only Condition3 and Condition1. The dates
                        ' are used only by the query.
                        rd = New rpt_ContLate
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Template"))
                        Me.Text = "Continuous Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition3)
                        rd.SetParameterValue(1, Condition1)
                        crReports.ReportSource = rd

                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try

                Case 21, 22
                    'Time Loss
                    Try
                        ' TOTAL_LOSS selects the daily time loss layout. Every other Condition2
                        ' uses the overtime layout on Salary_Report.
                        LoadEmployee(intCaller, strEmpID, dtpFrom, dtpTo, , Condition2)
                        If Condition2 = "TOTAL_LOSS" Then
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            rd = New rpt_TimeLossDaily
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("TimeLoss_Daily"))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            rd.SetParameterValue(1, Condition3)
                            crReports.ReportSource = rd
                        Else
                            If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                                df.Close()
                                df.Dispose()
                                MsgBox("Sorry... No Record Found !", MsgBoxStyle.Exclamation, "Record not Found")
                                Me.Close()
                                Exit Sub
                            End If
                            ' The overtime layout gets the selecting value, Condition2, as
                            ' parameter 2.
                            rd = New rpt_OverTime
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Salary_Report"))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            rd.SetParameterValue(1, Condition3)
                            rd.SetParameterValue(2, Condition2)
                            crReports.ReportSource = rd
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString(), "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 23
                    Try
                        ' The graph report sends Condition1 to Condition4 to the query in order.
                        ' Condition5 is not sent; it is only split into parameters below.
                        LoadEmployee(intCaller, strEmpID, dtpFrom, dtpTo, Condition1, Condition2, Condition3, Condition4)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then

                            MsgBox("Sorry... No Record Found ! ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        ' Condition5 must carry at least three parts joined by "~". For example,
                        ' "a~b~c" fills parameters 2, 3 and 4 in that order. With fewer parts,
                        ' indexing the array throws, and the Catch below reports it as a report
                        ' error.
                        Dim arrAbsDetail() = Condition5.Split("~"c)
                        rd = New PerformanceGraph
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("DAILYPERFORMANCEGRAPH"))
                        Me.Text = "Graph Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition1)
                        rd.SetParameterValue(1, Condition3)
                        rd.SetParameterValue(2, arrAbsDetail(0))
                        rd.SetParameterValue(3, arrAbsDetail(1))
                        rd.SetParameterValue(4, arrAbsDetail(2))
                        crReports.ReportSource = rd
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 24
                    Try
                        ' Codes 24, 26 and 27 all read Emp_Info_PaySlip with Condition2 as the
                        ' query condition. They differ in the layout and in which conditions
                        ' become parameters.
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition2)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        rd = New rptLeftJoinEmp
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Emp_Info_PaySlip"))
                        Me.Text = "Employee Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition1)
                        rd.SetParameterValue(1, Condition3)
                        crReports.ReportSource = rd
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 25
                    ' This case has no Try of its own. A failure here goes to the outer Catch,
                    ' which also closes the progress form. A Condition2 outside the three listed
                    ' values leaves the viewer empty.
                    LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition2)
                    If Condition2 = "IMAGEDATA" Or Condition2 = "ALL" Or Condition2 = "WITHOUTIMAGE" Then
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If

                        ' This layout reads Present_Absent for all three modes, and the mode name
                        ' goes in as parameter 2.
                        rd = New rpt_emp_image
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Present_Absent"))
                        Me.Text = "Employee Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition3)
                        rd.SetParameterValue(1, Condition1)
                        rd.SetParameterValue(2, Condition2)
                        crReports.ReportSource = rd
                    End If
                Case 26

                    'Employee Working at which department ?
                    Try
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition2)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        rd = New rpt_Emp_Working_Left
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Emp_Info_PaySlip"))
                        Me.Text = " Employees Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition1)
                        rd.SetParameterValue(1, Condition3)
                        crReports.ReportSource = rd
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 27

                    Try
                        LoadEmployee(intCaller, m_Variable.strstaticTable, dtpFrom, dtpTo, Condition2)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        rd = New rpt_Count_Employee
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Emp_Info_PaySlip"))
                        Me.Text = "Employees Report"
                        Me.Cursor = Cursors.Default
                        ' Code 27 passes Condition2 first, where codes 24 and 26 pass Condition1.
                        rd.SetParameterValue(0, Condition2)
                        rd.SetParameterValue(1, Condition3)
                        crReports.ReportSource = rd
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                Case 35
                    Try
                        ' The scheduler report sends Condition3 as its query condition, and the
                        ' same value picks the export path for code 35.
                        LoadEmployee(intCaller, strEmpID, dtpFrom, dtpTo, Condition3)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !           ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        rd = New rptSchedulerReport
                        Me.Cursor = Cursors.WaitCursor
                        rd.SetDataSource(objEmpDataSet.Tables("Emp_Info_PaySlip"))
                        Me.Text = "Employees Report"
                        Me.Cursor = Cursors.Default
                        rd.SetParameterValue(0, Condition1)
                        rd.SetParameterValue(1, Condition3)
                        crReports.ReportSource = rd
                    Catch ex As Exception
                        MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
                        Me.Cursor = Cursors.Default
                    End Try
                    '36: For device
                Case 36
                    Try
                        ' Condition2 goes in the second condition slot and also picks the layout
                        ' below.
                        LoadEmployee(intCaller, strEmpID, dtpFrom, dtpTo, , Condition2)
                        If objEmpDataSet.Tables(0).Rows.Count = 0 Then
                            df.Close()
                            df.Dispose()
                            MsgBox("Sorry... No Record Found !   ", MsgBoxStyle.Exclamation, "Record not Found")
                            Me.Close()
                            Exit Sub
                        End If
                        ' Dev_1 and Dev_2 use the device layout. Any other value shows the
                        ' restored punch layout, which takes only parameter 1, stamped with the
                        ' current time.
                        If Condition2 = "Dev_1" Or Condition2 = "Dev_2" Then
                            ' The device layout reads Daily_Attendance, and the restore view reads
                            ' RestorePunchRec. Both come from the same query, so it must return
                            ' the table the chosen view needs.
                            rd = New rpt_device
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("Daily_Attendance"))
                            Me.Text = "Device Report"
                            Me.Cursor = Cursors.Default
                            rd.SetParameterValue(0, Condition1)
                            rd.SetParameterValue(1, Condition3)
                            crReports.ReportSource = rd
                        Else
                            rd = New RestorePunchWithFaceAndFinger
                            Me.Cursor = Cursors.WaitCursor
                            rd.SetDataSource(objEmpDataSet.Tables("RestorePunchRec"))
                            Me.Text = "Report"
                            Me.Cursor = Cursors.Default
                            ' The stamp joins the text with Date.Now converted to a string in the
                            ' current culture's format.
                            rd.SetParameterValue(1, "Restore Punch Into Device  On Dated: " & Date.Now)
                            crReports.ReportSource = rd
                        End If
                    Catch ex As Exception
                        ' Errors in this case go to ShowErrorMessage, not to the Report Error box
                        ' that the other cases use.
                        ShowErrorMessage(ex)
                    End Try
                ' These codes load nothing and set no report, so the form opens with an empty
                ' viewer. The export handler ignores them as well.
                Case 28, 29, 30, 31, 32, 33, 34
            End Select

        Catch ex As Exception
            ' Reached when something outside the per-case Try blocks throws. It closes and
            ' disposes the progress form but leaves this form open.
            MessageBox.Show("Error Occur !" + ex.Message.ToString, "Report Error")
            df.Close()
            df.Dispose()
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' This constructor leaves intCaller at 0. Load then matches no case and the viewer opens
    ''' empty.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' All arguments are only stored here. Nothing is queried until Load, so the condition fields
    ''' keep these values until a button handler changes them. strDbtype defaults to "SQL" and is
    ''' passed on to the data layer.
    ''' </summary>
    Sub New(ByVal caller As Integer, ByVal strEmployeeID As String, ByVal date_From As Date, Optional ByVal date_To As Date = Nothing, _
            Optional ByVal CompNm As String = "", Optional ByVal CmpAddress As String = "", Optional ByVal Cond1 As String = "", _
            Optional ByVal Cond2 As String = "", Optional ByVal Cond3 As String = "", Optional ByVal Cond4 As String = "", _
            Optional ByVal Cond5 As String = "", Optional ByVal Dt_CompLogo As DataTable = Nothing, Optional ByVal Cond6 As String = "", Optional ByVal strDbtype As String = "SQL", Optional ByVal strtemp As String = "")
        ' The Try also wraps InitializeComponent, so a failure there shows a message box instead
        ' of reaching the caller.
        Try
            intCaller = caller
            strEmpID = strEmployeeID
            dtpFrom = date_From
            ' An omitted date_To is Date.MinValue and reaches the query unchanged.
            dtpTo = date_To
            Condition1 = Cond1
            Condition2 = Cond2
            Condition3 = Cond3
            Condition4 = Cond4
            Condition5 = Cond5
            Condition6 = Cond6
            strCompName = CompNm
            strCompAddress = CmpAddress
            Dt_Image = Dt_CompLogo
            strDatabaseType = strDbtype
            strtemperature = strtemp
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
        Catch ex As Exception
            MessageBox.Show("Error Occur !" + ex.Message.ToString, "Call Report Viewer   ")
        End Try
    End Sub


    ''' <summary>
    ''' This uses the DataSet loaded in Load, so it can only run after a FORM12 load. The button is
    ''' hidden otherwise.
    ''' </summary>
    Private Sub btn_Summary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Summary.Click
        Try
            ' Set first, so that even if rebuilding fails, the Export button treats the form as
            ' showing the summary and uses the viewer's export.
            Condition4 = "FORM12_SUMMARY"
            If Not rd Is Nothing Then
                ' The viewer lets go of the document before it is closed and disposed, so the
                ' viewer never holds a disposed report.
                crReports.ReportSource = Nothing
                rd.Close()
                rd.Dispose()
            End If
            rd = New rpt_Form_Summary12
            Me.Cursor = Cursors.WaitCursor
            ' Same table, layout and parameters as the FORM12 block in Load.
            rd.SetDataSource(objEmpDataSet.Tables("Emp_Info_Payslip"))
            Me.Text = "Monthly Attendance Report"
            Me.Cursor = Cursors.Default
            rd.SetParameterValue(0, Condition1)
            rd.SetParameterValue(1, Condition2)
            rd.SetParameterValue(2, Condition3)
            crReports.ReportSource = rd
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The detailed view reads Salary_Report from the same DataSet, while the summary reads
    ''' Emp_Info_Payslip. Both tables must come back from the FORM12 query.
    ''' </summary>
    Private Sub btn_detail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_detail.Click
        Try
            ' Condition4 is the only record of which FORM12 view is on screen. Nothing else tracks
            ' it.
            Condition4 = "FORM12_DTL"
            If Not rd Is Nothing Then
                crReports.ReportSource = Nothing
                rd.Close()
                rd.Dispose()
            End If
            rd = New rpt_Form_Detail12
            Me.Cursor = Cursors.WaitCursor
            rd.SetDataSource(objEmpDataSet.Tables("Salary_Report"))
            Me.Text = "Monthly Attendance Report"
            Me.Cursor = Cursors.Default
            rd.SetParameterValue(0, Condition1)
            rd.SetParameterValue(1, Condition2)
            rd.SetParameterValue(2, Condition3)
            crReports.ReportSource = rd
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "---Printing Workaround---"

    ''' <summary>
    ''' Display Prompt for Export
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Try
            Select Case intCaller
                ' These codes export through the viewer's built-in dialog. Codes not listed here
                ' or in the cases below do nothing when Export is pressed.
                Case 1, 2, 3, 4, 11, 18, 19, 20, 21, 22, 23, 24, 25, 27, 36
                    crReports.ExportReport()
                Case 6
                    ' Condition4 is tested here as well as Condition2 because the Summary button
                    ' sets it to "FORM12_SUMMARY" and the Detailed button sets it to "FORM12_DTL".
                    ' The FORM12 summary view goes through the viewer's own export, and the
                    ' detailed view falls through to Export_Custom.
                    If Condition2 = "E" Or Condition2 = "D" Or Condition2 = "SHIFTWISEATT" Or Condition2 = "EARLY_DEP_SUMM" Or Condition2 = "TOTAL_LOSS" Or Condition2 = "LATE_OVERSTAY" Or Condition2 = "EARLY_ARR_SUMM" Or Condition2 = "EARLY_DEP_SUMM" Or Condition2 = "OVERTIME_SUMM" Or Condition4 = "FORM12_SUMMARY" Or Condition2 = "SUNSHINE" Or Condition2 = "SUNSHINE_E" Or Condition2 = "SUNSHINE_L" Or Condition2 = "ITI" Or Condition2 = "OBLATOR" Then
                        crReports.ExportReport()
                    Else
                        ' Export_Custom writes rd directly. For the FORM12 detailed view it writes
                        ' the rpt_Form_Detail12 document that btn_detail_Click put in place.
                        Export_Custom()
                    End If
                ' For code 5, only the listed Condition2 values export. Any other value makes the
                ' button do nothing.
                Case 5
                    ' SUMMARY exports through the viewer. PAIDMATRIX, RATEMATRIX and PAID_DTL
                    ' write through Export_Custom.
                    If Condition2 = "SUMMARY" Then
                        crReports.ExportReport()
                    ElseIf Condition2 = "PAIDMATRIX" Or Condition2 = "RATEMATRIX" Or Condition2 = "PAID_DTL" Then
                        Export_Custom()
                    End If
                ' Leave reports use the viewer's own export for list layouts and Export_Custom for
                ' the matrix layouts. Other Condition2 values do nothing.
                Case 8, 9
                    If Condition2 = "PREVIOUSTAKEN" Or Condition2 = "DETAIL" Or Condition2 = "LEAVECARD" Or Condition2 = "LEAVEREGISTER" Or Condition2 = "OD_DETAIL" Then
                        crReports.ExportReport()
                    ElseIf Condition2 = "YEARLYMATRIX" Or Condition2 = "MATRIX" Then
                        Export_Custom()
                    End If
                Case 7, 10, 12, 13, 14, 15, 16, 17, 26
                    ' These codes skip the viewer's dialog and always open the file dialog in
                    ' Export_Custom.
                    Export_Custom()
                ' For code 35, Condition3, not Condition2, selects the export path.
                Case 35
                    If Condition3 = "LATE_ARR" Or Condition3 = "HALFDAY_ARR" Then
                        crReports.ExportReport()
                    ElseIf Condition3 = "LT_CNT_WK" Then
                        Export_Custom()
                    End If
                Case 28, 29, 30, 31, 32, 33, 34
            End Select
        Catch ex As Exception
            ' Failures that escape the called routines are shown through ShowErrorMessage, and the
            ' form stays open.
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This asks for a file and a format, points rd's export options at that file, and writes it.
    ''' </summary>
    Private Sub Export_Custom()
        Try
            Dim diskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions

            ' Each format has its own options object. The one passed to ExportCrystolReport must
            ' match the ExportFormatType set just before it, for example PdfRtfWordFormatOptions
            ' for PDF.
            Dim CrXlsRtfDoc As New CrystalDecisions.Shared.ExcelFormatOptions
            CrXlsRtfDoc = New CrystalDecisions.Shared.ExcelFormatOptions
            Dim CrOptPdfRtfWord As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
            Dim CrOptWord As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
            Dim CrOptHtml As New CrystalDecisions.Shared.HTMLFormatOptions()
            ' Only its ExportFormatType is used: ExportCrystolReport copies that one value into
            ' rd.ExportOptions.
            Dim crExportType As New CrystalDecisions.Shared.ExportOptions
            Dim SfD As New SaveFileDialog
            Dim StrExportFile As String = ""
            ' The dialog opens at the root of drive C. RestoreDirectory sets the process's current
            ' directory back after the dialog closes, so relative paths used elsewhere are not
            ' moved.
            SfD.InitialDirectory = "c:\"
            SfD.Filter = "Excel files (*.xls)|*.xls|PDF files (*.pdf)|*.pdf|Window Word files (*.doc)|*.doc|Comma Separated Value files (*.csv)|*.csv|Text files (*.txt)|*.txt"
            SfD.FilterIndex = 1
            SfD.RestoreDirectory = True
            SfD.Title = "Export Report"
            ' Cancel leaves before any options are set or any file is written.
            If SfD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            StrExportFile = SfD.FileName
            ' FilterIndex counts from 1 in the order of the Filter string: 1 Excel, 2 PDF, 3 Word,
            ' 4 CSV, 5 text.
            If SfD.FilterIndex = 1 Then
                crExportType.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Excel
                ExportCrystolReport(StrExportFile, CrXlsRtfDoc, crExportType)
            ElseIf SfD.FilterIndex = 2 Then
                crExportType.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat

                ExportCrystolReport(StrExportFile, CrOptPdfRtfWord, crExportType)
            ElseIf SfD.FilterIndex = 3 Then
                crExportType.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.WordForWindows
                ExportCrystolReport(StrExportFile, CrOptWord, crExportType)

            ElseIf SfD.FilterIndex = 4 Then
                crExportType.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.CharacterSeparatedValues
                ' CSV and text create their options objects inline rather than through a local
                ' variable.
                ExportCrystolReport(StrExportFile, New CrystalDecisions.Shared.CharacterSeparatedValuesFormatOptions(), crExportType)

            ElseIf SfD.FilterIndex = 5 Then
                crExportType.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.Text
                ExportCrystolReport(StrExportFile, New CrystalDecisions.Shared.TextFormatOptions(), crExportType)

            ElseIf SfD.FilterIndex = 6 Then
                crExportType.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.HTML40
                ExportCrystolReport(StrExportFile, CrOptHtml, crExportType)

            End If
            ' ExportCrystolReport only fills in rd.ExportOptions. The file is written here, so the
            ' format and destination must be set on rd before this line runs.
            rd.Export()
            ' Reached only when Export did not throw. A failure goes to the Catch and skips this
            ' question.
            If MessageBox.Show("Do You Wish To Open File Now ?", "Record Exported Successfully !!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Opens the exported file with the program Windows associates with its extension.
                System.Diagnostics.Process.Start(StrExportFile)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same steps as Export_Custom with the choice narrowed to PDF. It asks for a path,
    ''' sets rd's options through ExportCrystolReport, writes the file and then offers to open it.
    ''' btnExportPdfOnly_Click is its only caller here.
    ''' </summary>
    Private Sub Export_Custom_PdfOnly()
        Try
            Dim diskOpts As New CrystalDecisions.Shared.DiskFileDestinationOptions

            Dim CrXlsRtfDoc As New CrystalDecisions.Shared.ExcelFormatOptions
            CrXlsRtfDoc = New CrystalDecisions.Shared.ExcelFormatOptions
            Dim CrOptPdfRtfWord As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()
            Dim CrOptHtml As New CrystalDecisions.Shared.HTMLFormatOptions()
            Dim crExportType As New CrystalDecisions.Shared.ExportOptions
            Dim SfD As New SaveFileDialog
            Dim StrExportFile As String = ""
            SfD.InitialDirectory = "c:\"
            ' Only one filter is offered, so FilterIndex is always 1 and the file is always
            ' written as PDF.
            SfD.Filter = "PDF files (*.pdf)|*.pdf"
            SfD.FilterIndex = 1
            SfD.RestoreDirectory = True
            SfD.Title = "Export Report"
            If SfD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            StrExportFile = SfD.FileName
            If SfD.FilterIndex = 1 Then
                crExportType.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat
                ExportCrystolReport(StrExportFile, CrOptPdfRtfWord, crExportType)
            End If
            ' Writes the same rd the viewer shows, using the options set just above.
            rd.Export()
            If MessageBox.Show("Do You Wish To Open File Now ?", "Record Exported Successfully !!", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                System.Diagnostics.Process.Start(StrExportFile)
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
#Region "---Export Custom---"
    ''' <summary>
    ''' Errors are shown here and not passed back, so Export_Custom goes on to call rd.Export even
    ''' when the options were not set.
    ''' </summary>
    Private Sub ExportCrystolReport(ByVal Path As String, ByVal Format As CrystalDecisions.Shared.ExportFormatOptions, ByVal crExportType As CrystalDecisions.Shared.ExportOptions)
        Try
            ' Each call builds a new destination object that carries only the chosen path.
            Dim crDestinationOpt As New CrystalDecisions.Shared.DiskFileDestinationOptions()
            crDestinationOpt.DiskFileName = Path

            ' The options go onto the same report object that Export writes. The destination is a
            ' disk file at Path, and Format must match the ExportFormatType copied from
            ' crExportType.
            With rd.ExportOptions
                .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
                .ExportFormatType = crExportType.ExportFormatType
                .DestinationOptions = crDestinationOpt
                .FormatOptions = Format
            End With
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' This button starts hidden, and nothing in this form shows it.
    ''' </summary>
    Private Sub btnExportPdfOnly_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExportPdfOnly.Click
        Try
            ' Export_Custom_PdfOnly catches its own errors, so this handler only sees failures
            ' outside that routine.
            Export_Custom_PdfOnly()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
End Class
