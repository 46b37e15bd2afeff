' Prepares the monthly caller report form when it loads. It sets the filter tabs, limits both date
' pickers to whole months between the earliest and latest dates the central database reports, and
' fills the grids and combos. For monthly calls it offers three filter modes. It shows or relabels
' extra report options only for listed serial numbers, then wires the border painting and the
' employee header checkbox. Everything runs inside one Try, so any failure goes to
' ShowErrorMessage and the steps after it are skipped.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D


Partial Public Class frm_ReportCallerMonthly
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"

#End Region

#Region "Form Events"

    Private Sub frm_ReportCallerMonthly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Raised while setting up and cleared only near the end, so it marks the whole setup
            ' phase; an exception leaves it True.
            blnLoad = True
            Lbl_Header.Text = strHeaderName
            ddl_Branch.DropDownStyle = CustomComboBox.CustomDropDownStyle.Simple
            ' Clearing and re-adding the pages fixes both the set of tabs and their order,
            ' whatever the designer held.
            TC_Filteration.TabPages.Clear()
            TC_Filteration.TabPages.Add(tp_Main)
            TC_Filteration.TabPages.Add(tp_Company)
            TC_Filteration.TabPages.Add(tp_Department)
            TC_Filteration.TabPages.Add(tp_Designation)
            TC_Filteration.TabPages.Add(tp_Grade)
            TC_Filteration.TabPages.Add(tp_Shift)
            TC_Filteration.TabPages.Add(tp_Employee)
            ' The device object is used only to read the date range; Using disposes it before the
            ' grids are filled.
            Using OBJBCLWeldaRoDevice As New BCLWeldaRo.BCLDevice(G_ConString, DBLoc.Central, strDbType)
                Min_Date = OBJBCLWeldaRoDevice.GetMax_MinDate(DBLoc.Central, "MIN", strDbType)
                Max_Date = OBJBCLWeldaRoDevice.GetMax_MinDate(DBLoc.Central, "MAX", strDbType)
                ' Both ends are moved to the first of their month, e.g. a minimum of 17 Mar 2023
                ' becomes 1 Mar 2023, so the pickers start on month boundaries.
                Min_Date = New Date(Min_Date.Year, Min_Date.Month, 1)
                Max_Date = New Date(Max_Date.Year, Max_Date.Month, 1)
                ' Max_Date is first cut to the first of its month and only then passed to
                ' Custom_Date with "M" and "F".
                Max_Date = Custom_Date(Max_Date, "M", "F")
                ' The picker ranges are narrowed only when the minimum is later than 1 Jan 1900;
                ' otherwise the pickers keep their existing limits.
                If Min_Date.Date > "01/01/1900" Then
                    dtp_From.MinDate = Min_Date.Date
                    dtp_From.MaxDate = Max_Date.Date
                    dtp_Till.MinDate = Min_Date.Date
                    dtp_Till.MaxDate = Max_Date.Date
                End If
            End Using
            ' Fill_GridEmployee runs before TotalCheckBoxes is read below, so that count reflects
            ' the loaded employee rows.
            Fill_AllGrid()
            Fill_AllCombo()
            Fill_GridEmployee()
            ' The comparison ignores case, so "Monthly" and "MONTHLY" both qualify.
            If strCallType.ToUpper = "MONTHLY" Then
                ddl_FilterBy.Items.Clear()
                ddl_FilterBy.Items.Add("Date Wise")
                ddl_FilterBy.Items.Add("Period Wise")
                ddl_FilterBy.Items.Add("Month Wise")
                ' Index 1 preselects "Period Wise", the middle of the three items just added.
                ddl_FilterBy.SelectedIndex = 1
                ddl_FilterBy.Enabled = True
                Lbl_FromDate.Text = "From Date"
                Lbl_FilterBy.Visible = True
                Lbl_FilterBy.Text = "Filter By"

            End If
            ' The option needs both a "SQL" database type and a listed serial; entries tested
            ' without ToUpper must match the serial's case exactly.
            If strDbType = "SQL" And (m_Variable.strSerialNo.ToUpper = "S21454406" Or m_Variable.strSerialNo.ToUpper = "S81352245" Or m_Variable.strSerialNo.ToUpper = "S81352247" Or m_Variable.strSerialNo.ToUpper = "S91445868" Or m_Variable.strSerialNo.ToUpper = "S91459076" Or m_Variable.strSerialNo.ToUpper = "S91458961" Or m_Variable.strSerialNo.ToUpper = "S91458953" Or m_Variable.strSerialNo.ToUpper = "S91458940" Or m_Variable.strSerialNo.ToUpper = "S41540662" Or m_Variable.strSerialNo.ToUpper = "S41562020" Or m_Variable.strSerialNo.ToUpper = "S01444215" Or m_Variable.strSerialNo.ToUpper = "S21454664" Or m_Variable.strSerialNo.ToUpper = "S71536542" Or m_Variable.strSerialNo.ToUpper = "F71651363" Or m_Variable.strSerialNo.ToUpper = "F71653843" Or m_Variable.strSerialNo.ToUpper = "S71566994" Or m_Variable.strSerialNo.ToUpper = "S71537517" Or m_Variable.strSerialNo = "F71654158" Or m_Variable.strSerialNo = "F71653689" Or m_Variable.strSerialNo = "S71627844" Or m_Variable.strSerialNo = "F71651429" Or m_Variable.strSerialNo = "S71567805" Or m_Variable.strSerialNo = "S71537304" Or m_Variable.strSerialNo = "S71566784" Or m_Variable.strSerialNo = "F71652458" Or m_Variable.strSerialNo = "S71627823" Or m_Variable.strSerialNo = "S71627487" Or m_Variable.strSerialNo = "S61673878" Or m_Variable.strSerialNo = "S71676880" Or m_Variable.strSerialNo = "S71627884" Or m_Variable.strSerialNo = "S81350747" Or m_Variable.strSerialNo = "F71653021" Or m_Variable.strSerialNo = "S71537334" Or m_Variable.strSerialNo = "F71654350" Or m_Variable.strSerialNo = "S71537040" Or m_Variable.strSerialNo = "S71537285" Or m_Variable.strSerialNo = "S71537447" Or m_Variable.strSerialNo = "F41748156" Or m_Variable.strSerialNo = "F41755030" Or m_Variable.strSerialNo = "F41747679" Or m_Variable.strSerialNo = "S71627640" Or m_Variable.strSerialNo = "F41748376" Or m_Variable.strSerialNo = "F81757760" Or m_Variable.strSerialNo = "F81757440" Or m_Variable.strSerialNo = "F81745334" Or m_Variable.strSerialNo = "F81758798" Or m_Variable.strSerialNo = "S41671204" Or m_Variable.strSerialNo = "F81759095" Or m_Variable.strSerialNo = "F41756924" Or m_Variable.strSerialNo = "F81745426" Or m_Variable.strSerialNo = "F81758281" Or m_Variable.strSerialNo = "S71536852" Or m_Variable.strSerialNo = "F81759183" Or m_Variable.strSerialNo = "F31843442" Or m_Variable.strSerialNo = "F71863350" Or m_Variable.strSerialNo = "S81569505" Or m_Variable.strSerialNo = "F41757007" Or m_Variable.strSerialNo = "S41632796" Or m_Variable.strSerialNo = "S41541031" Or m_Variable.strSerialNo = "S41540809" Or m_Variable.strSerialNo = "S91725111" Or m_Variable.strSerialNo = "S91778831" Or m_Variable.strSerialNo = "S41562601" Or m_Variable.strSerialNo = "S41562955" Or m_Variable.strSerialNo = "F91759796" Or m_Variable.strSerialNo = "F91744144" Or m_Variable.strSerialNo = "S11670319" Or m_Variable.strSerialNo = "F91760455" Or m_Variable.strSerialNo = "S71628556" Or m_Variable.strSerialNo = "F71865317" Or m_Variable.strSerialNo.ToUpper = "F51841202" Or m_Variable.strSerialNo.ToUpper = "F12025841" Or m_Variable.strSerialNo = "S41541907" Or m_Variable.strSerialNo = "F22318752" Or m_Variable.strSerialNo = "F22688053") Then
                rbtn_monthlyformat.Visible = True
                ' Only these serials get a new caption; other qualifying serials keep the
                ' designer's text.
                If (m_Variable.strSerialNo.ToUpper = "S01444215" Or m_Variable.strSerialNo = "F71865317") Then
                    rbtn_monthlyformat.Text = "Employee's Attendance Detail"
                ElseIf m_Variable.strSerialNo.ToUpper = "S41632796" Then
                    rbtn_monthlyformat.Text = "Customized Performance Register"
                ElseIf m_Variable.strSerialNo = "S41562601" Or m_Variable.strSerialNo = "S41562955" Then
                    rbtn_monthlyformat.Text = "Employee List Still not Out"
                ElseIf m_Variable.strSerialNo = "S71628556" Or m_Variable.strSerialNo = "F12025841" Then
                    rbtn_monthlyformat.Text = "Export attendance in dat file"
                End If



            Else
                rbtn_monthlyformat.Visible = False
            End If
            ' Unlike the check above, this one ignores strDbType, so it can apply with any
            ' database type.
            If (m_Variable.strSerialNo.ToUpper = "S91459076" Or m_Variable.strSerialNo.ToUpper = "S91458961" Or m_Variable.strSerialNo.ToUpper = "S91458953" Or m_Variable.strSerialNo.ToUpper = "S91458940" Or m_Variable.strSerialNo.ToUpper = "S41540662" Or m_Variable.strSerialNo.ToUpper = "S41562020" Or m_Variable.strSerialNo.ToUpper = "S81352245" Or m_Variable.strSerialNo.ToUpper = "S01444215" Or m_Variable.strSerialNo.ToUpper = "S41540957" Or m_Variable.strSerialNo = "S41632796" Or m_Variable.strSerialNo = "S41562601" Or m_Variable.strSerialNo = "S41562955" Or m_Variable.strSerialNo = "F71865317") Then
                rbtn_DailyWorkHrs.Visible = True
                ' The branches are tested in order and at most one caption is set; other listed
                ' serials keep the default text.
                If m_Variable.strSerialNo.ToUpper = "S01444215" Then
                    rbtn_DailyWorkHrs.Text = "Late In-Time Detail"
                ElseIf m_Variable.strSerialNo.ToUpper = "S41632796" Then
                    rbtn_DailyWorkHrs.Text = "Monthly Working Summary"
                ElseIf m_Variable.strSerialNo = "S41562601" Or m_Variable.strSerialNo = "S41562955" Then
                    rbtn_DailyWorkHrs.Text = "Present Employee List"
                ElseIf m_Variable.strSerialNo = "F71865317" Then
                    rbtn_DailyWorkHrs.Text = "Pabill wise In-Out Report"
                End If
            Else
                rbtn_DailyWorkHrs.Visible = False
            End If
            ' Both the visibility and the caption here depend on the serial; "S41562601" and
            ' "S41562955" also get a new caption.
            If m_Variable.strSerialNo.ToUpper = "S01444215" Or m_Variable.strSerialNo = "S41562601" Or m_Variable.strSerialNo = "S41562955" Then
                rbtn_EarlyOut.Visible = True
                If m_Variable.strSerialNo = "S41562601" Or m_Variable.strSerialNo = "S41562955" Then
                    rbtn_EarlyOut.Text = "Absent Employee List"
                End If
            Else
                rbtn_EarlyOut.Visible = False
            End If

            ' Visibility is only ever set to True here; for other serials the option keeps its
            ' designer setting.
            If m_Variable.strSerialNo.ToUpper = "F22077169" Or m_Variable.strSerialNo.ToUpper = "F22076821" Then
                rbt_csv_monthly_SPD.Visible = True
            End If

            ' For this one serial it shows an extra option and sets several radio buttons as the
            ' starting choices.
            If m_Variable.strSerialNo.ToUpper = "S41541915" Then
                rbtnIndividual.Visible = True
                rbtnIndividualDep.Checked = True
                rbt_dailyAtt.Checked = True
                rbt_Irregular.Checked = True
                rdidinout.Checked = True
            End If

            AddHandler Paint, AddressOf BorderPaint
            ' Invalidating on every resize makes the form repaint, so BorderPaint draws the border
            ' again at the new size.
            AddHandler Resize, AddressOf Invalidate
            AddHeaderCheckBox()
            ' These handlers are attached after AddHeaderCheckBox, which sets up HeaderCheckBox.
            AddHandler HeaderCheckBox.KeyUp, AddressOf HeaderCheckBox_KeyUp
            AddHandler HeaderCheckBox.MouseClick, AddressOf HeaderCheckBox_MouseClick
            blnLoad = False
            ' Setting False and then True makes sure the state changes to True even if it was
            ' already checked, and this happens after blnLoad is cleared.
            chk_AllEmp.Checked = False
            ' The totals are set between the two changes, with the row count from the loaded
            ' employee grid and zero checked.
            TotalCheckBoxes = dgv_EmpList.RowCount
            TotalCheckedCheckBoxes = 0
            chk_AllEmp.Checked = True
            ' The checkbox ends checked but hidden, so its state still counts while the user
            ' cannot see or change it.
            chk_AllEmp.Visible = False
        Catch ex As Exception
            ' Any failure above, such as a database or date range error, is shown here instead of
            ' ending the load.
            ShowErrorMessage(ex)
        End Try

    End Sub


#End Region

End Class
