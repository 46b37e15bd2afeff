Imports BCLWeldaRo
''' <summary>
''' Assigns one shift (or the weekly off) by hand to the days from-to of one employee, opened from
''' the shift calendar of the employee master: the days' rows of the shift schedule are written
''' anew under the employee's roster. The shifts offered are those of the employee's shift group
''' for the month (all shifts when the employee has no group).
''' </summary>
Public Class frmManual_Shift
    ''' <summary>The shift id that marks a weekly off in the shift schedule.</summary>
    Const WeeklyOffShiftId As Integer = 101
    Dim intRosterId As Integer
    Dim intShiftGroup As Integer
    Dim intEmpId As Integer
    Dim dtFromDate As Date
    Dim dtToDate As Date
    Dim strDbType As String

    Public Sub New(ByVal intRoster_Id As Integer, ByVal intShiftGroup_Id As Integer, ByVal strEmployeeId As String, ByVal dtFrom As Date, ByVal dtTo As Date, Optional ByVal strDatabaseType As String = "SQL")
        intRosterId = intRoster_Id
        intShiftGroup = intShiftGroup_Id
        intEmpId = CInt(Val(strEmployeeId))
        dtFromDate = dtFrom
        dtToDate = dtTo
        strDbType = strDatabaseType
        InitializeComponent()
    End Sub

    Private Sub frmManual_Shift_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            dtp_From.Value = dtFromDate
            dtp_To.Value = dtToDate
            Dim dtShift As DataTable
            If intShiftGroup > 0 Then
                Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTGROUPDTL", strDbType, intGlobalUserID)
                    dtShift = objMaster.GetMasterById(intShiftGroup, dtFromDate, strDbType).Tables("Master_info").DefaultView.ToTable(True, "id", "name")
                End Using
            Else
                Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTMASTER", strDbType, intGlobalUserID)
                    dtShift = objMaster.GetMaster(0, strDbType).Tables("Master_info").DefaultView.ToTable(True, "id", "name")
                End Using
            End If
            dtShift.Rows.Add(WeeklyOffShiftId, "Weekly Off")
            cbo_Shift.DataSource = dtShift
            cbo_Shift.DisplayMember = "name"
            cbo_Shift.ValueMember = "id"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            Dim dtFrom As Date = dtp_From.Value.Date
            Dim dtTo As Date = dtp_To.Value.Date
            If dtTo < dtFrom Then
                MessageBox.Show("To date should not be before from date.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If cbo_Shift.SelectedValue Is Nothing Then
                MessageBox.Show("Please select the shift.", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Using objMaster As New BCLCommonMaster(G_ConString, "MANUAL_SHIFT", strDbType, intGlobalUserID)
                Dim dsShift As DataSet = objMaster.GetNewMasterDS()
                Dim dtDay As Date = dtFrom
                Do While dtDay <= dtTo
                    objMaster.DeleteMaster(intEmpId, dtDay, 0, strDbType)
                    Dim dr As DataRow = dsShift.Tables("Master_info").NewRow
                    dr("employee_id") = intEmpId
                    dr("month_date") = dtDay
                    dr("shift_id") = CInt(cbo_Shift.SelectedValue)
                    If intRosterId > 0 Then dr("roster_id") = intRosterId
                    dsShift.Tables("Master_info").Rows.Add(dr)
                    dtDay = dtDay.AddDays(1)
                Loop
                objMaster.AddMaster(dsShift, strDbType)
            End Using
            MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
