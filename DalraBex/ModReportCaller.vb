''' <summary>
''' The parts the smaller report screens share: their layout (header, period, report choice,
''' options, employee list, Generate and Exit), the employee list they pick from and the employees
''' picked.
''' </summary>
Public Module ModReportCaller

    ''' <summary>
    ''' Lays out a report screen: the header, the period pickers, the report list, the options
    ''' (each with its caption, one a row), the employee list or result grid (when grid is given)
    ''' with its select-all box (when given), and the Generate and Exit buttons at the foot.
    ''' </summary>
    Public Sub Build_CallerLayout(ByVal frm As Form, ByVal lblHeader As Label, ByVal dtpFrom As DateTimePicker, ByVal dtpTill As DateTimePicker, ByVal ddlReport As ComboBox,
                                  ByVal grid As DataGridView, ByVal chkAll As CheckBox, ByVal btnGenerate As Button, ByVal btnExit As Button, ByVal ParamArray options() As Control)
        frm.SuspendLayout()
        frm.FormBorderStyle = FormBorderStyle.FixedDialog
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.MaximizeBox = False
        frm.MinimizeBox = False
        frm.ShowInTaskbar = False
        frm.Font = New Font("Tahoma", 8.25!)
        frm.ClientSize = New Size(560, If(grid Is Nothing, 150 + 28 * options.Length, 470))
        lblHeader.Name = "Lbl_Header"
        lblHeader.SetBounds(0, 0, 560, 28)
        lblHeader.BackColor = Color.SteelBlue
        lblHeader.ForeColor = Color.White
        lblHeader.Font = New Font("Tahoma", 10.0!, FontStyle.Bold)
        lblHeader.TextAlign = ContentAlignment.MiddleLeft
        frm.Controls.Add(lblHeader)
        Dim intTop As Integer = 40
        If dtpFrom IsNot Nothing Then
            Caption(frm, "Lbl_FromDate", "From Date", 12, intTop)
            dtpFrom.Name = "dtp_From"
            dtpFrom.Format = DateTimePickerFormat.Custom
            dtpFrom.CustomFormat = "dd/MM/yyyy"
            dtpFrom.SetBounds(110, intTop, 120, 21)
            frm.Controls.Add(dtpFrom)
            Caption(frm, "Lbl_DateTill", "Till Date", 260, intTop)
            dtpTill.Name = "dtp_Till"
            dtpTill.Format = DateTimePickerFormat.Custom
            dtpTill.CustomFormat = "dd/MM/yyyy"
            dtpTill.SetBounds(340, intTop, 120, 21)
            frm.Controls.Add(dtpTill)
            intTop += 28
        End If
        Caption(frm, "Lbl_Report", "Report", 12, intTop)
        ddlReport.Name = "ddl_Report"
        ddlReport.DropDownStyle = ComboBoxStyle.DropDownList
        ddlReport.SetBounds(110, intTop, 350, 21)
        frm.Controls.Add(ddlReport)
        intTop += 28
        For Each ctl As Control In options
            Caption(frm, "Lbl_" & ctl.Name, ctl.Text, 12, intTop)
            ctl.Text = ""
            ctl.SetBounds(110, intTop, If(TypeOf ctl Is TextBox, 60, 350), If(TypeOf ctl Is CheckedListBox, 90, 21))
            frm.Controls.Add(ctl)
            intTop += If(TypeOf ctl Is CheckedListBox, 96, 28)
        Next
        If grid IsNot Nothing Then
            If chkAll IsNot Nothing Then
                chkAll.Name = "chk_AllEmp"
                chkAll.Text = "Select All"
                chkAll.Checked = True
                chkAll.SetBounds(12, intTop, 120, 20)
                frm.Controls.Add(chkAll)
            End If
            If grid.Name = "" Then grid.Name = "dgv_EmpList"
            grid.SetBounds(12, intTop + 22, 536, frm.ClientSize.Height - intTop - 70)
            grid.AllowUserToAddRows = False
            grid.RowHeadersVisible = False
            frm.Controls.Add(grid)
        End If
        btnGenerate.Name = "btn_Generate"
        btnGenerate.Text = "&Generate"
        btnGenerate.SetBounds(372, frm.ClientSize.Height - 38, 84, 28)
        frm.Controls.Add(btnGenerate)
        btnExit.Name = "btn_Exit"
        btnExit.Text = "E&xit"
        btnExit.SetBounds(464, frm.ClientSize.Height - 38, 84, 28)
        frm.Controls.Add(btnExit)
        frm.ResumeLayout(False)
    End Sub

    Private Sub Caption(ByVal frm As Form, ByVal strName As String, ByVal strText As String, ByVal intLeft As Integer, ByVal intTop As Integer)
        frm.Controls.Add(New Label With {.Name = strName, .Text = strText, .Left = intLeft, .Top = intTop + 3, .AutoSize = True})
    End Sub

    ''' <summary>Shows in grid the employees the user may see (REP_EMP_LIST), every one ticked.</summary>
    Public Sub Fill_EmployeeGrid(ByVal grid As CustomGridView.CustomGridView.CustomGridView, ByVal strDbType As String)
        Dim dtEmp As DataTable
        Using objBclCommonMaster As New BCLWeldaRo.BCLCommonMaster(m_Variable.G_ConString, "REP_EMP_LIST", strDbType, m_Variable.intGlobalUserID)
            dtEmp = objBclCommonMaster.GetMaster(0, strDbType).Tables("Master_info")
        End Using
        For Each dr As DataRow In dtEmp.Rows
            dr("chk") = 1
        Next
        grid.AutoGenerateColumns = False
        grid.DataSource = dtEmp
        grid.CreateCheckBox("chk", "", 30, False, True, False, False)
        grid.CreateTextBox("Employee Code", "Employee Code", 110, True, True)
        grid.CreateTextBox("Card No", "Card No", 80, True, True)
        grid.CreateTextBox("Employee Name", "Employee Name", 250, True, True)
        grid.CreateTextBox("employee_id", "employee_id", 0, True, False)
        grid.MultiSelect = False
        grid.AllowUserToResizeRows = False
        grid.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
    End Sub

    ''' <summary>Ticks (or unticks) every employee of grid.</summary>
    Public Sub Tick_AllEmployees(ByVal grid As DataGridView, ByVal blnTick As Boolean)
        For Each row As DataGridViewRow In grid.Rows
            row.Cells("chk").Value = IIf(blnTick, 1, 0)
        Next
        grid.RefreshEdit()
    End Sub

    ''' <summary>
    ''' Puts the employees ticked in grid into this session's selection table (strstaticTable) and
    ''' returns their number; with none ticked the user is asked for one and 0 is returned.
    ''' </summary>
    Public Function Select_TickedEmployees(ByVal grid As DataGridView, ByVal strDbType As String) As Integer
        grid.EndEdit()
        Dim dtSelected As New DataTable
        dtSelected.Columns.Add("employee_id", GetType(String))
        For Each row As DataGridViewRow In grid.Rows
            If Convert.ToString(row.Cells("chk").Value) = "1" Then dtSelected.Rows.Add(row.Cells("employee_id").Value.ToString)
        Next
        If dtSelected.Rows.Count = 0 Then
            MessageBox.Show("Please Select Employee...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return 0
        End If
        CraeteStaticBulk_EmpTable(dtSelected, strDbType)
        Return dtSelected.Rows.Count
    End Function

    ''' <summary>The period as the report headings print it.</summary>
    Public Function Period_Text(ByVal dtFrom As Date, ByVal dtTo As Date) As String
        If dtFrom.Date = dtTo.Date Then Return "On Dated  : " & dtFrom.ToString("dd/MM/yyyy")
        Return "For Period   : " & dtFrom.ToString("dd/MM/yyyy") & " To " & dtTo.ToString("dd/MM/yyyy")
    End Function

    ''' <summary>
    ''' One CSV field: a value holding a comma, a quote or a line break is quoted, with its quotes
    ''' doubled; any other value is written as it is.
    ''' </summary>
    Public Function CsvField(ByVal strValue As String) As String
        If strValue.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & strValue.Replace("""", """""") & """"
        End If
        Return strValue
    End Function

End Module
