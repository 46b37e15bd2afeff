' Lets the user pick users and the companies, branches, departments, designations and employee
' groups each of them may access, then stores one permission row for each user and checked item.
' The constructor records the mode, header, user id and database type. Load turns the mode into
' the blnNew and blnEdit flags and calls Fill_AllGrid, which fills six checkbox grids either from
' the full master lists or from one user's saved permissions. Save runs Validation in new mode,
' then AddUserPermission expands the checked rows into a DataTable, deletes the old set in edit
' mode and bulk-inserts the result. Each grid has a search box that filters against a snapshot
' copy of its table, driven by key presses and by the column last entered.
Imports BCLWeldaRo
Public Class frm_UserPemission
    ''' <summary>
    ''' Mode flags are set only in Load: NEW sets blnNew, while MODIFY and VIEW set blnEdit.
    ''' Fill_AllGrid, btn_Save_Click and AddUserPermission branch on them, and at most one of them
    ''' is True.
    ''' </summary>
    Dim blnNew As Boolean
    Dim blnEdit As Boolean
    Dim strMode As String
    ''' <summary>
    ''' Mode text from the constructor. Load compares its upper-case form with NEW, MODIFY and VIEW.
    ''' Any other text leaves both flags False, so no grid is filled.
    ''' </summary>
    Dim _strType As String
    Dim _frmHeadder As String
    Dim strUserName As String
    ''' <summary>
    ''' Column name that every search box except the branch box filters on. It is set by whichever
    ''' grid's CellEnter handler ran last and stays Nothing until a cell is entered.
    ''' </summary>
    Dim strFieldNm As String
    ''' <summary>
    ''' The branch search has its own field. It starts at the branch grid's name column, so branch
    ''' filtering has a valid column before any branch cell is entered.
    ''' </summary>
    Dim strBranchFieldNm As String = "name"
    Dim strDbType As String
    ''' <summary>
    ''' Validation collects the checked user ids here as comma-terminated text; for ids 4 and 9 it
    ''' holds "4,9,". Only its length is tested, to detect that no user is checked.
    ''' </summary>
    Dim strBuildEmp As New System.Text.StringBuilder()
    Dim blnLoad As Boolean
    Dim blnAllChecked As Boolean
    Dim df As New MyProgress
    ''' <summary>
    ''' Loop counters are kept as fields and shared by the check-all handlers, Validation and
    ''' AddUserPermission. intRec also receives the row count returned by the bulk insert.
    ''' </summary>
    Dim intRowCheck, intRow, intRec As Integer
    Dim int_UserRow As Integer
    Dim intUserId As Integer
    Dim int_masterid As Integer
    ''' <summary>
    ''' User id passed to the constructor. Edit mode loads and deletes permissions by it. Validation
    ''' overwrites it with each checked user's id while it looks for an existing set.
    ''' </summary>
    Dim int_UserId As Integer
    ''' <summary>
    ''' Live tables bound to the grids. Validation sums their chk columns with Compute, so each
    ''' loaded table must carry a chk column.
    ''' </summary>
    Dim Dt_Company As New DataTable
    Dim Dt_Branch As New DataTable
    Dim Dt_Department As New DataTable
    Dim Dt_Designation As New DataTable
    Dim Dt_SelectedMaster As New DataTable
    Dim Dt_Grade As New DataTable
    Dim Dt_EmpList As New DataTable
    Dim Dt_ShiftGroup As New DataTable
    Dim Dt_ShiftMst As New DataTable
    Dim Dt_CompImage As New DataTable
    Dim Dt_Device As New DataTable
    Dim Dt_PrintOption As New DataTable
    Dim Dt_EmpGroup As New DataTable
    Dim Dt_User As New DataTable
    ''' <summary>
    ''' Copies of the live tables, taken right after loading. Each copy is handed to
    ''' Search_Master_TextChanged along with its live table.
    ''' </summary>
    Dim Dt_SearchCompany As New DataTable
    Dim Dt_SearchBranch As New DataTable
    Dim Dt_SearchDepartment As New DataTable
    Dim Dt_SearchDesignation As New DataTable
    Dim Dt_SearchGrade As New DataTable
    Dim Dt_SearchEmpgroup As New DataTable
    Dim Dt_SearchUser As New DataTable
    Dim Dt_SearchEmpList As New DataTable
    Dim Dt_SearchShiftGroup As New DataTable
    Dim Dt_SearchShiftMst As New DataTable
    ''' <summary>
    ''' Windows message and hit-test code. A left-button-down reported on the caption area makes
    ''' Windows start a move of the window.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2
    ''' <summary>
    ''' Win32 imports, used only by pnl_Header_MouseDown to let the user drag the form.
    ''' </summary>
    Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    ''' <summary>
    ''' Applies the mode chosen in the constructor: it sets the flags, fills the grids and, for view
    ''' mode, locks the controls. Any exception is shown as a message box.
    ''' </summary>
    Private Sub frm_UserPemission_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = _frmHeadder
            If _strType.ToUpper = "NEW" Then
                blnNew = True
                blnEdit = False
                ' New mode loads the full master lists with nothing saved yet, then applies
                ' Clear_Control to the form.
                Fill_AllGrid()
                Clear_Control(Me)
            ElseIf _strType.ToUpper = "MODIFY" Then
                blnNew = False
                blnEdit = True
                ' Modify loads the saved permissions for int_UserId and leaves every grid
                ' editable.
                Fill_AllGrid()
            ElseIf _strType.ToUpper = "VIEW" Then
                ' View uses the edit flag so the grids show the saved permissions. It then
                ' disables the grids, the check-all boxes and the save button.
                blnEdit = True
                blnNew = False
                Fill_AllGrid()
                Enable_False(Me)
                btn_Save.Enabled = False
            End If
            ' The border handlers are attached after the grids are filled. The Resize handler
            ' invalidates the form so BorderPaint redraws the frame at the new size.
            AddHandler Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Draws a one-pixel blue frame around the form. The name check limits drawing to the form's
    ''' own Paint event. Width and height are reduced by one because DrawRectangle puts the right
    ''' and bottom edges at x+width and y+height, which would otherwise fall outside the form.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim c As Control = CType(sender, Control)
        If c.Name = Me.Name Then
            Using p As New Pen(Color.Blue)
                e.Graphics.DrawRectangle(p, New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' This Invalidate overload has the EventHandler signature so it can be attached to Resize. It
    ''' forwards to the base repaint request.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub

    ''' <summary>
    ''' Designer constructor. It leaves the mode, header, user id and database type at their field
    ''' defaults.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Main constructor. Its values are stored before InitializeComponent and read later by Load,
    ''' Fill_AllGrid and AddUserPermission. intMst_Id is the user whose saved permissions are loaded
    ''' in modify and view mode. strDatabaseType selects the data-layer path, and SQL and ORACLE are
    ''' handled specially when saving.
    ''' </summary>
    Public Sub New(ByVal CallType As String, ByVal strType As String, ByVal frmHeaderName As String, Optional ByVal intMst_Id As Integer = 0, Optional ByVal Dt_Selected_Record As DataTable = Nothing, Optional ByVal strDatabaseType As String = "SQL")
        strMode = CallType
        _strType = strType
        _frmHeadder = frmHeaderName
        int_UserId = intMst_Id
        Dt_SelectedMaster = Dt_Selected_Record
        strDbType = strDatabaseType
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Closes the form and then disposes it. Any exception is shown as a message.
    ''' </summary>
    Private Sub btn_Exit_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Try
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the six grids in a fixed order: company, branch, department, designation, employee
    ''' group, user. Each block has its own Try, so a failed query shows its message and the next
    ''' grid still loads. New mode reads each full list through GetMaster from the Master_info
    ''' table. Edit mode calls the USERPERMISSION procedure with the grid's tag, today's date twice
    ''' and int_UserId, and reads the Attendance_info table.
    ''' </summary>
    Private Sub Fill_AllGrid()
        Try
            If blnNew = True Then

                Using Bcl As New BCLCommonMaster(G_ConString, "SELECT_COMPANY", strDbType, 1)
                    Dt_Company = Bcl.GetMaster(0, strDbType).Tables("Master_info")
                End Using
            ElseIf blnEdit = True Then

                Using Bcl As New BCLCommonMaster(G_ConString, "USERPERMISSION", strDbType, 1)
                    Dt_Company = Bcl.Execute_StoredProcedure("COMPANY", Date.Now.Date, Date.Now.Date, int_UserId, strDbType).Tables("Attendance_info")
                End Using
            End If
            ' The grid is unbound before the new table is bound, so every fill starts from an
            ' unbound grid.
            dgv_Company.DataSource = Nothing
            dgv_Company.DataSource = Dt_Company

            ' The chk and id column names must stay as they are, because the check-all handlers,
            ' Validation and AddUserPermission read cells by them.
            dgv_Company.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Company.CreateTextBox("company_nm", "Company Name", 100, True, True)
            dgv_Company.CreateTextBox("id", "id", 0, True, False)
            dgv_Company.Columns("company_nm").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Company.MultiSelect = False
            dgv_Company.AllowUserToResizeRows = False
            dgv_Company.ColumnHeadersHeight = 24
            dgv_Company.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            ' The snapshot for the company search box is taken after binding, so it holds the full
            ' loaded list.
            Dt_SearchCompany = Dt_Company.Copy()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            If blnNew = True Then

                Using Bcl As New BCLCommonMaster(G_ConString, "SELECT_BRANCH", strDbType, 1)
                    Dt_Branch = Bcl.GetMaster(0, strDbType).Tables("Master_info")
                End Using
            ElseIf blnEdit = True Then

                Using Bcl As New BCLCommonMaster(G_ConString, "USERPERMISSION", strDbType, 1)
                    Dt_Branch = Bcl.Execute_StoredProcedure("BRANCH", Date.Now.Date, Date.Now.Date, int_UserId, strDbType).Tables("Attendance_info")
                End Using
            End If
            dgv_Branch.DataSource = Nothing
            dgv_Branch.DataSource = Dt_Branch
            dgv_Branch.CreateCheckBox("chk", "", 30, False, True, False, False)
            ' The branch text column is named name, which matches the starting value of
            ' strBranchFieldNm.
            dgv_Branch.CreateTextBox("name", "Branch Name", 100, True, True)
            dgv_Branch.CreateTextBox("id", "id", 0, True, False)
            dgv_Branch.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Branch.MultiSelect = False
            dgv_Branch.AllowUserToResizeRows = False
            dgv_Branch.ColumnHeadersHeight = 24
            dgv_Branch.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            ' Branch snapshot, taken after binding like the company one, for the branch search
            ' box.
            Dt_SearchBranch = Dt_Branch.Copy()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            If blnNew = True Then
                Using Bcl As New BCLCommonMaster(G_ConString, "SELECT_DEPARTMENT", strDbType, 1)
                    Dt_Department = Bcl.GetMaster(0, strDbType).Tables("Master_info")
                End Using
            ElseIf blnEdit = True Then
                Using Bcl As New BCLCommonMaster(G_ConString, "USERPERMISSION", strDbType, 1)
                    Dt_Department = Bcl.Execute_StoredProcedure("DEPARTMENT", Date.Now.Date, Date.Now.Date, int_UserId, strDbType).Tables("Attendance_info")
                End Using
            End If
            dgv_Department.DataSource = Nothing
            dgv_Department.DataSource = Dt_Department
            dgv_Department.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Department.CreateTextBox("name", "Department Name", 100, True, True)
            dgv_Department.CreateTextBox("id", "id", 0, True, False)
            dgv_Department.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            dgv_Department.AllowUserToAddRows = False
            dgv_Department.MultiSelect = False
            dgv_Department.AllowUserToResizeRows = False
            dgv_Department.ColumnHeadersHeight = 24
            dgv_Department.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            ' Department snapshot for its search box.
            Dt_SearchDepartment = Dt_Department.Copy()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            If blnNew = True Then
                Using Bcl As New BCLCommonMaster(G_ConString, "SELECT_DESIGNATION", strDbType, 1)
                    Dt_Designation = Bcl.GetMaster(0, strDbType).Tables("Master_info")
                End Using
            ElseIf blnEdit = True Then
                Using Bcl As New BCLCommonMaster(G_ConString, "USERPERMISSION", strDbType, 1)
                    Dt_Designation = Bcl.Execute_StoredProcedure("DESIGNATION", Date.Now.Date, Date.Now.Date, int_UserId, strDbType).Tables("Attendance_info")
                End Using
            End If
            dgv_Designation.DataSource = Nothing
            dgv_Designation.DataSource = Dt_Designation
            dgv_Designation.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Designation.CreateTextBox("name", "Designation Name", 100, True, True)
            dgv_Designation.CreateTextBox("id", "id", 0, True, False)
            dgv_Designation.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Designation.AllowUserToAddRows = False
            dgv_Designation.MultiSelect = False
            dgv_Designation.AllowUserToResizeRows = False
            dgv_Designation.ColumnHeadersHeight = 24
            dgv_Designation.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchDesignation = Dt_Designation.Copy()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            If blnNew = True Then
                ' Employee groups come from the CATEGORY master query and procedure tag, and are
                ' shown in dgv_Category.
                Using Bcl As New BCLCommonMaster(G_ConString, "SELECT_CATEGORY", strDbType, 1)
                    Dt_EmpGroup = Bcl.GetMaster(0, strDbType).Tables("Master_info")
                End Using
            ElseIf blnEdit = True Then
                Using Bcl As New BCLCommonMaster(G_ConString, "USERPERMISSION", strDbType, 1)
                    Dt_EmpGroup = Bcl.Execute_StoredProcedure("CATEGORY", Date.Now.Date, Date.Now.Date, int_UserId, strDbType).Tables("Attendance_info")
                End Using
            End If
            dgv_Category.DataSource = Nothing
            dgv_Category.DataSource = Dt_EmpGroup
            dgv_Category.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_Category.CreateTextBox("name", "EmpGroup Name", 100, True, True)
            dgv_Category.CreateTextBox("id", "id", 0, True, False)
            dgv_Category.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Category.AllowUserToAddRows = False
            dgv_Category.MultiSelect = False
            dgv_Category.AllowUserToResizeRows = False
            dgv_Category.ColumnHeadersHeight = 24
            dgv_Category.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            Dt_SearchEmpgroup = Dt_EmpGroup.Copy()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            If blnNew = True Then
                ' Users are loaded last. In edit mode the USER tag with int_UserId fills the user
                ' grid.
                Using Bcl As New BCLCommonMaster(G_ConString, "SELECT_USER", strDbType, 1)
                    Dt_User = Bcl.GetMaster(0, strDbType).Tables("Master_info")
                End Using
            ElseIf blnEdit = True Then
                Using Bcl As New BCLCommonMaster(G_ConString, "USERPERMISSION", strDbType, 1)
                    Dt_User = Bcl.Execute_StoredProcedure("USER", Date.Now.Date, Date.Now.Date, int_UserId, strDbType).Tables("Attendance_info")
                End Using
            End If
            dgv_user.DataSource = Nothing
            dgv_user.DataSource = Dt_User
            dgv_user.CreateCheckBox("chk", "", 30, False, True, False, False)
            dgv_user.CreateTextBox("name", "User Name", 100, True, True)
            dgv_user.CreateTextBox("id", "id", 0, True, False)
            dgv_user.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_user.AllowUserToAddRows = False
            dgv_user.MultiSelect = False
            dgv_user.AllowUserToResizeRows = False
            dgv_user.ColumnHeadersHeight = 24
            dgv_user.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque
            ' User snapshot, handed to the user search box.
            Dt_SearchUser = Dt_User.Copy()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets chk to 1 on every department row when the box is ticked and to 0 when it is cleared.
    ''' The value 1 is what Validation and AddUserPermission count as checked.
    ''' </summary>
    Private Sub chk_AllDept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDept.CheckedChanged
        Try
            If blnLoad Then Exit Sub
            If chk_AllDept.Checked Then
                For intRowCheck = 0 To dgv_Department.Rows.Count - 1
                    dgv_Department.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Department.Rows.Count - 1
                    dgv_Department.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same check-all rule to the company grid.
    ''' </summary>
    Private Sub chk_AllComp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllComp.CheckedChanged
        Try
            If blnLoad Then Exit Sub
            If chk_AllComp.Checked Then
                For intRowCheck = 0 To dgv_Company.Rows.Count - 1
                    dgv_Company.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Company.Rows.Count - 1
                    dgv_Company.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same check-all rule to the branch grid.
    ''' </summary>
    Private Sub chk_AllBranch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllBranch.CheckedChanged
        Try
            If blnLoad Then Exit Sub
            If chk_AllBranch.Checked Then
                For intRowCheck = 0 To dgv_Branch.Rows.Count - 1
                    dgv_Branch.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Branch.Rows.Count - 1
                    dgv_Branch.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same check-all rule to the user grid, which decides whose permissions are
    ''' written.
    ''' </summary>
    Private Sub chk_allUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_allUser.CheckedChanged
        Try
            If blnLoad Then Exit Sub
            If chk_allUser.Checked Then
                For intRowCheck = 0 To dgv_user.Rows.Count - 1
                    dgv_user.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_user.Rows.Count - 1
                    dgv_user.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Applies the same check-all rule to the designation grid.
    ''' </summary>
    Private Sub chk_AllDesig_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AllDesig.CheckedChanged
        Try
            If blnLoad Then Exit Sub
            If chk_AllDesig.Checked Then
                For intRowCheck = 0 To dgv_Designation.Rows.Count - 1
                    dgv_Designation.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Designation.Rows.Count - 1
                    dgv_Designation.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same check-all rule to the employee-group grid.
    ''' </summary>
    Private Sub chk_AllCategory_CheckedChanged_1(sender As Object, e As EventArgs) Handles chk_AllCategory.CheckedChanged
        Try
            If blnLoad Then Exit Sub
            If chk_AllCategory.Checked Then
                For intRowCheck = 0 To dgv_Category.Rows.Count - 1
                    dgv_Category.Item("chk", intRowCheck).Value = 1
                Next
            Else
                For intRowCheck = 0 To dgv_Category.Rows.Count - 1
                    dgv_Category.Item("chk", intRowCheck).Value = 0
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' New mode validates first. In both modes the user confirms, AddUserPermission runs, and the
    ''' form closes only when it returns True.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If blnNew Then
                If Not Validation() Then Exit Sub
                If MessageBox.Show("Do You Wish To Save, User Permission Master", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    If AddUserPermission() Then
                        MessageBox.Show("User Permission Master Successfully Saved", "Confirmation ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()
                        Me.Dispose()
                    Else
                        ' AddUserPermission has already shown its own message, so new mode just
                        ' stays open.
                        Exit Sub
                    End If
                End If
            ElseIf blnEdit Then
                ' Edit mode does not call Validation. An empty selection is caught only by the
                ' row-count check inside AddUserPermission, which runs before its delete.
                If MessageBox.Show("Do You Wish To Update, User Permission Master ", "Please Comfirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    If AddUserPermission() Then
                        MessageBox.Show("User Permission Updated Successfully", "Confirmation ", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()
                        Me.Dispose()
                    Else
                        ' This is also reached when no row was selected. AddUserPermission then
                        ' returns its default False after its own message, so the user sees both
                        ' messages.
                        MessageBox.Show("Error during Update Process !", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the permission rows from the current grid checkboxes and bulk-inserts them into
    ''' user_app_permission, in edit mode in place of int_UserId's saved rows. Returns True only
    ''' when the insert reports rows written.
    ''' </summary>
    Function AddUserPermission() As Boolean
        ' The bulk insert writes these four columns. sno stays null unless the database type is
        ' ORACLE.
        Dim Dt_Permission As New DataTable
        With Dt_Permission
            .Columns.Add("sno", GetType(Integer))
            .Columns.Add("userid", GetType(Integer))
            .Columns.Add("master_id", GetType(Integer))
            .Columns.Add("tag", GetType(String))
        End With
        ' Each checked user is crossed with every checked item in the five master grids, giving
        ' one row per pair. For 2 checked users with 3 companies, 1 branch, 2 departments, 1
        ' designation and 1 group checked, each user gets 3+1+2+1+1 = 8 rows, 16 in all.
        For int_UserRow = 0 To dgv_user.Rows.Count - 1
            ' A DBNull checkbox counts as 0, and a row is used only when its chk value equals 1.
            intRec = IIf(IsDBNull(dgv_user.Item("chk", int_UserRow).Value), 0, dgv_user.Item("chk", int_UserRow).Value)
            If intRec <> 0 Then
                If dgv_user.Item("chk", int_UserRow).Value = 1 Then
                    ' intUserId is set only here, so every row added in this pass carries this
                    ' user's id.
                    intUserId = dgv_user.Item("id", int_UserRow).Value
                End If

                ' Company rows are tagged COMPANY. For each user the other grids follow in the
                ' order BRANCH, DEPARTMENT, DESIGNATION, CATEGORY.
                For intRow = 0 To dgv_Company.Rows.Count - 1
                    intRec = IIf(IsDBNull(dgv_Company.Item("chk", intRow).Value), 0, dgv_Company.Item("chk", intRow).Value)
                    If intRec <> 0 Then
                        If dgv_Company.Item("chk", intRow).Value = 1 Then
                            int_masterid = dgv_Company.Item("id", intRow).Value
                            Dim drNew As DataRow = Dt_Permission.NewRow()
                            drNew("userid") = intUserId
                            drNew("master_id") = int_masterid
                            drNew("tag") = "COMPANY"
                            Dt_Permission.Rows.Add(drNew)
                        End If
                    End If
                Next

                For intRow = 0 To dgv_Branch.Rows.Count - 1
                    intRec = IIf(IsDBNull(dgv_Branch.Item("chk", intRow).Value), 0, dgv_Branch.Item("chk", intRow).Value)
                    If intRec <> 0 Then
                        If dgv_Branch.Item("chk", intRow).Value = 1 Then
                            int_masterid = dgv_Branch.Item("id", intRow).Value
                            Dim drNew As DataRow = Dt_Permission.NewRow()
                            drNew("userid") = intUserId
                            drNew("master_id") = int_masterid
                            drNew("tag") = "BRANCH"
                            Dt_Permission.Rows.Add(drNew)
                        End If
                    End If
                Next
                For intRow = 0 To dgv_Department.Rows.Count - 1
                    intRec = IIf(IsDBNull(dgv_Department.Item("chk", intRow).Value), 0, dgv_Department.Item("chk", intRow).Value)
                    If intRec <> 0 Then
                        If dgv_Department.Item("chk", intRow).Value = 1 Then
                            int_masterid = dgv_Department.Item("id", intRow).Value
                            Dim drNew As DataRow = Dt_Permission.NewRow()
                            drNew("userid") = intUserId
                            drNew("master_id") = int_masterid
                            drNew("tag") = "DEPARTMENT"
                            Dt_Permission.Rows.Add(drNew)
                        End If
                    End If
                Next

                For intRow = 0 To dgv_Designation.Rows.Count - 1
                    intRec = IIf(IsDBNull(dgv_Designation.Item("chk", intRow).Value), 0, dgv_Designation.Item("chk", intRow).Value)
                    If intRec <> 0 Then
                        If dgv_Designation.Item("chk", intRow).Value = 1 Then
                            int_masterid = dgv_Designation.Item("id", intRow).Value
                            Dim drNew As DataRow = Dt_Permission.NewRow()
                            drNew("userid") = intUserId
                            drNew("master_id") = int_masterid
                            drNew("tag") = "DESIGNATION"
                            Dt_Permission.Rows.Add(drNew)
                        End If
                    End If
                Next
                For intRow = 0 To dgv_Category.Rows.Count - 1
                    intRec = IIf(IsDBNull(dgv_Category.Item("chk", intRow).Value), 0, dgv_Category.Item("chk", intRow).Value)
                    If intRec <> 0 Then
                        If dgv_Category.Item("chk", intRow).Value = 1 Then
                            int_masterid = dgv_Category.Item("id", intRow).Value
                            Dim drNew As DataRow = Dt_Permission.NewRow()
                            drNew("userid") = intUserId
                            drNew("master_id") = int_masterid
                            drNew("tag") = "CATEGORY"
                            Dt_Permission.Rows.Add(drNew)
                        End If
                    End If
                Next

            End If
        Next

        ' When no row was built, the function exits with its default False before the delete, so
        ' the saved permissions stay as they were.
        If Dt_Permission.Rows.Count = 0 Then
            MessageBox.Show("No Record selected", "Please select appropriate data", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If
        If blnEdit Then
            Using ObjDelete As New BCLCommonMaster(G_ConString, "USERPERMISSION", strDbType, 1)
                ' Every saved row for int_UserId is deleted once the new set is built, so the
                ' insert replaces the old permission set instead of adding to it.
                ObjDelete.DeleteMaster(int_UserId.ToString, Date.MinValue, 0, strDbType)
            End Using
        End If

        ' For Oracle, sno gets consecutive numbers starting at the value GETMAXSNO returns. If it
        ' returns 41 and three rows were built, they get 41, 42 and 43.
        If strDbType.Trim.ToUpper = "ORACLE" Then
            Dim intSno As Integer = GETMAXSNO()
            For intRow = 0 To Dt_Permission.Rows.Count - 1
                Dt_Permission.Rows(intRow)("sno") = intSno
                intSno += 1
            Next
        End If
        ' The device object is opened with id 0 only for its bulk insert. The Using block disposes
        ' it on both return paths.
        Using ObjBcl As New BCLDevice(G_ConString, 0, strDbType)
            ' SQL names the table with the dbo schema. Every other type, including ORACLE, uses
            ' the bare name.
            If strDbType.Trim.ToUpper = "SQL" Then

                intRec = ObjBcl.BulkRecordInsert(Dt_Permission, "dbo.user_app_permission", strDbType)

            Else

                intRec = ObjBcl.BulkRecordInsert(Dt_Permission, "user_app_permission", strDbType)
            End If

            ' Success means the bulk insert reported at least one row written.
            If intRec > 0 Then
                Return True
            Else
                MessageBox.Show("Insert Data Failed", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

        End Using

    End Function
    ''' <summary>
    ''' Gets the starting sno from the USERPERMISSION master. If the call throws, the message is
    ''' shown and the function returns 0, its default.
    ''' </summary>
    Function GETMAXSNO() As Integer
        Using objMasBcl As New BCLCommonMaster(G_ConString, "USERPERMISSION", strDbType, 1)
            Try
                GETMAXSNO = objMasBcl.GetMaxMasterID(strDbType)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Runs only in new mode. It checks each checked user for an existing permission entry and
    ''' stops at the first one found. It then requires at least one checked user and at least one
    ''' checked row in each of the five master tables. Any exception shows its message and returns
    ''' False, the default.
    ''' </summary>
    Function Validation() As Boolean
        Dim intCount As Integer
        Try
            ' A fresh builder is made on every run, so ids from an earlier failed run do not
            ' count.
            strBuildEmp = New System.Text.StringBuilder
            For intRow = 0 To dgv_user.Rows.Count - 1
                intRec = IIf(IsDBNull(dgv_user.Item("chk", intRow).Value), 0, dgv_user.Item("chk", intRow).Value)
                If intRec <> 0 Then
                    If dgv_user.Item("chk", intRow).Value = 1 Then
                        ' int_UserId is overwritten here because IsAlreadyExistName reads it.
                        ' After a passing run it holds the last checked user's id.
                        int_UserId = dgv_user.Item("id", intRow).Value
                        strUserName = dgv_user.Item("name", intRow).Value
                        If IsAlreadyExistName() Then
                            MessageBox.Show("permission for " & strUserName.ToUpper & " already Exist", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            dgv_user.Focus()
                            Validation = False
                            Exit Function
                        End If
                        strBuildEmp.Append(int_UserId & ",")
                    End If
                End If
            Next

            ' An empty builder means no user row had chk equal to 1.
            If strBuildEmp.Length = 0 Then
                MessageBox.Show("Sorry... No User Selected...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Validation = False
                Exit Function
            End If
            ' Compute sums chk over the rows where chk=1, so the sum equals the number of checked
            ' rows; three checked companies give 3. When no row matches, Compute returns DBNull,
            ' which is taken as 0.
            intCount = IIf(IsDBNull(Dt_Company.Compute("sum(chk)", "chk=1")), 0, Dt_Company.Compute("sum(chk)", "chk=1"))
            If intCount = 0 Then
                MessageBox.Show("Sorry... No Company Selected...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Validation = False
                Exit Function
            End If
            intCount = 0
            intCount = IIf(IsDBNull(Dt_Branch.Compute("sum(chk)", "chk=1")), 0, Dt_Branch.Compute("sum(chk)", "chk=1"))
            If intCount = 0 Then
                MessageBox.Show("Sorry... No Branch Selected...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Validation = False
                Exit Function
            End If
            intCount = 0
            intCount = IIf(IsDBNull(Dt_Department.Compute("sum(chk)", "chk=1")), 0, Dt_Department.Compute("sum(chk)", "chk=1"))
            If intCount = 0 Then
                MessageBox.Show("Sorry... No Department Selected...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Validation = False
                Exit Function
            End If

            intCount = 0
            intCount = IIf(IsDBNull(Dt_Designation.Compute("sum(chk)", "chk=1")), 0, Dt_Designation.Compute("sum(chk)", "chk=1"))
            If intCount = 0 Then
                MessageBox.Show("Sorry... No Designation Selected...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Validation = False
                Exit Function
            End If
            intCount = 0
            ' Employee groups are checked through Dt_EmpGroup, the table shown in dgv_Category.
            intCount = IIf(IsDBNull(Dt_EmpGroup.Compute("sum(chk)", "chk=1")), 0, Dt_EmpGroup.Compute("sum(chk)", "chk=1"))
            If intCount = 0 Then
                MessageBox.Show("Sorry... No EmpGroup Selected...", "Require", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Validation = False
                Exit Function
            End If


            Validation = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Asks the USERPERMISSION master whether an entry already exists for int_UserId. Validation
    ''' must therefore set int_UserId before each call.
    ''' </summary>
    Function IsAlreadyExistName() As Boolean
        Using mas As New BCLCommonMaster(G_ConString, "USERPERMISSION", strDbType, 1)
            IsAlreadyExistName = mas.IsAlreadyMasterName("", int_UserId.ToString, 0, strDbType, Date.MinValue)
        End Using
    End Function

    ''' <summary>
    ''' Makes view mode read-only by disabling all six grids and their check-all boxes. The save
    ''' button is disabled separately in Load.
    ''' </summary>
    Public Sub Enable_False(ByVal frm As Form)

        dgv_Branch.Enabled = False
        dgv_Category.Enabled = False
        dgv_Company.Enabled = False
        dgv_Department.Enabled = False
        dgv_Designation.Enabled = False
        dgv_user.Enabled = False

        chk_AllBranch.Enabled = False
        chk_AllCategory.Enabled = False
        chk_AllComp.Enabled = False
        chk_AllDept.Enabled = False
        chk_AllDesig.Enabled = False
        chk_allUser.Enabled = False

    End Sub

    ''' <summary>
    ''' Clearing a search box raises its TextChanged handler, which reruns the search with empty
    ''' text.
    ''' </summary>
    Private Sub btn_clearUser_Click(sender As Object, e As EventArgs) Handles btn_clearUser.Click
        txt_searchUser.Text = String.Empty
    End Sub

    Private Sub btn_ClearComp_Click(sender As Object, e As EventArgs) Handles btn_ClearComp.Click
        txt_SearchComp.Text = String.Empty
    End Sub

    Private Sub btn_ClearBranch_Click(sender As Object, e As EventArgs) Handles btn_ClearBranch.Click

        txt_SearchBranch.Text = String.Empty
    End Sub

    Private Sub btn_ClarDept_Click(sender As Object, e As EventArgs) Handles btn_ClarDept.Click
        txt_SearchDept.Text = String.Empty
    End Sub

    Private Sub btn_ClearDesig_Click(sender As Object, e As EventArgs) Handles btn_ClearDesig.Click
        txt_SearchDesig.Text = String.Empty
    End Sub

    Private Sub btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        txt_CategorySearch.Text = String.Empty
    End Sub


    ''' <summary>
    ''' Each search handler passes the live table, its grid, the current field name, the search box
    ''' and the snapshot copy to Search_Master_TextChanged.
    ''' </summary>
    Private Sub txt_SearchComp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SearchComp.TextChanged
        Try
            Search_Master_TextChanged(Dt_Company, dgv_Company, strFieldNm, txt_SearchComp, Dt_SearchCompany)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txt_searchUser_TextChanged(sender As Object, e As EventArgs) Handles txt_searchUser.TextChanged
        Try
            Search_Master_TextChanged(Dt_User, dgv_user, strFieldNm, txt_searchUser, Dt_SearchUser)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The branch search uses strBranchFieldNm instead of the shared strFieldNm. It therefore keeps
    ''' a branch column even when the last cell entered was in another grid.
    ''' </summary>
    Private Sub txt_SearchBranch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SearchBranch.TextChanged
        Try
            Search_Master_TextChanged(Dt_Branch, dgv_Branch, strBranchFieldNm, txt_SearchBranch, Dt_SearchBranch)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txt_SearchDept_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SearchDept.TextChanged
        Try
            Search_Master_TextChanged(Dt_Department, dgv_Department, strFieldNm, txt_SearchDept, Dt_SearchDepartment)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txt_SearchDesig_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SearchDesig.TextChanged
        Try
            Search_Master_TextChanged(Dt_Designation, dgv_Designation, strFieldNm, txt_SearchDesig, Dt_SearchDesignation)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txt_CategorySearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_CategorySearch.TextChanged
        Try
            Search_Master_TextChanged(Dt_EmpGroup, dgv_Category, strFieldNm, txt_CategorySearch, Dt_SearchEmpgroup)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user drag the form by the header panel. Mouse capture is released, then the form
    ''' receives a caption-area button-down, which starts a normal window move.
    ''' </summary>
    Private Sub pnl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    Private Sub dgv_user_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_user.CellEnter
        Try
            If blnLoad Then Exit Sub
            ' strFieldNm is shared by all six grids. The column entered last in any grid decides
            ' which field every search box except the branch box filters on.
            strFieldNm = dgv_user.Columns(e.ColumnIndex).Name
            ' The search label shows the header text of the column being searched.
            Lbl_SearchUser.Text = "Search " & dgv_user.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub dgv_Company_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Company.CellEnter
        Try
            If blnLoad Then Exit Sub
            strFieldNm = dgv_Company.Columns(e.ColumnIndex).Name
            Lbl_SearchComp.Text = "Search " & dgv_Company.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The branch grid updates both the shared field and its own, so the branch search follows only
    ''' branch cells.
    ''' </summary>
    Private Sub dgv_Branch_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Branch.CellEnter
        Try
            If blnLoad Then Exit Sub
            strFieldNm = dgv_Branch.Columns(e.ColumnIndex).Name
            strBranchFieldNm = strFieldNm
            Lbl_SearchBranch.Text = "Search " & dgv_Branch.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgv_Department_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Department.CellEnter
        Try
            If blnLoad Then Exit Sub
            strFieldNm = dgv_Department.Columns(e.ColumnIndex).Name
            Lbl_SearchDept.Text = "Search " & dgv_Department.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub dgv_Designation_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Designation.CellEnter
        Try
            If blnLoad Then Exit Sub
            strFieldNm = dgv_Designation.Columns(e.ColumnIndex).Name
            Lbl_SearchDesig.Text = "Search " & dgv_Designation.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgv_Category_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_Category.CellEnter
        Try
            If blnLoad Then Exit Sub
            strFieldNm = dgv_Category.Columns(e.ColumnIndex).Name
            lbl_Search.Text = "Search " & dgv_Category.Columns(e.ColumnIndex).HeaderText
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Key presses in each grid are handed to Data_Grid_KeyPress together with that grid's search
    ''' box.
    ''' </summary>
    Private Sub dgv_user_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgv_user.KeyPress
        Try
            Data_Grid_KeyPress(txt_searchUser, e.KeyChar)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub dgv_Company_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Company.KeyPress
        Try
            Data_Grid_KeyPress(txt_SearchComp, e.KeyChar)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub dgv_Branch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Branch.KeyPress
        Try
            Data_Grid_KeyPress(txt_SearchBranch, e.KeyChar)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub dgv_Department_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Department.KeyPress
        Try
            Data_Grid_KeyPress(txt_SearchDept, e.KeyChar)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub dgv_Designation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Designation.KeyPress
        Try
            Data_Grid_KeyPress(txt_SearchDesig, e.KeyChar)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub dgv_Category_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgv_Category.KeyPress
        Try
            Data_Grid_KeyPress(txt_CategorySearch, e.KeyChar)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
