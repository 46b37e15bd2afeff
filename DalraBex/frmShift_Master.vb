Imports BCLWeldaRo
''' <summary>
''' One shift (shift_master, BCLCommonMaster key SHIFTMASTER): its start and end time, the minutes
''' it lasts and is expected, its breaks and whether it is a day or night shift. Opened from
''' UserControlMain and as the wizard's shift page (MODIFY of shift 1).
''' </summary>
Public Class frmShift_Master
    Dim strMode As String
    Dim intShiftId As Integer
    Dim Dt_SelectedRecord As DataTable
    Dim strDbType As String
    Dim blnStored As Boolean


    Public Sub New(ByVal strMode As String, ByVal Dt_Selected_Record As DataTable, ByVal intMst_Id As Integer, Optional ByVal strDatabaseType As String = "SQL")
        Me.strMode = strMode.ToUpper
        Dt_SelectedRecord = Dt_Selected_Record
        intShiftId = intMst_Id
        strDbType = strDatabaseType
        InitializeComponent()
    End Sub

    Private Sub frmShift_Master_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ddl_Status.Items.AddRange(New Object() {"Day Shift", "Night Shift"})
            txt_ExpMinute.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INTEGER_ONLY
            txt_Breaks.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INTEGER_ONLY
            If strMode = "NEW" Then
                Clear_Control(Me)
                dtp_Start.Value = Date.Today.AddHours(9)
                dtp_End.Value = Date.Today.AddHours(18)
                dtp_ApplyMonth.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
                ddl_Status.SelectedIndex = 0
            Else
                Fill_Data()
                If strMode = "VIEW" Then
                    Enable_False(Me)
                    btn_Save.Enabled = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Fill_Data()
        blnStored = False
        ddl_Status.SelectedIndex = 0
        If Dt_SelectedRecord Is Nothing Then Exit Sub
        Dim drRecord() As DataRow = Dt_SelectedRecord.Select("id=" & intShiftId.ToString)
        If drRecord.Length = 0 Then Exit Sub
        blnStored = True
        Dim dr As DataRow = drRecord(0)
        txt_Name.Text = dr("name").ToString
        txt_DispName.Text = dr("disp_name").ToString
        If Not IsDBNull(dr("shift_start")) Then dtp_Start.Value = Date.Today.Add(CDate(dr("shift_start")).TimeOfDay)
        If Not IsDBNull(dr("shift_end")) Then dtp_End.Value = Date.Today.Add(CDate(dr("shift_end")).TimeOfDay)
        If Not IsDBNull(dr("apply_month")) Then dtp_ApplyMonth.Value = CDate(dr("apply_month"))
        txt_ExpMinute.Text = dr("expected_minute").ToString
        txt_Breaks.Text = dr("totalbreak_no").ToString
        ddl_Status.SelectedIndex = If(dr("shift_status").ToString = "N", 1, 0)
    End Sub

    ''' <summary>The minutes from start to end; a shift ending at or before its start ends the next day.</summary>
    Private Function ShiftMinutes() As Integer
        Dim intMinutes As Integer = CInt((dtp_End.Value.TimeOfDay - dtp_Start.Value.TimeOfDay).TotalMinutes)
        If intMinutes <= 0 Then intMinutes += 24 * 60
        Return intMinutes
    End Function

    ''' <summary>True when the name is given and no other shift has it.</summary>
    Public Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
        If IsInvalidField(txt_Name, ep, "Shift Name is Required !", "Require!") = False Then
            Return False
        End If
        Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTMASTER", strDbType, intGlobalUserID)
            If objMaster.IsAlreadyMasterName(txt_Name.Text.Trim, If(strMode = "NEW", 0, intShiftId), 0, strDbType, Date.MinValue) Then
                MessageBox.Show("Please Check Shift Name....", "Duplicate Shift Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txt_Name.Focus()
                Return False
            End If
        End Using
        Return True
    End Function

    Public Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If sender Is btn_Save AndAlso CheckControl() = False Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTMASTER", strDbType, intGlobalUserID)
                Dim objDataSet As DataSet = objMaster.GetNewMasterDS
                Dim dr As DataRow = objDataSet.Tables("Master_info").NewRow
                If strMode = "NEW" Then intShiftId = objMaster.GetMaxMasterID(strDbType)
                dr("id") = intShiftId
                dr("name") = txt_Name.Text.Trim
                dr("disp_name") = If(txt_DispName.Text.Trim = "", txt_Name.Text.Trim, txt_DispName.Text.Trim)
                ' The times are kept on 1 January 1900, as the stored shifts 101 and 102 are.
                dr("shift_start") = New Date(1900, 1, 1).Add(dtp_Start.Value.TimeOfDay)
                dr("shift_end") = New Date(1900, 1, 1).Add(dtp_End.Value.TimeOfDay)
                dr("shift_minute") = ShiftMinutes()
                dr("expected_minute") = If(Val(txt_ExpMinute.Text) > 0, CInt(Val(txt_ExpMinute.Text)), ShiftMinutes())
                dr("totalbreak_no") = CInt(Val(txt_Breaks.Text))
                dr("apply_month") = New Date(dtp_ApplyMonth.Value.Year, dtp_ApplyMonth.Value.Month, 1)
                dr("shift_status") = If(ddl_Status.SelectedIndex = 1, "N", "D")
                objDataSet.Tables("Master_info").Rows.Add(dr)
                Dim blnSaved As Boolean
                If strMode = "NEW" Or Not blnStored Then
                    blnSaved = objMaster.AddMaster(objDataSet, strDbType)
                Else
                    blnSaved = objMaster.UpdateMaster(objDataSet, strDbType)
                End If
                If Not blnSaved Then Throw New Exception("Saving the shift failed")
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
