Imports BCLWeldaRo
''' <summary>
''' One shift group (BCLCommonMaster key SHIFTGROUP: the group in emp_common_master, its shifts
''' for the applicable month in grp_master_assign). The shifts are ticked in a list of all shifts.
''' Opened from UserControlMain and as the wizard's shift-group page, which passes id 0: the first
''' group listed, or a new one when there is none.
''' </summary>
Public Class frmGroup_Assignment
    Dim strMode As String
    Dim strHeader As String
    Dim intGroupId As Integer
    Dim Dt_SelectedRecord As DataTable
    Dim Dt_Shift As DataTable
    Dim strDbType As String
    Dim blnStored As Boolean


    Public Sub New(ByVal strMode As String, ByVal Dt_Selected_Record As DataTable, ByVal intMst_Id As Integer, Optional ByVal strHeader As String = "", Optional ByVal strDatabaseType As String = "SQL")
        Me.strMode = strMode.ToUpper
        Dt_SelectedRecord = Dt_Selected_Record
        intGroupId = intMst_Id
        Me.strHeader = If(strHeader = "", "Shift Group Master", strHeader)
        strDbType = strDatabaseType
        InitializeComponent()
    End Sub

    Private Sub frmGroup_Assignment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = strHeader
            lbl_Header.Text = strHeader
            Fill_Shift()
            If strMode = "NEW" Then
                Clear_Control(Me)
                dtp_Month.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
            Else
                Fill_Data()
                If strMode = "VIEW" Then
                    Enable_False(Me)
                    dgv_Shift.Enabled = False
                    btn_Save.Enabled = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Every shift, none ticked.</summary>
    Private Sub Fill_Shift()
        Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTMASTER", strDbType, intGlobalUserID)
            Dt_Shift = objMaster.GetMaster(0, strDbType).Tables("Master_info").DefaultView.ToTable(False, "id", "name", "shift_start", "shift_end")
        End Using
        Dt_Shift.Columns.Add("chk", GetType(Integer)).DefaultValue = 0
        For Each dr As DataRow In Dt_Shift.Rows
            dr("chk") = 0
        Next
        dgv_Shift.DataSource = Nothing
        dgv_Shift.AutoGenerateColumns = False
        dgv_Shift.DataSource = Dt_Shift
        dgv_Shift.CreateCheckBox("chk", "", 40, False, True, False, False)
        dgv_Shift.CreateTextBox("name", "Shift Name", 250, True, True)
        dgv_Shift.CreateTextBox("shift_start", "Start", 120, True, True)
        dgv_Shift.CreateTextBox("shift_end", "End", 120, True, True)
        dgv_Shift.CreateTextBox("id", "id", 0, True, False)
        dgv_Shift.Columns("shift_start").DefaultCellStyle.Format = "HH:mm"
        dgv_Shift.Columns("shift_end").DefaultCellStyle.Format = "HH:mm"
    End Sub

    ''' <summary>Shows the group and ticks its shifts (one stored row a shift).</summary>
    Private Sub Fill_Data()
        blnStored = False
        If Dt_SelectedRecord Is Nothing Then Exit Sub
        If intGroupId = 0 And Dt_SelectedRecord.Rows.Count > 0 Then intGroupId = CInt(Dt_SelectedRecord.Rows(0)("id"))
        Dim drRecord() As DataRow = Dt_SelectedRecord.Select("id=" & intGroupId.ToString)
        If drRecord.Length = 0 Then Exit Sub
        blnStored = True
        txt_Name.Text = drRecord(0)("name").ToString
        txt_DispName.Text = drRecord(0)("disp_name").ToString
        txt_Remarks.Text = drRecord(0)("remarks").ToString
        If Not IsDBNull(drRecord(0)("applicable_month")) Then dtp_Month.Value = CDate(drRecord(0)("applicable_month"))
        For Each dr As DataRow In drRecord
            If IsDBNull(dr("shift_id")) Then Continue For
            For Each drShift As DataRow In Dt_Shift.Select("id=" & dr("shift_id").ToString)
                drShift("chk") = 1
            Next
        Next
    End Sub

    ''' <summary>True when the name is given, no other group has it and a shift is ticked.</summary>
    Public Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
        dgv_Shift.EndEdit()
        If IsInvalidField(txt_Name, ep, "Group Name is Required !", "Require!") = False Then
            Return False
        End If
        If Dt_Shift.Select("chk=1").Length = 0 Then
            MessageBox.Show("Sorry... No Shift Selected...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTGROUP", strDbType, intGlobalUserID)
            If objMaster.IsAlreadyMasterName(txt_Name.Text.Trim, If(blnStored, intGroupId, 0), 0, strDbType, Date.MinValue) Then
                MessageBox.Show("Please Check Group Name....", "Duplicate Group Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txt_Name.Focus()
                Return False
            End If
        End Using
        Return True
    End Function

    ''' <summary>Writes the group as one row for each ticked shift.</summary>
    Public Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If sender Is btn_Save AndAlso CheckControl() = False Then Exit Sub
            dgv_Shift.EndEdit()
            Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTGROUP", strDbType, intGlobalUserID)
                Dim objDataSet As DataSet = objMaster.GetNewMasterDS
                Dim dt As DataTable = objDataSet.Tables("Master_info")
                If Not blnStored Then intGroupId = objMaster.GetMaxMasterID(strDbType)
                For Each drShift As DataRow In Dt_Shift.Select("chk=1")
                    Dim dr As DataRow = dt.NewRow
                    dr("id") = intGroupId
                    dr("name") = txt_Name.Text.Trim
                    dr("disp_name") = If(txt_DispName.Text.Trim = "", txt_Name.Text.Trim, txt_DispName.Text.Trim)
                    dr("remarks") = txt_Remarks.Text.Trim
                    dr("shift_id") = drShift("id")
                    dr("applicable_month") = New Date(dtp_Month.Value.Year, dtp_Month.Value.Month, 1)
                    dt.Rows.Add(dr)
                Next
                Dim blnSaved As Boolean
                If blnStored Then
                    blnSaved = objMaster.UpdateMaster(objDataSet, strDbType)
                Else
                    blnSaved = objMaster.AddMaster(objDataSet, strDbType)
                End If
                If Not blnSaved Then Throw New Exception("Saving the shift group failed")
                blnStored = True
                strMode = "MODIFY"
            End Using
            If Me.TopLevel Then
                MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            If sender IsNot btn_Save Then Throw
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
