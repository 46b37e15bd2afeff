Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client
Imports System.Data.OleDb


Partial Public Class frm_EmployeeMaster
    Inherits System.Windows.Forms.Form


#Region "Variable Declaration"

#End Region

#Region "Controls"
#End Region

#Region "Add Employee Data to New RecordSet"
    Public Function AddEmployee() As Boolean
        'input: Employee Master Data on form
        'output: new dataset with employee master data
        'function: it takes data from form and added in new record

        Call Get_Master_Id()
        intCompId = intCompId  ' Temp assign
        Dim isAdded As Boolean

        Using objBCLMasters As New BCLWeldaRo.BCLCommonMaster(G_ConString, "EMPMST", strDatabaseType, 1L)

            objDataSet = objBCLMasters.GetNewMasterDS         ' get new schema of master
            Dim objNewRow As DataRow = objDataSet.Tables("Master_info").NewRow
            intMaxEmpId = LoadMaxEmpID()
            objNewRow("employee_id") = intMaxEmpId  ' should be internally assign
            objNewRow("employee_code") = Trim(txt_EmpId.Text.Trim)
            objNewRow("employee_fname") = Trim(txt_EmpFName.Text.Trim)
            objNewRow("employee_lname") = Trim(txt_EmpLName.Text.Trim)
            objNewRow("gender") = Trim(ddl_Gender.Text.Trim)
            objNewRow("comp_id") = intCompId.ToString
            objNewRow("branch_id") = intBranchId.ToString
            objNewRow("department_id") = intDepartmentId.ToString
            objNewRow("designation_id") = intDesignationId.ToString
            objNewRow("grade_id") = intGradeId.ToString
            objNewRow("category_id") = intCategoryId.ToString
            objNewRow("birth_date") = dtp_DOB.Value.Date
            objNewRow("join_date") = dtp_DOJ.Value.Date
            objNewRow("confirm_date") = dtp_DOC.Value.Date
            objNewRow("resig_date") = dtp_ResignDate.Value.Date
            objNewRow("left_date") = dtp_Left.Value.Date
            objNewRow("retire_date") = dtp_Retired.Value.Date
            objNewRow("birth_Place") = Trim(txt_BirthPlace.Text.Trim)
            objNewRow("card_no") = Val(Trim(txt_CardNo.Text.Trim))
            objNewRow("EmployeeRFIDNumber") = ""  ' RFID Number
            objNewRow("employment_type") = ddl_EmploymentType.Text.Trim
            objNewRow("EmployeeDevicePassword") = ""    ' extra data field added only for device
            objNewRow("EmployeeDeviceGroup") = ""       ' extra data field added only for device
            objNewRow("father_fname") = Trim(txt_FathFName.Text.Trim)
            objNewRow("father_lname") = Trim(txt_FathLName.Text.Trim)
            objNewRow("monther_fname") = Trim(txt_MothFName.Text.Trim)
            objNewRow("monther_lname") = Trim(txt_MothLName.Text.Trim)
            objNewRow("res_address1") = Trim(txt_ResAdd1.Text.Trim)
            objNewRow("res_address2") = Trim(txt_ResAdd2.Text.Trim)
            objNewRow("res_country_id") = IIf(intCountryId_Res = 0, -1, intCountryId_Res)
            objNewRow("res_state_id") = IIf(intStateId_Res = 0, -1, intStateId_Res)
            objNewRow("res_city_id") = IIf(intCityId_Res = 0, -1, intCityId_Res)
            objNewRow("res_pincode") = Trim(txt_ResPincode.Text.Trim)
            objNewRow("per_address1") = Trim(txt_PerAdd1.Text.Trim)
            objNewRow("per_address2") = Trim(txt_PerAdd2.Text.Trim)
            objNewRow("per_country_id") = IIf(intCountryId_Per = 0, -1, intCountryId_Per)
            objNewRow("per_state_id") = IIf(intStateId_Per = 0, -1, intStateId_Per)
            objNewRow("per_city_id") = IIf(intCityId_Per = 0, -1, intCityId_Per)
            objNewRow("per_pincode") = Trim(txt_PerPincode.Text.Trim)
            objNewRow("res_phone_no") = Trim(txt_Phone.Text.Trim)
            objNewRow("res_mobile_no") = Trim(txt_MobileNo.Text.Trim)
            objNewRow("email") = Trim(txt_Email.Text)
            objNewRow("bloodgroup") = IIf(intBloodGrp_Id = 0, intDef_BloodGrp, intBloodGrp_Id)
            objNewRow("physical_status") = "Good" 'Temp
            objNewRow("extension_no") = txt_ExtensionNo.Text.Trim
            objNewRow("login_name") = Trim(txt_EmpId.Text.Trim)
            objNewRow("login_password") = Trim(txt_EmpId.Text.Trim)
            objNewRow("holiday_group") = IIf(IsNothing(intHolidayGroup) = True, intDef_Holiday, intHolidayGroup)
            objNewRow("leave_group") = IIf(IsNothing(intLeaveGroup) = True, VariantType.Null, intLeaveGroup)
            objNewRow("paygroup_id") = DBNull.Value
            objNewRow("shift_groupid") = IIf(IsNothing(intShiftGroup) = True, intDef_ShiftGrp, intShiftGroup)
            objNewRow("ot_alwd") = ddl_OTApply.Text.Trim
            objNewRow("autoshift_alwd") = ddl_AutoShift.Text.Trim

            objNewRow("ot_grp_id") = DBNull.Value
            objNewRow("bonus_alwd") = ""
            objNewRow("bonus_grp_id") = DBNull.Value
            objNewRow("shift_roasterid") = IIf(IsNothing(intRosterID) = True, VariantType.Null, intRosterID)
            objNewRow("marital_status") = ddl_MaritalStatus.Text.Trim
            objNewRow("nationality") = IIf(intNationality_Id = 0, intDef_Nationality, intNationality_Id)
            objNewRow("religion") = IIf(intReligion_Id = 0, intDef_Religion, intReligion_Id)
            objNewRow("Social_Status") = IIf(intSocStatus_Id = 0, intDef_SocialStatus, intSocStatus_Id)
            objNewRow("machine_no") = "0"  ' Device Specific
            objNewRow("bank_account") = Trim(txt_BankAC.Text)
            objNewRow("bank_name") = Trim(txt_BankName.Text)
            objNewRow("bank_branch_name") = Trim(txt_BankBranch.Text)
            objNewRow("code_ifsc") = Trim(txt_IfscCode.Text)
            objNewRow("reason_resign") = Trim(txt_ReasonResign.Text)
            objNewRow("pf_alwd") = ""
            objNewRow("pf_no") = ""
            objNewRow("esi_alwd") = ""
            objNewRow("esi_no") = ""

            'NEW COLUMN ADD UPTO OUR REQUIREMENT

            objNewRow("Marriage_Date") = dtp_Marriage.Value.Date
            objNewRow("Emergency_No") = Trim(txt_EmergencyNo.Text)
            objNewRow("spouse_fname") = Trim(txt_SpouFName.Text)
            objNewRow("spouse_Lname") = Trim(txt_SpouLName.Text)

            objNewRow("passport_no") = ""
            objNewRow("passport_valid_dt") = "01/01/1900"
            objNewRow("drive_licence_no") = Trim(txt_DrivingNo.Text)
            objNewRow("drive_licence_date") = "01/01/1900"
            objNewRow("drive_badge_Number") = ""
            objNewRow("drive_badge_exp_date") = "01/01/1900"
            objNewRow("Election_card_number") = ""
            objNewRow("Emp_Height_cms") = 0
            objNewRow("Emp_identy_mark") = ""
            objNewRow("Emp_DoctorName") = ""
            objNewRow("Emp_lwf_number") = ""
            objNewRow("Total_child") = 0
            objNewRow("Total_child_studying") = 0
            objNewRow("shift_id") = intShiftID
            objNewRow("is_active") = 1
            objNewRow("allowed_location") = ""
            objNewRow("mode_of_payment") = Trim(ddl_PayType.Text)
            objNewRow("dev_admin") = "USER"
            objNewRow("aadhar_no") = Trim(txt_AadharNo.Text)
            objNewRow("pan_no") = Trim(txt_PanNo.Text)

            objDataSet.Tables("Master_info").Rows.Add(objNewRow)
            If objBCLMasters.AddMaster(objDataSet, strDatabaseType) = False Then
                Throw New Exception("Insert Employee Failed")
            End If
            isAdded = True
        End Using

        Return isAdded
    End Function

    Private Sub AddShift_Schedule()
        'input: rooster id
        'output: new shift schedule
        'function: search roster detail and fill coloumn of shift schedule

        Try
            Using objBCL As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SHIFT_SCHEDULE", strDatabaseType, 1L)
                objBCL.DeleteMaster(CInt(intMaxEmpId.ToString), Date.MinValue, intRosterID, strDatabaseType)
            End Using

            If ddl_ShiftRoster.SelectedIndex > 0 Then
                Using objBCLMaster As New BCLWeldaRo.BCLCommonMaster(G_ConString, "SHIFT_SCHEDULE", strDatabaseType, 1L)
                    objDataSet = objBCLMaster.GetNewMasterDS       ' get new schema of master
                    Dim objNewRow As DataRow = objDataSet.Tables("Master_info").NewRow

                    objNewRow("employee_id") = intMaxEmpId
                    objNewRow("roster_id") = IIf(IsNothing(intRosterID) = True, VariantType.Null, intRosterID)
                    objDataSet.Tables("Master_info").Rows.Add(objNewRow)


                    If objBCLMaster.AddMaster(objDataSet, strDatabaseType) = False Then
                        Throw New Exception("Insert Shift Schedule Failed")
                    End If

                End Using
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub

    Private Sub Get_Master_Id()
        'function: from text of combo box it search and get corresponding id
        Dim drNewArr() As DataRow
        Try
            If ddl_Company.Text.Length > 0 Then
                drNewArr = Dt_Company.Select("company_nm='" & ddl_Company.Text.Trim.Replace("'", "''") & "'")
                If drNewArr.Length > 0 Then
                    intCompId = Val(drNewArr(0).Item("id"))
                Else
                    intCompId = 0
                End If
            End If

            drNewArr = Dt_Branch.Select("name='" & ddl_Branch.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intBranchId = Val(drNewArr(0).Item("id"))
            Else
                intBranchId = 1
            End If

            drNewArr = Dt_Department.Select("name='" & ddl_Department.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intDepartmentId = Val(drNewArr(0).Item("id"))
            Else
                intDepartmentId = 1
            End If

            drNewArr = Dt_Desig.Select("name='" & ddl_Designation.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intDesignationId = Val(drNewArr(0).Item("id"))
            Else
                intDesignationId = 1
            End If

            drNewArr = Dt_Grade.Select("name='" & ddl_Grade.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intGradeId = Val(drNewArr(0).Item("id"))
            Else
                intGradeId = 1
            End If

            drNewArr = Dt_EmpGroup.Select("name='" & ddl_EmpGroup.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intCategoryId = Val(drNewArr(0).Item("id"))
            End If

            drNewArr = Dt_Religion.Select("name='" & ddl_Religion.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intReligion_Id = Val(drNewArr(0).Item("id"))
            End If

            drNewArr = Dt_Social_Status.Select("name='" & ddl_Social_Status.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intSocStatus_Id = Val(drNewArr(0).Item("id"))
            End If

            drNewArr = Dt_Nationality.Select("name='" & ddl_Natinality.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intNationality_Id = Val(drNewArr(0).Item("id"))
            End If

            drNewArr = Dt_BloodGrp.Select("name='" & ddl_Blood_Grp.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intBloodGrp_Id = Val(drNewArr(0).Item("id"))
            End If

            If ddl_ShiftRoster.SelectedIndex > 0 Then
                drNewArr = Dt_ShiftRoster.Select("name='" & ddl_ShiftRoster.Text.Trim.Replace("'", "''") & "'")
                If drNewArr.Length > 0 Then
                    intRosterID = Val(drNewArr(0).Item("id"))
                End If
            End If

            drNewArr = Dt_HolidayGroup.Select("group_name='" & ddl_HolidayGroup.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intHolidayGroup = Val(drNewArr(0).Item("id"))
            End If

            drNewArr = Dt_LeaveGroup.Select("group_name='" & ddl_LeaveGroup.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intLeaveGroup = Val(drNewArr(0).Item("id"))
            End If
            drNewArr = Dt_ShiftGroup.Select("name='" & ddl_ShiftGroup.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intShiftGroup = Val(drNewArr(0).Item("id"))
            End If

            drNewArr = Dt_ShiftMst.Select("name='" & ddl_ShiftEmp.Text.Trim.Replace("'", "''") & "'")
            If drNewArr.Length > 0 Then
                intShiftID = Val(drNewArr(0).Item("id"))
            End If

            drNewArr = Dt_CountryStateCity.Select("name='" & ddl_Country_Res.Text.Trim.Replace("'", "''") & "' and tag_type='COUNTRY'")
            If drNewArr.Length > 0 Then
                intCountryId_Res = Val(drNewArr(0).Item("id"))
            End If

            drNewArr = Dt_CountryStateCity.Select("name='" & ddl_Country_Per.Text.Trim.Replace("'", "''") & "' and tag_type='COUNTRY'")
            If drNewArr.Length > 0 Then
                intCountryId_Per = Val(drNewArr(0).Item("id"))
            End If

            If intCountryId_Per <> 0 Then
                drNewArr = Dt_CountryStateCity.Select("name='" & ddl_State_Per.Text.Trim.Replace("'", "''") & "' and parent_id=" & intCountryId_Per.ToString & "")
                If drNewArr.Length > 0 Then
                    intStateId_Per = Val(drNewArr(0).Item("id"))
                End If
                If intStateId_Per <> 0 Then
                    drNewArr = Dt_CountryStateCity.Select("name='" & ddl_City_Per.Text.Trim.Replace("'", "''") & "' and parent_id=" & intStateId_Per.ToString & "")
                    If drNewArr.Length > 0 Then
                        intCityId_Per = Val(drNewArr(0).Item("id"))
                    End If
                End If
            End If

            If intCountryId_Res <> 0 Then
                drNewArr = Dt_CountryStateCity.Select("name='" & ddl_State_Res.Text.Trim.Replace("'", "''") & "' and parent_id=" & intCountryId_Res.ToString & "")
                If drNewArr.Length > 0 Then
                    intStateId_Res = Val(drNewArr(0).Item("id"))
                End If
                If intStateId_Res <> 0 Then
                    drNewArr = Dt_CountryStateCity.Select("name='" & ddl_City_Res.Text.Trim.Replace("'", "''") & "' and parent_id=" & intStateId_Res.ToString & "")
                    If drNewArr.Length > 0 Then
                        intCityId_Res = Val(drNewArr(0).Item("id"))
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub
#End Region

End Class
