Imports BCLWeldaRo
''' <summary>
''' One employee group (category_master_tra, BCLCommonMaster key CATEGORY): its weekly offs, the
''' dates it applies from and one row for each attendance rule of category_rules, ticked when the
''' group applies it. Opened from UserControlMain and as the wizard's employee-group page.
''' </summary>
Public Class frm_CategoryMaster
    Dim strMode As String
    Dim strHeader As String
    Dim intCategoryId As Integer
    Dim Dt_SelectedRecord As DataTable
    Dim strNewName As String
    Dim Dt_Rules As DataTable
    Dim strDbType As String
    Dim blnStored As Boolean
    Dim strWeekDays() As String = {"None", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}


    Public Sub New(ByVal strMode As String, Optional ByVal strHeader As String = "", Optional ByVal intMst_Id As Integer = 0, Optional ByVal Dt_Selected_Record As DataTable = Nothing, Optional ByVal strName As String = "", Optional ByVal strDatabaseType As String = "SQL")
        Me.strMode = strMode.ToUpper
        Me.strHeader = If(strHeader = "", "Employee Group Master", strHeader)
        intCategoryId = intMst_Id
        Dt_SelectedRecord = Dt_Selected_Record
        strNewName = strName
        strDbType = strDatabaseType
        InitializeComponent()
    End Sub

    Private Sub frm_CategoryMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = strHeader
            lbl_Header.Text = strHeader
            ddl_WeeklyOff_I.Items.AddRange(strWeekDays)
            ddl_WeeklyOff_II.Items.AddRange(strWeekDays)
            Fill_Rules()
            If strMode = "NEW" Then
                Clear_Control(Me)
                txt_Name.Text = strNewName
                ddl_WeeklyOff_I.Text = "Sunday"
                ddl_WeeklyOff_II.Text = "None"
                dtp_Applicable.Value = New Date(Date.Today.Year, Date.Today.Month, 1)
                dtp_AttStart.Value = dtp_Applicable.Value
            Else
                Fill_Data()
                If strMode = "VIEW" Then
                    Enable_False(Me)
                    dgv_Rules.Enabled = False
                    btn_Save.Enabled = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>The attendance rules (category_rules), none ticked.</summary>
    Private Sub Fill_Rules()
        Using objDevice As New BCLDevice(G_ConString, 0, strDbType)
            Dt_Rules = objDevice.ExecuteProcedure("select 0 as applied,id,name,time_value,deduct_value from category_rules order by id", strDbType)
        End Using
        dgv_Rules.DataSource = Nothing
        dgv_Rules.AutoGenerateColumns = False
        dgv_Rules.DataSource = Dt_Rules
        dgv_Rules.CreateCheckBox("applied", "Apply", 50, False, True, False, False)
        dgv_Rules.CreateTextBox("name", "Rule", 300, True, True)
        dgv_Rules.CreateTextBox("time_value", "Time (Minutes)", 120, False, True)
        dgv_Rules.CreateTextBox("deduct_value", "Deduction", 120, False, True)
        dgv_Rules.CreateTextBox("id", "id", 0, True, False)
    End Sub

    Private Sub Fill_Data()
        blnStored = False
        If Dt_SelectedRecord Is Nothing Then Exit Sub
        Dim drRecord() As DataRow = Dt_SelectedRecord.Select("id=" & intCategoryId.ToString)
        If drRecord.Length = 0 Then Exit Sub
        blnStored = True
        Dim dr As DataRow = drRecord(0)
        txt_Name.Text = dr("name").ToString
        txt_Remarks.Text = dr("remarks").ToString
        If Not IsDBNull(dr("applicable_date")) Then dtp_Applicable.Value = CDate(dr("applicable_date"))
        If Not IsDBNull(dr("att_start_date")) Then dtp_AttStart.Value = CDate(dr("att_start_date"))
        ddl_WeeklyOff_I.Text = If(dr("first_weekly_off").ToString = "", "None", dr("first_weekly_off").ToString)
        ddl_WeeklyOff_II.Text = If(dr("second_weekly_off").ToString = "", "None", dr("second_weekly_off").ToString)
        ' Each stored row of the group carries one rule and whether it is applied.
        For Each drRule As DataRow In drRecord
            If IsDBNull(drRule("rule_id")) Then Continue For
            For Each drGrid As DataRow In Dt_Rules.Select("id=" & drRule("rule_id").ToString)
                drGrid("applied") = If(drRule("applied").ToString = "True" Or drRule("applied").ToString = "1", 1, 0)
                drGrid("time_value") = drRule("time_value")
                drGrid("deduct_value") = drRule("deduct_value")
            Next
        Next
    End Sub

    ''' <summary>True when the name is given and no other employee group has it.</summary>
    Public Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
        If IsInvalidField(txt_Name, ep, "Group Name is Required !", "Require!") = False Then
            Return False
        End If
        Using objMaster As New BCLCommonMaster(G_ConString, "CATEGORY", strDbType, intGlobalUserID)
            If objMaster.IsAlreadyMasterName(txt_Name.Text.Trim, If(strMode = "NEW", 0, intCategoryId), 0, strDbType, Date.MinValue) Then
                MessageBox.Show("Please Check Group Name....", "Duplicate Group Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txt_Name.Focus()
                Return False
            End If
        End Using
        Return True
    End Function

    ''' <summary>Writes the group as one row a rule (a single row when there are no rules).</summary>
    Public Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If sender Is btn_Save AndAlso CheckControl() = False Then Exit Sub
            dgv_Rules.EndEdit()
            Using objMaster As New BCLCommonMaster(G_ConString, "CATEGORY", strDbType, intGlobalUserID)
                Dim objDataSet As DataSet = objMaster.GetNewMasterDS
                Dim dt As DataTable = objDataSet.Tables("Master_info")
                If strMode = "NEW" Then intCategoryId = objMaster.GetMaxMasterID(strDbType)
                Dim intRules As Integer = Math.Max(Dt_Rules.Rows.Count, 1)
                For i As Integer = 0 To intRules - 1
                    Dim dr As DataRow = dt.NewRow
                    dr("id") = intCategoryId
                    dr("name") = txt_Name.Text.Trim
                    dr("applicable_date") = dtp_Applicable.Value.Date
                    dr("att_start_date") = dtp_AttStart.Value.Date
                    dr("first_weekly_off") = ddl_WeeklyOff_I.Text
                    dr("second_weekly_off") = ddl_WeeklyOff_II.Text
                    dr("remarks") = txt_Remarks.Text.Trim
                    If i < Dt_Rules.Rows.Count Then
                        Dim drRule As DataRow = Dt_Rules.Rows(i)
                        dr("rule_id") = drRule("id")
                        dr("rule_name") = drRule("name")
                        dr("time_value") = CInt(Val(drRule("time_value").ToString))
                        dr("deduct_value") = CInt(Val(drRule("deduct_value").ToString))
                        dr("applied") = (Val(drRule("applied").ToString) <> 0)
                    End If
                    dt.Rows.Add(dr)
                Next
                Dim blnSaved As Boolean
                If strMode = "NEW" Or Not blnStored Then
                    blnSaved = objMaster.AddMaster(objDataSet, strDbType)
                Else
                    blnSaved = objMaster.UpdateMaster(objDataSet, strDbType)
                End If
                If Not blnSaved Then Throw New Exception("Saving the employee group failed")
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
