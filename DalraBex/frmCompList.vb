Imports System.Data.SqlClient

Imports system.IO
Public Class frmCompList


    ''' <summary>
    ''' Holds the DataSet from the most recent AddCompany, AddUser or UpdateCompany call. Each of
    ''' them replaces it, so it never carries data from one save to the next.
    ''' </summary>
    Dim objDataSet As DataSet
    Dim objCompanyDataSet As DataSet
    Dim objCompany As BCLWeldaRo.BCLCompany
    Dim objCreateDb As BCLWeldaRo.BCLCreateDatabase
    Dim objUser As BCLWeldaRo.BCLUser
    ''' <summary>
    ''' The ID written into the new company row. AddCompany sets it from LoadMaxCompanyID, and
    ''' UpdateCompany sets it to 1.
    ''' </summary>
    Dim intMaxCompId As Integer
    ''' <summary>
    ''' List of databases that Fill_Grid reads. Each row's first column is taken as the name of one
    ''' company database.
    ''' </summary>
    Dim Dt_Comapny As New System.Data.DataTable
    ''' <summary>
    ''' Progress window shown while Createtable builds the schema. Both the success path and the
    ''' error path close and dispose it.
    ''' </summary>
    Dim df As MyProgress
    ''' <summary>
    ''' Form mode flags. blnLoad is True while the grid is being filled, so CellEnter ignores those
    ''' events. blnNew and blnEdit choose which path btn_Save_Click takes, and at most one of them
    ''' is True after any button handler runs.
    ''' </summary>
    Dim blnLoad, blnNew, blnEdit, blnlogin As Boolean
    ''' <summary>
    ''' Returns True only when every check passes. Each Exit Function leaves the result at its
    ''' default, False, so the first failing field stops the rest. The order is: required fields,
    ''' then the password pair (only when creating a company), then the duplicate-name lookup.
    ''' </summary>
    Public Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink

        ' IsInvalidField returns False for a field that fails its check, and reports the problem
        ' through the ErrorProvider ep with the given texts.
        If IsInvalidField(txt_CompName, ep, "Company Name is Required !", "Require!") = False Then
            Exit Function
        ElseIf IsInvalidField(txt_Address1, ep, "Address is Required!", "Require!") = False Then
            Exit Function
        ElseIf IsInvalidField(txt_Phone, ep, "Phone No is Required !", "Require!") = False Then
            Exit Function
        ElseIf IsInvalidField(txt_Email, ep, "Email Id is Required !", "Require!") = False Then
            Exit Function
        ElseIf IsInvalidField(txt_LoginId, ep, "Login Id is Required !", "Require!") = False Then
            Exit Function
        End If
        ' Password fields are checked only in new mode. In edit mode they stay hidden, and an
        ' update never touches the user.
        If blnNew = True Then
            If IsInvalidField(txt_Password, ep, "Password is Required!", "Require!") = False Then
                Exit Function
            ElseIf txt_Password.Text.Trim <> txt_CofirmPassword.Text.Trim Then
                MessageBox.Show("Please Check Password....", "Confirm Password", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txt_Password.Focus()
                Exit Function

            End If
        End If
        ' The duplicate-name check runs last, so it reaches the database only after all local
        ' checks have passed.
        If IsAlreadyExistCompanyName(txt_CompName.Text.Trim, txt_CompCode.Text.Trim) = True Then
            MessageBox.Show("Please Check Company Name....", "Duplicate Company Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_CompName.Focus()
            Exit Function
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Opens its own BCLCompany on G_ConString and returns GetMaxCompanyID unchanged as the next
    ''' ID. A failure is shown to the user and then rethrown, so callers still see the exception.
    ''' </summary>
    Public Function LoadMaxCompanyID() As Integer
        Using objCompany As New BCLWeldaRo.BCLCompany(m_Variable.G_ConString, "SQL", 1)
            Try
                Return objCompany.GetMaxCompanyID("SQL")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
                Throw
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Creates a SQL Server database named after the company code box. btn_Save_Click runs this
    ''' first, before Createtable switches to that database.
    ''' </summary>
    Private Sub CreateDatabase()


        Using objCreateDb As New BCLWeldaRo.BCLCreateDatabase(m_Variable.G_ConString, "SQL")
            Try

                Dim StrQry As String

                ' The code is wrapped in square brackets, and any "]" inside it is doubled so the
                ' name stays one bracketed identifier. For example, "A]B" becomes "create database
                ' [A]]B]".
                StrQry = "create database [" & txt_CompCode.Text.Replace("]", "]]") & "]"
                objCreateDb.ExecuteQry(StrQry, "SQL")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
                Throw
            End Try
        End Using

    End Sub
    ''' <summary>
    ''' Switches the global database to the new company code and then runs a fixed list of CREATE
    ''' TABLE statements. Each statement is wrapped in "if not exists" on sysobjects, so running it
    ''' again skips tables that already exist.
    ''' </summary>
    Private Sub Createtable()
        Try

            df = New MyProgress
            df.show_data("Please Wait ...Loading")

            ' The database name must be set before CheckSqlDatabaseConnection is called. The
            ' BCLCreateDatabase objects in the loop are built from G_ConString only after this
            ' point.
            m_Variable.G_strDatabaseNm = txt_CompCode.Text
            CheckSqlDatabaseConnection()

            Dim alstring As New ArrayList
            alstring.Add("if not exists (select * from sysobjects where name='company_detail') " & _
                    "begin " & _
                    "create table [dbo].[company_detail] ( " & _
                    "[id] int  NOT NULL, [code] nvarchar(15) NOT NULL, [company_nm] nvarchar(100) NOT NULL, [addressL1] nvarchar(100) NOT NULL, [addressL2] nvarchar(100) NULL, [country_nm] nvarchar(100) NULL, [state_nm] nvarchar(50) NULL, [city_nm] nvarchar(50) NULL, [pin_code] nvarchar(20) NULL, [phone_no] nvarchar(50) NULL, [email_id] nvarchar(100) NULL, [website] nvarchar(100) NULL, [company_logo] image, PRIMARY KEY CLUSTERED ( [id] ASC ) ON [PRIMARY] ) " & _
                    "end")

            alstring.Add("if not exists (select * from sysobjects where name='Login_info') " & _
                    "begin " & _
                    "create table [dbo].[Login_info] ( " & _
                    "[id] int NOT NULL, [login_name] nvarchar(50) NOT NULL, [user_password] nvarchar(50) NOT NULL, [login_type] nvarchar(50) NULL,[permission_id] int NULL, PRIMARY KEY CLUSTERED ( [id] ASC ) ON [PRIMARY] ) " & _
                    "end")

            ' country_state_city and emp_common_master are added before branch_master and
            ' employees. Their id columns are the targets of foreign keys declared later in the
            ' list.
            alstring.Add("if not exists (select * from sysobjects where name='country_state_city') " & _
                    "begin " & _
                    "CREATE TABLE [dbo].[country_state_city]( " & _
                    "[id] [int] NOT NULL, [name] [nvarchar](100) NOT NULL, [parent_id] [int] NOT NULL, [tag_type] [nvarchar] NOT NULL, [pin_code] [nvarchar] NULL, [std_code] [nvarchar](20) NULL, [remarks] [nvarchar](200) NULL, " & _
                    "PRIMARY KEY CLUSTERED ( [id] ASC )  on [PRIMARY] ) " & _
                    "end")

            alstring.Add("if not exists (select * from sysobjects where name='emp_common_master') " & _
                    "begin " & _
                    " CREATE TABLE [dbo].[emp_common_master] ( [id] [int] NOT NULL,[name] [nvarchar](100) NOT NULL, [tag_type] [nvarchar] (20) NOT NULL, [ot_apply] [bit] NULL, [comp_leave] [bit] NULL,remarks nvarchar(200) NULL, " & _
                    "PRIMARY KEY CLUSTERED ( [id] ASC ) ON [PRIMARY] ) " & _
                    "end")

            ' branch_master must exist before employees, because employees.branch_id references
            ' branch_master(id).
            alstring.Add("if not exists (select * from sysobjects where name='branch_master') " & _
                   "begin " & _
                   "CREATE TABLE [dbo].[branch_master] ( [id] [int] NOT NULL, [name] [nvarchar] (100) not null, [addressL1] [nvarchar](100) NULL, [addressL2] [nvarchar](100) NULL, [country_id] [int] NULL, [state_id] [int] NULL, [city_id] [int] NULL, [pin_code] [nvarchar](20) NULL, [branch_phoneno] [nvarchar](50) NULL, [branch_mobileno] [nvarchar](50) NULL, [branch_email] [nvarchar](100) NULL, [remarks] [nvarchar](200) NULL, [auto_series] [nvarchar](3) NULL, [prefix] [nvarchar](10) NULL, [suffix] [nvarchar](10) NULL, [start_no] [int] NULL, [numeric_width] [int] NULL, [pad_char] [nvarchar](1) NULL, PRIMARY KEY (id), CONSTRAINT fk_country_id FOREIGN KEY (country_id) REFERENCES country_state_city(id), CONSTRAINT fk_state_id FOREIGN KEY (state_id) REFERENCES country_state_city(id), CONSTRAINT fk_city_id FOREIGN KEY (city_id) REFERENCES country_state_city(id) ) " & _
                   "end")

            alstring.Add("if not exists (select * from sysobjects where name='employees') " & _
                    "begin " & _
                    "CREATE TABLE [dbo].[employees] ( [employee_id] [int] NOT NULL, [employee_code] [nvarchar](50) NOT NULL, [employee_fname] [nvarchar](50) NOT NULL, [employee_lname] [nvarchar](50)  NULL, [gender] [nvarchar](10) NOT NULL, [comp_id] [int] NULL, [branch_id] [int] NULL,[department_id] [int] NULL, [designation_id] [int] NULL, [grade_id] [int] NULL, [category_id] [int] NULL, [birth_date] [datetime] NULL, [join_date] [datetime] NULL, [confirm_date] [datetime] NULL, [resig_date] [datetime] NULL, [left_date] [datetime] NULL, [retire_date] [datetime] NULL, [birth_Place] [nvarchar](50)  NULL, [card_no] [nvarchar](50) NULL, [EmployeeRFIDNumber] [nvarchar](100) NULL, [employment_type] [nvarchar](50)  NULL, [EmployeeDevicePassword] [nvarchar](50)  NULL, [EmployeeDeviceGroup] [nvarchar](100) NULL, [father_fname] [nvarchar](50)  NULL, [father_lname] [nvarchar](50)  NULL, [monther_fname] [nvarchar](50)  NULL, [monther_lname] [nvarchar](50)  NULL, [res_address1] [nvarchar](100)  NULL, [res_address2] [nvarchar](100)  NULL, [res_country_id] [int] NULL, [res_state_id] [int] NULL, [res_city_id] [int] NULL, [res_pincode] [varchar](20)  NULL, [per_address1] [nvarchar](100)  NULL, [per_address2] [nvarchar](100)  NULL, [per_country_id] [int] NULL, [per_state_id] [int] NULL, [per_city_id] [int] NULL, [per_pincode] [nvarchar](20)  NULL, [res_phone_no] [nvarchar](50)  NULL, [res_mobile_no] [nvarchar](50)  NULL, [email] [nvarchar](100)  NULL, [bloodgroup] [int] NULL, [physical_status] [nvarchar](30)  NULL, [extension_no] [nvarchar](20)  NULL, [login_name] [nvarchar](50)  NULL, [login_password] [nvarchar] (50)  NULL, [holiday_group] [int] NULL, [leave_group] [int] NULL, [paygroup_id] [int] NULL, [shift_groupid] [int] NULL, [ot_alwd] [nvarchar](3)  NULL, [ot_grp_id] [int] NULL, [bonus_alwd] [nvarchar](3)  NULL, [bonus_grp_id] [int] NULL, [shift_roasterid] [int] NULL, [marital_status] [nvarchar](30)  NULL, [nationality] [int] NULL, [religion] [int] NULL, [Social_Status] [int] NULL, [machine_no] [nvarchar](50)  NULL, [bank_account] [nvarchar](50)  NULL, [bank_name] [nvarchar](50)  NULL, [bank_branch_name] [nvarchar](100)  NULL, [code_ifsc] [nvarchar](30)  NULL, [reason_resign] [nvarchar](100)  NULL, [pf_alwd] [nvarchar](3)  NULL, [pf_no] [nvarchar] (30)  NULL, [esi_alwd] [nvarchar](3)  NULL, [esi_no] [nvarchar](30)  NULL, [Marriage_Date] [datetime] NULL, [Emergency_No] [nvarchar](50)  NULL, [spouse_fname] [nvarchar](50)  NULL, [spouse_Lname] [nvarchar](50)  NULL, [passport_no] [nvarchar](30)  NULL, [passport_valid_dt] [datetime] NULL, [drive_licence_no] [nvarchar](50) NULL, [drive_licence_date] [datetime] NULL, [drive_badge_Number] [nvarchar](50)  NULL, [drive_badge_exp_date] [datetime] NULL, [Election_card_number] [nvarchar](50) NULL, [Emp_Height_cms] [decimal](10, 2) NULL, [Emp_identy_mark] [varchar](50)  NULL, [Emp_DoctorName] [nvarchar](50)  NULL, [Emp_lwf_number] [nvarchar](30)  NULL, [Total_child] [int] NULL, [Total_child_studying] [int] NULL, PRIMARY KEY (employee_id),CONSTRAINT fk_emp_rescountry_id FOREIGN KEY (res_country_id) REFERENCES country_state_city(id), CONSTRAINT fk_emp_resstate_id FOREIGN KEY (res_state_id) REFERENCES country_state_city(id), CONSTRAINT fk_emp_rescity_id FOREIGN KEY (res_city_id) REFERENCES country_state_city(id), CONSTRAINT fk_emp_percountry_id FOREIGN KEY (per_country_id) REFERENCES country_state_city(id),CONSTRAINT fk_emp_perstate_id FOREIGN KEY (per_state_id) REFERENCES country_state_city(id), CONSTRAINT fk_emp_percity_id FOREIGN KEY (per_city_id) REFERENCES country_state_city(id), CONSTRAINT fk_emp_branch_id FOREIGN KEY (branch_id) REFERENCES branch_master(id), CONSTRAINT fk_emp_department_id FOREIGN KEY (department_id) REFERENCES emp_common_master(id), CONSTRAINT fk_emp_designation_id FOREIGN KEY (designation_id) REFERENCES emp_common_master(id), CONSTRAINT fk_emp_grade_id FOREIGN KEY (grade_id) REFERENCES emp_common_master(id), CONSTRAINT fk_emp_bloodgroup FOREIGN KEY (bloodgroup) REFERENCES emp_common_master(id), CONSTRAINT fk_emp_nationality FOREIGN KEY (nationality) REFERENCES emp_common_master(id), CONSTRAINT fk_emp_religion FOREIGN KEY (religion) REFERENCES emp_common_master(id), CONSTRAINT fk_emp_Social_Status FOREIGN KEY (Social_Status) REFERENCES emp_common_master(id) ) " & _
                    "end")

            ' The statements run in list order. Each one gets a fresh BCLCreateDatabase, and the
            ' first failure stops the loop.
            For i As Integer = 0 To alstring.Count - 1
                Dim str As String = CStr(alstring(i))
                Using objCreateDb As New BCLWeldaRo.BCLCreateDatabase(m_Variable.G_ConString, "SQL")
                    Try
                        objCreateDb.ExecuteQry(str, "SQL")
                    Catch ex As Exception

                        ' The inner handler shows the error and rethrows it. The outer handler
                        ' below closes the progress window and shows the message again before
                        ' rethrowing it to btn_Save_Click.
                        MessageBox.Show(ex.Message.ToString)
                        Throw
                    End Try
                End Using
            Next

            df.Close()
            df.Dispose()

        Catch ex As Exception
            df.Close()
            df.Dispose()
            MsgBox(ex.Message)
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Builds a single company row from the trimmed text boxes and hands it to
    ''' BCLCompany.AddCompany. A False result becomes an exception, so in practice the function
    ''' returns True or throws.
    ''' </summary>
    Public Function AddCompany() As Boolean
        Using objCompany As New BCLWeldaRo.BCLCompany(m_Variable.G_ConString, "SQL", 1)
            objDataSet = objCompany.GetNewCompanyDS
            Dim objDataRow As DataRow = objDataSet.Tables("Company").NewRow
            ' The ID is read here, after Createtable has pointed the global database at the new
            ' company's database.
            intMaxCompId = LoadMaxCompanyID()
            objDataRow("ID") = intMaxCompId
            objDataRow("Code") = Trim(txt_CompCode.Text)
            objDataRow("company_nm") = Trim(txt_CompName.Text)
            objDataRow("addressL1") = Trim(txt_Address1.Text)
            objDataRow("addressL2") = Trim(txt_Address2.Text)
            objDataRow("country_nm") = Trim(txt_Country.Text)
            objDataRow("state_nm") = Trim(txt_State.Text)
            objDataRow("city_nm") = Trim(txt_City.Text)
            objDataRow("pin_code") = Trim(txt_Pin.Text)
            objDataRow("phone_no") = Trim(txt_Phone.Text)
            objDataRow("email_id") = Trim(txt_Email.Text)
            objDataRow("website") = Trim(txt_web.Text)
            objDataSet.Tables("Company").Rows.Add(objDataRow)
            If objCompany.AddCompany(objDataSet, "SQL") = False Then
                Throw New Exception("Insert Company Failed")
            Else
                Return True
            End If
        End Using
    End Function
    ''' <summary>
    ''' Writes the administrator login for the company's database. The password is passed through
    ''' EncDec.EncryptData before it is stored, and the login type is fixed as "admin" with
    ''' permission_id 0.
    ''' </summary>
    Public Function AddUser() As Boolean
        Using objUser As New BCLWeldaRo.BCLUser(m_Variable.G_ConString, "SQL")
            ' The schema's first administrator (user 1) gives way to the one typed here.
            objUser.DeleteUser(1, "SQL")

            objDataSet = objUser.GetUser_Info("SQL")
            Dim objDataRow As DataRow = objDataSet.Tables("Users_info").NewRow

            ' The ID is always 1, which matches the user deleted just above. Saving a new company
            ' therefore leaves exactly one row with that ID.
            objDataRow("id") = 1
            ' In new mode, btn_New_Click fills this box with "Administrator" and locks it, so that
            ' is the login name stored.
            objDataRow("login_name") = Trim(txt_LoginId.Text.Trim)
            objDataRow("user_password") = EncDec.EncryptData(Trim(txt_Password.Text.Trim))
            objDataRow("login_type") = "admin"
            objDataRow("permission_id") = 0

            objDataSet.Tables("Users_info").Rows.Add(objDataRow)

            If objUser.AddUser(objDataSet, "SQL") = False Then
                Throw New Exception("Insert User Failed")
            Else
                Return True
            End If
        End Using
    End Function
    ''' <summary>
    ''' Builds a fresh company row from the text boxes and sends it to BCLCompany.UpdateCompany. The
    ''' target database is the one btn_Modify_Click selected, and a False result is turned into an
    ''' exception.
    ''' </summary>
    Public Function UpdateCompany() As Boolean
        Using objCompany As New BCLWeldaRo.BCLCompany(m_Variable.G_ConString, "SQL", 1)
            objDataSet = objCompany.GetNewCompanyDS
            Dim objDataRow As DataRow = objDataSet.Tables("Company").NewRow
            ' The ID is fixed at 1 instead of being looked up with LoadMaxCompanyID.
            intMaxCompId = 1
            objDataRow("ID") = intMaxCompId
            objDataRow("Code") = Trim(txt_CompCode.Text)
            objDataRow("company_nm") = Trim(txt_CompName.Text)
            objDataRow("addressL1") = Trim(txt_Address1.Text)
            objDataRow("addressL2") = Trim(txt_Address2.Text)
            objDataRow("country_nm") = Trim(txt_Country.Text)
            objDataRow("state_nm") = Trim(txt_State.Text)
            objDataRow("city_nm") = Trim(txt_City.Text)
            objDataRow("pin_code") = Trim(txt_Pin.Text)
            objDataRow("phone_no") = Trim(txt_Phone.Text)
            objDataRow("email_id") = Trim(txt_Email.Text)
            objDataRow("website") = Trim(txt_web.Text)
            objDataSet.Tables("Company").Rows.Add(objDataRow)
            If objCompany.UpdateCompany(objDataSet, "SQL") = False Then
                Throw New Exception("Update Company Failed")
            Else
                Return True
            End If
        End Using
    End Function
    ''' <summary>
    ''' Deletes the company by numeric ID, converted to a string for BCLCompany. Any failure is
    ''' rethrown as a new Exception that keeps the message and the inner exception.
    ''' </summary>
    Public Function DeleteCompany(ByVal Company_ID As Integer) As Boolean
        Try
            Using objCompany As New BCLWeldaRo.BCLCompany(m_Variable.G_ConString, "SQL", 1)
                Return objCompany.DeleteCompany(CStr(Company_ID), "SQL")
            End Using
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    ''' <summary>
    ''' The answer comes straight from BCLCompany.IsAlreadyExistCompanyname. It is given the trimmed
    ''' company name and code text boxes, not the parameters.
    ''' </summary>
    Public Function IsAlreadyExistCompanyName(ByVal CompanyNm As String, ByVal strcompcode As String) As Boolean
        Using objCompany As New BCLWeldaRo.BCLCompany(m_Variable.G_ConString, "SQL", 1)
            Return objCompany.IsAlreadyExistCompanyname(txt_CompName.Text.Trim, txt_CompCode.Text.Trim, "SQL")
        End Using
    End Function

    ''' <summary>
    ''' Starts the form in browse mode. The grid is filled while blnLoad is True, the password
    ''' fields are hidden, and then focus moves to the grid.
    ''' </summary>
    Private Sub frmCompList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnLoad = True
            blnNew = False
            blnEdit = False
            ' EnbButton_GridMst sets the button states for browse mode. btn_Exit_Click and
            ' btn_Save_Click pass the same arguments when they return to browse mode.
            EnbButton_GridMst(Me, 1, 1, 1, 0, 1)
            Enable_False(Me)
            Fill_Grid()
            lblPassword.Visible = False
            lblconfirm.Visible = False
            txt_Password.Visible = False
            txt_CofirmPassword.Visible = False

            blnLoad = False
            dgvComList.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch. It gets the list of databases, then visits each one and
    ''' keeps only the first company detail row found there.
    ''' </summary>
    Private Sub Fill_Grid()
        Try
            blnLoad = True
            Dim dt As New DataTable
            Dim dr As DataRow
            Dim DtCompdtl As New DataTable
            Using objCreateDtb As New BCLWeldaRo.BCLCreateDatabase(m_Variable.G_ConString, "SQL")
                Try
                    Dt_Comapny = New DataTable
                    ' The database list comes from GetDatabaseName, called with "DalraBex_Att".
                    ' Each row's first column is treated as a database name.
                    Dt_Comapny = objCreateDtb.GetDatabaseName("SQL", "DalraBex_Att").Tables("Dbase")
                    ' Each pass points the global database name at one listed database. After the
                    ' loop it is left pointing at the last one.
                    For i As Integer = 0 To Dt_Comapny.Rows.Count - 1
                        m_Variable.G_strDatabaseNm = CStr(Dt_Comapny.Rows(i)(0))
                        CheckSqlDatabaseConnection()
                        Using objCompany As New BCLWeldaRo.BCLCreateDatabase(m_Variable.G_ConString, "SQL")
                            DtCompdtl = objCompany.GetcompanyDtl().Tables("Compdtl")
                            If DtCompdtl.Rows.Count > 0 Then
                                ' The result table takes its columns from the first database that
                                ' returns any rows. If no database returns rows, dt stays empty
                                ' and has no columns.
                                If dt.Columns.Count = 0 Then
                                    dt = DtCompdtl.Clone
                                End If
                                ' Only row 0 is imported, so each database contributes at most one
                                ' grid row.
                                dr = DtCompdtl.Rows(0)
                                dt.ImportRow(dr)
                            End If
                        End Using
                    Next
                    dgvComList.DataSource = dt
                    ' All eleven columns are registered by name. CellEnter reads the address and
                    ' contact values back from these same column names.
                    dgvComList.CreateTextBox("code", "Code", 130, True, True)
                    dgvComList.CreateTextBox("company_nm", "Company Name", 100, True, True)
                    dgvComList.CreateTextBox("addressl1", "addressl1", 0, True, False)
                    dgvComList.CreateTextBox("addressl2", "addressl2", 0, True, False)
                    dgvComList.CreateTextBox("country_nm", "country_nm", 0, True, False)
                    dgvComList.CreateTextBox("state_nm", "state_nm", 0, True, False)
                    dgvComList.CreateTextBox("city_nm", "city_nm", 0, True, False)
                    dgvComList.CreateTextBox("pin_code", "pin_code", 0, True, False)
                    dgvComList.CreateTextBox("phone_no", "phone_no", 0, True, False)
                    dgvComList.CreateTextBox("email_id", "email_id", 0, True, False)
                    dgvComList.CreateTextBox("website", "website", 0, True, False)
                    dgvComList.MultiSelect = False
                    dgvComList.Columns("company_nm").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    dgvComList.DefaultCellStyle.BackColor = Color.Beige
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
            End Using
            blnLoad = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Switches to new-company mode. It clears and enables the inputs, shows the password pair,
    ''' fixes the login to "Administrator", locks the grid and the settings panel, and proposes the
    ''' next company code.
    ''' </summary>
    Private Sub btn_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_New.Click
        Try
            blnNew = True
            blnEdit = False
            EnbButton_GridMst(Me, 0, 0, 0, 1, 1)
            Clear_Control(Me)
            btn_Exit.Text = "&Cancel"
            Enable_true(Me)
            lblPassword.Visible = True
            lblconfirm.Visible = True
            txt_Password.Visible = True
            txt_CofirmPassword.Visible = True

            txt_LoginId.Text = "Administrator"
            txt_LoginId.Enabled = False
            txt_CompName.Focus()

            ' The grid is disabled so that CellEnter cannot overwrite the form while a new company
            ' is being typed.
            dgvComList.Enabled = False
            pnlSetting.Enabled = False
            Using obj As New BCLWeldaRo.BCLCreateDatabase(m_Variable.G_ConString, "SQL")
                Try
                    Dim CompKey As String
                    Dim value As Integer

                    ' GetLastDatabaseName supplies the latest code. An empty or blank result means
                    ' no company exists yet, and the first code is used.
                    CompKey = obj.GetLastDatabaseName()
                    If CompKey.Trim.Length = 0 Then
                        txt_CompCode.Text = "WeldaRo00001"
                    Else
                        ' "WeldaRo" is seven characters long, so characters 7 to 11 are the
                        ' five-digit counter. For example, "WeldaRo00012" gives 12, then 13, then
                        ' "WeldaRo00013". Once the counter passes 99999 it has six digits and
                        ' PadLeft adds nothing.
                        CompKey = CompKey.Substring(7, 5)
                        value = Convert.ToInt32(CompKey)
                        value = value + 1
                        txt_CompCode.Text = "WeldaRo" + value.ToString().PadLeft(5, Convert.ToChar("0"))
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The button's caption doubles as the mode flag. "&amp;Cancel" means an edit is in progress
    ''' and restores browse mode, while any other caption closes and disposes the form.
    ''' </summary>
    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        ' This comparison must match the caption set in btn_New_Click and btn_Modify_Click
        ' exactly, including the ampersand.
        If btn_Exit.Text = "&Cancel" Then
            btn_Exit.Text = "E&xit"
            EnbButton_GridMst(Me, 1, 1, 1, 0, 1)
            Enable_False(Me)
            txt_LoginId.Enabled = False
            lblPassword.Visible = False
            lblconfirm.Visible = False
            txt_Password.Visible = False
            txt_CofirmPassword.Visible = False
            pnlSetting.Enabled = True
            dgvComList.Enabled = True
            dgvComList.Focus()
            blnNew = False
            blnEdit = False
        Else
            Close() : Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Validates first, then runs the path chosen by the mode flags, then returns to browse mode
    ''' and refreshes the grid.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        If CheckControl() = False Then
            Exit Sub
        End If
        Try
            If blnNew = True Then
                Dim result As DialogResult = MessageBox.Show("Do You Wish To Create Company?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' New companies are built in a fixed order: the database, then its tables, then
                ' the company row, then the administrator. Each step needs the one before it, and
                ' any step that throws jumps to the Catch, skipping the rest and the browse-mode
                ' reset.
                If result = System.Windows.Forms.DialogResult.Yes Then
                    CreateDatabase()
                    Createtable()
                    If AddCompany() = True Then
                        If AddUser() = True Then MessageBox.Show("Successfully Saved!", "Company Saving", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        MessageBox.Show("Error Saving !", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Else
                    ' Answering No leaves the form in new mode with the inputs still filled in.
                    Exit Sub
                End If
            ElseIf blnEdit = True Then
                Dim result As DialogResult = MessageBox.Show("Do You Wish To Update Company Details?", "Confirm", MessageBoxButtons.YesNo)
                ' Answering No here falls through to the reset below, so the edit is dropped and
                ' the form returns to browse mode.
                If result = System.Windows.Forms.DialogResult.Yes Then
                    If UpdateCompany() Then
                        MessageBox.Show("Successfully Update!", "Company Updating")
                    Else
                        MessageBox.Show("Error Updating !", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
            EnbButton_GridMst(Me, 1, 1, 1, 0, 1)
            Enable_False(Me)
            btn_Exit.Text = "E&xit"
            ' Refilling the grid moves the global database name to the last listed database.
            Fill_Grid()
            lblPassword.Visible = False
            lblconfirm.Visible = False
            txt_Password.Visible = False
            txt_CofirmPassword.Visible = False
            pnlSetting.Enabled = True
            txt_LoginId.Enabled = False
            dgvComList.Focus()
            blnNew = False
            blnEdit = False

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the entered row into the text boxes. Events raised while blnLoad is True are ignored,
    ''' so filling the grid does not overwrite the form.
    ''' </summary>
    Private Sub dgvComList_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvComList.CellEnter
        Try
            If blnLoad = True Then : Exit Sub : End If
            ' IIf evaluates both branches. A DBNull cell becomes an empty string, and any other
            ' value is assigned as it is.
            txt_CompCode.Text = IIf(IsDBNull(dgvComList("code", e.RowIndex).Value) = True, "", dgvComList("code", e.RowIndex).Value)
            txt_CompName.Text = IIf(IsDBNull(dgvComList("company_nm", e.RowIndex).Value) = True, "", dgvComList("company_nm", e.RowIndex).Value)
            txt_Address1.Text = IIf(IsDBNull(dgvComList("addressl1", e.RowIndex).Value) = True, "", dgvComList("addressl1", e.RowIndex).Value)
            txt_Address2.Text = IIf(IsDBNull(dgvComList("addressl2", e.RowIndex).Value) = True, "", dgvComList("addressl2", e.RowIndex).Value)
            txt_Country.Text = IIf(IsDBNull(dgvComList("country_nm", e.RowIndex).Value) = True, "", dgvComList("country_nm", e.RowIndex).Value)
            txt_State.Text = IIf(IsDBNull(dgvComList("state_nm", e.RowIndex).Value) = True, "", dgvComList("state_nm", e.RowIndex).Value)
            txt_City.Text = IIf(IsDBNull(dgvComList("city_nm", e.RowIndex).Value) = True, "", dgvComList("city_nm", e.RowIndex).Value)
            txt_Pin.Text = IIf(IsDBNull(dgvComList("pin_code", e.RowIndex).Value) = True, "", dgvComList("pin_code", e.RowIndex).Value)
            txt_Phone.Text = IIf(IsDBNull(dgvComList("phone_no", e.RowIndex).Value) = True, "", dgvComList("phone_no", e.RowIndex).Value)
            txt_Email.Text = IIf(IsDBNull(dgvComList("email_id", e.RowIndex).Value) = True, "", dgvComList("email_id", e.RowIndex).Value)
            txt_web.Text = IIf(IsDBNull(dgvComList("website", e.RowIndex).Value) = True, "", dgvComList("website", e.RowIndex).Value)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub btn_Login_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Login.Click
        Try
            blnlogin = True
            If txt_CompCode.Text.Trim.Length > 0 Then

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the company named by the code box and then refreshes the grid.
    ''' </summary>
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Try
            Dim result As DialogResult = MessageBox.Show("Are you sure you want to Delete?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                ' The connection is moved to master before the delete. DeleteCompany then receives
                ' the company code, which is also the database name that CreateDatabase used.
                m_Variable.G_strDatabaseNm = "master"
                CheckSqlDatabaseConnection()
                Using objCompany As New BCLWeldaRo.BCLCompany(m_Variable.G_ConString, "SQL", 1)
                    objCompany.DeleteCompany(txt_CompCode.Text.Trim, "SQL")
                End Using
                Fill_Grid()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to edit mode for the company currently shown in the form. The global database is
    ''' pointed at that company's code, so UpdateCompany writes there.
    ''' </summary>
    Private Sub btn_Modify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Modify.Click
        Try
            blnNew = False
            blnEdit = True
            EnbButton_GridMst(Me, 0, 0, 0, 1, 1)
            btn_Exit.Text = "&Cancel"
            Enable_true(Me)
            m_Variable.G_strDatabaseNm = txt_CompCode.Text.Trim
            CheckSqlDatabaseConnection()
            ' The code box is locked because it names the database. Changing it would leave the
            ' update aimed at a different database from the one selected here.
            txt_CompCode.Enabled = False
            txt_LoginId.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the database settings dialog modally, passing False to its constructor.
    ''' </summary>
    Private Sub btn_DBsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DBsetting.Click
        Dim obj As New frmDdConfig(False)
        obj.ShowDialog()
    End Sub

    ''' <summary>
    ''' Waits by spinning in a loop. Application.DoEvents runs on each pass so the form keeps
    ''' handling messages, and the loop ends once DateAdd(interval, amount, start) falls behind Now.
    ''' For example, Delay(DateInterval.Second, 2) returns about two seconds after it is called.
    ''' </summary>
    Public Sub Delay(ByVal DateDelayInterval As DateInterval, ByVal DelayInterval As Double)
        Dim dtmStartTime As Date = Now

        Do While DateAdd(DateDelayInterval, DelayInterval, dtmStartTime) >= Now
            Application.DoEvents()
        Loop
    End Sub

End Class
