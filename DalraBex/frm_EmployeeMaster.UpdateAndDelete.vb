Imports System
Imports System.Data
Imports System.Data.OleDb
Imports BCLWeldaRo
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client


Partial Public Class frm_EmployeeMaster
    Inherits System.Windows.Forms.Form


#Region "Global Declarations"

#End Region

#Region "Update function"
    'Function to add/update employee data in employee master and other tables
    Public Function UpdateEmployee() As Boolean
        Using objEmp = New BCLCommonMaster(G_ConString, "EMPMST", strDatabaseType, 1)


            Get_Master_Id()
            intCompId = intCompId


            If ddl_ShiftEmp.Items.Count > 0 Then
                intShiftID = ddl_ShiftEmp.SelectedItem.Col2
            Else
                intShiftID = 1
            End If


            objDataSet = objEmp.GetNewMasterDS

            'Collecting the  employee data in row of data table to call "UpdateMaster" function
            Dim dr As DataRow
            dr = objDataSet.Tables("Master_info").NewRow

            dr("employee_id") = intMaxEmpId
            dr("employee_code") = Trim(txt_EmpId.Text.Trim)
            dr("employee_fname") = Trim(txt_EmpFName.Text)
            dr("employee_lname") = Trim(txt_EmpLName.Text)
            dr("gender") = Trim(ddl_Gender.Text)
            dr("comp_id") = intCompId
            dr("branch_id") = intBranchId
            dr("department_id") = intDepartmentId
            dr("designation_id") = intDesignationId
            dr("grade_id") = intGradeId
            dr("category_id") = intCategoryId
            dr("birth_date") = dtp_DOB.Value.Date
            dr("join_date") = dtp_DOJ.Value.Date
            dr("confirm_date") = dtp_DOC.Value.Date
            dr("resig_date") = dtp_ResignDate.Value.Date
            dr("left_date") = dtp_Left.Value.Date
            dr("retire_date") = dtp_Retired.Value.Date
            dr("birth_Place") = Trim(txt_BirthPlace.Text)
            dr("card_no") = Val(Trim(txt_CardNo.Text))

            dr("EmployeeRFIDNumber") = ""
            dr("employment_type") = ddl_EmploymentType.Text.Trim
            dr("EmployeeDevicePassword") = ""
            dr("EmployeeDeviceGroup") = ""

            dr("father_fname") = Trim(txt_FathFName.Text)
            dr("father_lname") = Trim(txt_FathLName.Text)
            dr("monther_fname") = Trim(txt_MothFName.Text)
            dr("monther_lname") = Trim(txt_MothLName.Text)
            dr("res_address1") = Trim(txt_ResAdd1.Text)
            dr("res_address2") = Trim(txt_ResAdd2.Text)
            dr("res_country_id") = IIf(IsNothing(intCountryId_Res) = True, -1, intCountryId_Res)
            dr("res_state_id") = IIf(IsNothing(intStateId_Res) = True, -1, intStateId_Res)
            dr("res_city_id") = IIf(IsNothing(intCityId_Res) = True, -1, intCityId_Res)
            dr("res_pincode") = Trim(txt_ResPincode.Text)
            dr("per_address1") = Trim(txt_PerAdd1.Text)
            dr("per_address2") = Trim(txt_PerAdd2.Text)
            dr("per_country_id") = IIf(IsNothing(intCountryId_Per) = True, -1, intCountryId_Per)
            dr("per_state_id") = IIf(IsNothing(intStateId_Per) = True, -1, intStateId_Per)
            dr("per_city_id") = IIf(IsNothing(intCityId_Per) = True, -1, intCityId_Per)
            dr("per_pincode") = Trim(txt_PerPincode.Text)
            dr("res_phone_no") = Trim(txt_Phone.Text)
            dr("res_mobile_no") = Trim(txt_MobileNo.Text)
            dr("email") = Trim(txt_Email.Text)
            dr("bloodgroup") = IIf(IsNothing(intBloodGrp_Id) = True, intDef_BloodGrp, intBloodGrp_Id)
            dr("physical_status") = Trim(ddl_PhysicalStatus.Text)
            dr("extension_no") = txt_ExtensionNo.Text.Trim
            dr("login_name") = Trim(txt_EmpId.Text)
            dr("login_password") = Trim(txt_EmpId.Text)
            dr("holiday_group") = IIf(IsNothing(intHolidayGroup) = True, intDef_Holiday, intHolidayGroup)
            dr("leave_group") = IIf(IsNothing(intLeaveGroup) = True, DBNull.Value, intLeaveGroup)
            dr("paygroup_id") = DBNull.Value
            dr("shift_groupid") = IIf(IsNothing(intShiftGroup) = True, intDef_ShiftGrp, intShiftGroup)
            dr("ot_alwd") = ddl_OTApply.Text.Trim
            dr("autoshift_alwd") = ddl_AutoShift.Text.Trim
            dr("ot_grp_id") = DBNull.Value
            dr("bonus_alwd") = ""
            dr("bonus_grp_id") = DBNull.Value
            dr("shift_roasterid") = IIf(IsNothing(intRosterID) = True, DBNull.Value, intRosterID)
            dr("marital_status") = ddl_MaritalStatus.Text
            dr("nationality") = IIf(IsNothing(intNationality_Id) = True, intDef_Nationality, intNationality_Id)
            dr("religion") = IIf(IsNothing(intReligion_Id) = True, intDef_Religion, intReligion_Id)
            dr("Social_Status") = IIf(IsNothing(intSocStatus_Id) = True, intDef_SocialStatus, intSocStatus_Id)
            dr("machine_no") = Trim(txt_MachineCode.Text)
            dr("bank_account") = Trim(txt_BankAC.Text)
            dr("bank_name") = Trim(txt_BankName.Text)
            dr("bank_branch_name") = Trim(txt_BankBranch.Text)
            dr("code_ifsc") = Trim(txt_IfscCode.Text)
            dr("reason_resign") = Trim(txt_ReasonResign.Text)
            dr("pf_alwd") = ""
            dr("pf_no") = ""
            dr("esi_alwd") = ""
            dr("esi_no") = ""
            dr("Marriage_Date") = dtp_Marriage.Value.Date
            dr("Emergency_No") = Trim(txt_EmergencyNo.Text)
            dr("spouse_fname") = Trim(txt_SpouFName.Text)
            dr("spouse_Lname") = Trim(txt_SpouLName.Text)
            dr("passport_no") = ""
            dr("passport_valid_dt") = "01/01/1900"
            dr("drive_licence_no") = Trim(txt_DrivingNo.Text)
            dr("drive_licence_date") = "01/01/1900"
            dr("drive_badge_Number") = ""
            dr("drive_badge_exp_date") = "01/01/1900"
            dr("Election_card_number") = ""
            dr("Emp_Height_cms") = 0
            dr("Emp_identy_mark") = ""
            dr("Emp_DoctorName") = ""
            dr("Emp_lwf_number") = ""
            dr("Total_child") = 0
            dr("Total_child_studying") = 0
            dr("shift_id") = IIf(IsNothing(intShiftID) = True, VariantType.Null, intShiftID)

            dr("is_active") = chk_EmpActive.Checked
            dr("allowed_location") = ""
            dr("mode_of_payment") = Trim(ddl_PayType.Text)

            dr("dev_admin") = strDevAdmin

            dr("aadhar_no") = Trim(txt_AadharNo.Text)
            dr("pan_no") = Trim(txt_PanNo.Text)

            objDataSet.Tables("Master_info").Rows.Add(dr)


            If objEmp.UpdateMaster(objDataSet, strDatabaseType) = False Then
                Throw New Exception("Update Employee Failed")
            Else
                UpdateEmployee = True
                ModGeneral.Transaction_log(intMaxEmpId, strCallType, m_Variable.strBtnName, Me.Name.ToString, "Success", "", objDataSet.Tables("Master_info"), Dt_SelectedEmployee, Nothing, strDatabaseType)

                If blnChangeMobEmail = True Then
                    Dim dt_ChangeMEmp As New DataTable, sqlqryz As String = "", sqlqry As String, sqlqry1 As String, sErrDesc As String
                    sqlqry1 = "select * from login_info where emp_id=" & intMaxEmpId.ToString & ""
                    Using objmaster = New BCLCommonMaster(G_ConString, "", strDatabaseType, 1)
                        objmaster.ExecuteQuery(sqlqry1, sErrDesc, dt_ChangeMEmp, strDatabaseType)
                    End Using

                    If dt_ChangeMEmp.Rows.Count > 0 Then
                        If MessageBox.Show("Do you wish to update mobile number and email in User Master for this employee", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            If txt_MobileNo.Text.Trim.Length > 0 And txt_Email.Text.Trim.Length = 0 Then
                                sqlqryz = " mobile_no='" & txt_MobileNo.Text.Trim.Replace("'", "''") & "' "
                            ElseIf txt_MobileNo.Text.Trim.Length = 0 And txt_Email.Text.Trim.Length > 0 Then
                                sqlqryz = " user_emailid='" & txt_Email.Text.Trim.Replace("'", "''") & "' "
                            ElseIf txt_MobileNo.Text.Trim.Length > 0 And txt_Email.Text.Trim.Length > 0 Then
                                sqlqryz = " mobile_no='" & txt_MobileNo.Text.Trim.Replace("'", "''") & "' , user_emailid='" & txt_Email.Text.Trim.Replace("'", "''") & "' "
                            End If
                            If sqlqryz.Length > 0 Then
                                sqlqry = "update login_info set " & sqlqryz & " where emp_id=" & intMaxEmpId.ToString & ""
                                Using objmaster = New BCLCommonMaster(G_ConString, "", strDatabaseType, 1)
                                    objmaster.Execute_DML_Qry(sqlqry, strDatabaseType)
                                End Using
                            End If
                        End If
                    End If
                End If

            End If
        End Using
    End Function
#End Region

#Region "Function for delete Employee "
    Public Function DeleteCompany(ByVal Emp_Id As Integer) As Boolean
        Try
            Return objEmp.DeleteMaster(Emp_Id, CDate("01/01/1900"), 0, strDatabaseType)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function
#End Region

#Region "Sample function for Combo box with MTGC combo box items"
    'This is a sample function to load data in MTGC combo box by user items
    Private Sub LoadComboBox_MtgcComboBoxItem()
        Dim i As Integer

        Dim arr(1) As MTGCComboBoxItem

        i = 0

        arr(0) = New MTGCComboBoxItem("Delhi", "", "", "")
        arr(1) = New MTGCComboBoxItem("Noida", "", "", "")

        ddl_Branch.SelectedIndex = -1
        ddl_Branch.Items.Clear()

        ddl_Branch.LoadingType = CustomComboBox.CaricamentoCombo.ByUserItem
        ddl_Branch.Items.AddRange(arr)


    End Sub
#End Region

End Class
