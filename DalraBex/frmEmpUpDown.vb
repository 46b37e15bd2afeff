' Runs one of six device operations on a biometric time-clock device and its employee data:
' BACKUP, RESTORE, DELETE, UPLOAD, ADMIN or SET_DURATION. The operation string and the device's
' connection settings come from the parameterised constructor. frmEmpUpDown_Load reads from the
' database or the device into dsEnrolls or Ds_Permission, binds that table to dgvDisp and relabels
' btnOperation; btnOperation_Click then copies the checked rows into Dt_Temp and hands them to a
' device writer or to the database. Which SDK path runs is decided each time from strBrand,
' strProduct, strUniqueId and, on load, strDevStatus. The grid tables, Dt_Temp, mMachineNumber and
' strDevCode are shared by every read and write routine, and several cloud paths overwrite
' strDevCode, so what later code sees depends on what ran before.
Imports BCLWeldaRo
Imports System.Runtime.InteropServices

Public Class frmEmpUpDown
#Region "Declaration"
    ''' <summary>
    ''' Filled at load time with the first table that GetDeviceEmployee returns, before strOpTag is
    ''' checked, so it is loaded in every mode.
    ''' </summary>
    Dim Dt_Emp As New DataTable
    ''' <summary>
    ''' Holds the checked rows of the bound table, built in btnOperation_Click by filtering a copy.
    ''' Set_Permission, Set_Permission_SB6CB, set_duration and the parameterless Set_EmployeeName
    ''' read this field instead of taking a table argument, so it must be filled before any of them
    ''' runs.
    ''' </summary>
    Dim Dt_Temp As New DataTable
    Dim objDevice As BCLDevice
    ''' <summary>
    ''' Name of the grid column the user last entered a cell in; txt_Search_TextChanged builds its
    ''' prefix filter on this column, so the search follows the column the cursor is in.
    ''' </summary>
    Dim strFieldNm As String
    Private Const NAMESIZE As Short = 54
    Private Const DATASIZE As Short = 354
    Private Const DATASIZE_FACE As Double = 6917
    ''' <summary>
    ''' Set to True while a permission read loop is pulling entries from a device and back to False
    ''' when the loop ends.
    ''' </summary>
    Dim gGetState As Boolean
    ''' <summary>
    ''' Receives the extra output value that GetEnrollData1 and GetEnrollData return in the
    ''' permission readers; nothing here reads it afterwards.
    ''' </summary>
    Dim glngEnrollPData As Integer
    ''' <summary>
    ''' Template buffer pinned by Get_permission and Get_permission_temperature_SB6CB so a native
    ''' read can write into it. The Double bound DATASIZE_FACE is converted to the upper bound 6917,
    ''' which gives 6918 Integer elements.
    ''' </summary>
    Dim gTemplngEnrollData(DATASIZE_FACE) As Integer
    ''' <summary>
    ''' The upper bound is DATASIZE_FACE * 5 = 34585, so the array holds 34586 bytes.
    ''' </summary>
    Dim gbytEnrollData(DATASIZE_FACE * 5) As Byte
    ''' <summary>
    ''' Machine number passed to the device SDK calls. Most device routines set it from strDevCode,
    ''' or from intDeviceCode for cloud and unique-id devices, just before they use it, so a value
    ''' left here by one routine can be seen by the next.
    ''' </summary>
    Dim mMachineNumber As Integer
    Dim mDeviceKind As Integer
    Dim mDeviceVer As Integer
    Dim mConvKind As Integer
    ''' <summary>
    ''' Set by the permission readers to the employee_id of the employee matched by card, or to 0
    ''' when the card is not in the employee list.
    ''' </summary>
    Dim intEmp_Id As Integer
    ''' <summary>
    ''' Column index kept across searches, so that after refiltering the current cell can be put
    ''' back on row 0 of the same column.
    ''' </summary>
    Private vCurCelId As Integer
    ''' <summary>
    ''' In BACKUP, RESTORE, DELETE and UPLOAD mode this holds the table bound to the grid. In ADMIN
    ''' and SET_DURATION mode the grid shows Ds_Permission instead, and this set holds the employee
    ''' list that the permission readers search by CardNo to fill in names and roles.
    ''' </summary>
    Dim dsEnrolls As DataSet
    ''' <summary>
    ''' Created by Grid_Permission with one table of device users (selection flag, device code,
    ''' employee code, name, card, finger number and user type). It is the grid's table in ADMIN and
    ''' SET_DURATION mode.
    ''' </summary>
    Dim Ds_Permission As DataSet
    ''' <summary>
    ''' Operation string from the constructor. Load and btnOperation_Click compare it with exact
    ''' upper-case values; with any other value, Load binds no grid and the button click does
    ''' nothing.
    ''' </summary>
    Dim strOpTag As String
    Dim intDeviceId As Integer
    ''' <summary>
    ''' RESTORE mode keeps the EmpMst table of the backup DataSet here; the grid is given a copy of
    ''' it, not the table itself.
    ''' </summary>
    Private dtEmpBack As New DataTable
    ''' <summary>
    ''' RESTORE mode keeps the Backup_Dt table of the backup DataSet here.
    ''' </summary>
    Private dtBackDt As New DataTable
    Private Dt_Search As New DataTable
    '----------------------------------------device global values--------------------------
    Private objMasterDataSet As DataSet
    ''' <summary>
    ''' Database type passed to BCLDevice constructors and queries. btnOperation_Click compares it,
    ''' after upper-casing, with SQL and ACCESS to pick the procedure that runs after a backup
    ''' insert.
    ''' </summary>
    Dim strDatabaseType As String
    ''' <summary>
    ''' Scratch values for the employee matched by card during a permission read. They fill one grid
    ''' row and are overwritten by the next device entry.
    ''' </summary>
    Private strEmpCode As String
    Private strEmpCard As String
    Private strEmpName As String
    Private strEmpDevType As String
    ''' <summary>
    ''' Written into Dev_Code instead of the device's machine number when blnCloud is True.
    ''' </summary>
    Private strCloudId As String
    ''' <summary>
    ''' True while Load is building the grid, so dgvDisp_CellEnter ignores the cell changes that
    ''' creating and binding columns raise.
    ''' </summary>
    Dim blnLoad As Boolean
    ''' <summary>
    ''' When True, the permission readers put strCloudId into Dev_Code; the RESTORE branch in Load
    ''' makes the same call whichever way it is set.
    ''' </summary>
    Dim blnCloud As Boolean

    ''' <summary>
    ''' Device code as given to the constructor. Where a number is needed it goes through
    ''' Integer.Parse or an implicit conversion, so those paths need a numeric value. Several cloud
    ''' and unique-id paths overwrite it with strUniqueId or intDeviceCode, and the new value stays
    ''' for every later call on this form.
    ''' </summary>
    Private strDevCode As String
    Private strDevSortNm As String
    Private strDevLocation As String
    Private strDevDirection As String
    Private strDevCate As String
    Private strConnType As String
    Private strIpAddress As String
    Private strDevStatus As String
    ''' <summary>
    ''' Connection kind from the constructor's strConnType1 argument. It is passed to every connect
    ''' call, and the value NETWORK together with the Face brand selects the network face branch.
    ''' </summary>
    Private strCommunication As String
    Private strBrand As String
    Private strProduct As String
    ''' <summary>
    ''' When not empty, most branches connect by this id instead of by device code and use
    ''' intDeviceCode as the machine number. When empty, the device code is used.
    ''' </summary>
    Private strUniqueId As String
    Private intPortNum As Integer
    Private intCommPort As Integer
    Private intbaudRate As Integer
    ''' <summary>
    ''' Long field filled from the constructor's Integer argument and passed on to the connect
    ''' routines.
    ''' </summary>
    Private intPassword As Long

    ''' <summary>
    ''' Table handed to the backup routines. It is first pointed at dsEnrolls.Tables(0), so the
    ''' routine receives the grid's own table, and it is then replaced by whatever the routine
    ''' returns.
    ''' </summary>
    Dim dbEnrollTble As DataTable

    ''' <summary>
    ''' With HT_CAPTION, sent through SendMessage after ReleaseCapture, this makes Windows treat a
    ''' mouse press on the header panel as a press on a title bar, so the borderless form can be
    ''' dragged.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = 161
    Public Const HT_CAPTION As Integer = 2

    ''' <summary>
    ''' Win32 imports used by lbl_Header_MouseDown to start moving the window.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Releases the mouse capture the header panel takes on mouse down; without this the caption
    ''' message below would not start a move.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="ReleaseCapture")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

#End Region

    'Default constructor
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    'Paramatrized Constructor
    Public Sub New(ByVal strDevCode1 As String, ByVal strConnType1 As String, ByVal strIpAddress1 As String, ByVal intPortNum1 As Integer, ByVal intPassword1 As Integer, ByVal intCommPort1 As Integer, ByVal intbaudRate1 As Integer, ByVal strDevStatus1 As String, ByVal strBrand1 As String, ByVal strProduct1 As String, ByVal strOperation As String, ByVal strUniqueId1 As String, Optional ByVal strDbtype As String = "SQL")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Copies the device settings into fields. strConnType1 goes to strCommunication, which
        ' every connect call reads, and strOperation goes to strOpTag, which Load reads. Only this
        ' constructor sets an operation, so a form built with the default constructor binds no
        ' grid.
        strDevCode = strDevCode1
        strCommunication = strConnType1
        strIpAddress = strIpAddress1
        strDevStatus = strDevStatus1
        intPortNum = intPortNum1
        intPassword = intPassword1
        intCommPort = intCommPort1
        intbaudRate = intbaudRate1
        strBrand = strBrand1
        strProduct = strProduct1
        strOpTag = strOperation
        strUniqueId = strUniqueId1
        ' Defaults to SQL when the caller leaves the database type out.
        strDatabaseType = strDbtype


    End Sub
#Region "Fill_Grid"
    ''' <summary>
    ''' Replaces Ds_Permission with a new DataSet holding one empty table of permission columns.
    ''' Fill_PermissionGrid binds that table and the Get_permission readers add rows to it, so this
    ''' must run first; calling it again, as btnOperation_Click does after a role change, drops the
    ''' listed rows before the device is read again.
    ''' </summary>
    Private Sub Grid_Permission()

        Ds_Permission = New DataSet
        Dim dtPer As New DataTable

        dtPer.Columns.Add("Sel", Type.GetType("System.Boolean"))
        dtPer.Columns.Add("Dev_Code", Type.GetType("System.String"))
        dtPer.Columns.Add("Emp_Code", Type.GetType("System.String"))
        dtPer.Columns.Add("Emp_Name", Type.GetType("System.String"))
        dtPer.Columns.Add("Emp_Card", Type.GetType("System.String"))
        dtPer.Columns.Add("Finger_No", Type.GetType("System.Int32"))
        dtPer.Columns.Add("User_Type", Type.GetType("System.String"))
        Ds_Permission.Tables.Add(dtPer)
    End Sub
    ''' <summary>
    ''' Replaces dsEnrolls with one empty table in the enroll layout: selection flag, device id,
    ''' card number, name, finger number, privilege, password, template bytes in FP_Data and backup
    ''' date. The backup routines called from Load receive this table, and Fill_grid and
    ''' Fill_DeleteGrid lay out columns by these names.
    ''' </summary>
    Private Sub Grid_Dataset()

        dsEnrolls = New DataSet
        Dim d_Enroll As New DataTable

        d_Enroll.Columns.Add("Sel", Type.GetType("System.Boolean"))
        d_Enroll.Columns.Add("Device_Id", Type.GetType("System.String"))
        d_Enroll.Columns.Add("Enroll_No", Type.GetType("System.Int32"))
        d_Enroll.Columns.Add("Emp_Name", Type.GetType("System.String"))
        d_Enroll.Columns.Add("Finger_No", Type.GetType("System.Int32"))
        d_Enroll.Columns.Add("Privilige", Type.GetType("System.Int32"))
        d_Enroll.Columns.Add("Password", Type.GetType("System.Int32"))
        ' FP_Data is typed as a byte array so template data can be stored in the table unchanged.
        d_Enroll.Columns.Add("FP_Data", GetType(Byte()))
        d_Enroll.Columns.Add("Backup_Date", Type.GetType("System.DateTime"))
        dsEnrolls.Tables.Add(d_Enroll)

    End Sub
    ''' <summary>
    ''' Reloads dsEnrolls from GetDeviceEmployee, but the grid does not display that table: the
    ''' permission readers search it by CardNo to fill names and roles. The grid is then bound to
    ''' Ds_Permission, so Grid_Permission must already have built that set, and this call must come
    ''' before any Get_permission routine so the lookup table is in place.
    ''' </summary>
    Private Sub Fill_PermissionGrid()

        ' The BCLDevice is disposed as soon as the list is read; only the returned DataSet is
        ' kept.
        Using objDevice As New BCLDevice(G_ConString, 0, strDatabaseType)
            dsEnrolls = objDevice.GetDeviceEmployee(strDatabaseType)
        End Using
        dgvDisp.DataSource = Nothing
        ' Binding Ds_Permission here means the grid shows device users, not the employee list just
        ' loaded above.
        dgvDisp.DataSource = Ds_Permission.Tables(0)
        dgvDisp.GridDateFormat = "dd/MM/yyyy"
        dgvDisp.CreateCheckBox("Sel", "", 50, False, True, False, False)
        dgvDisp.CreateTextBox("Dev_Code", "Dev. Code", 100, True, True)
        dgvDisp.CreateTextBox("Emp_Code", "Emp. Code", 100, True, True)
        dgvDisp.CreateTextBox("Emp_Name", "Emp. Name", 200, True, True)
        dgvDisp.CreateTextBox("Emp_Card", "Card No.", 100, True, True)
        dgvDisp.CreateTextBox("Finger_No", "Finger No.", 100, True, True)
        dgvDisp.CreateTextBox("User_Type", "User Type", 100, True, True)

        dgvDisp.Columns("Emp_Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

    End Sub
    ''' <summary>
    ''' Binds the grid to dsEnrolls.Tables(0) in the enroll layout from Grid_Dataset; BACKUP mode
    ''' uses it. Any failure, such as dsEnrolls not yet being built, is shown as a message box, and
    ''' Load goes on.
    ''' </summary>
    Private Sub Fill_grid()
        Try
            ' The grid is detached from its previous table before being bound to the new one, so
            ' the column set is rebuilt from the new table.
            dgvDisp.DataSource = Nothing
            dgvDisp.DataSource = dsEnrolls.Tables(0)
            dgvDisp.GridDateFormat = "dd/MM/yyyy"

            dgvDisp.CreateCheckBox("Sel", "", 50, False, True, False, False)
            ' Each Create call names a column of the bound table; the names must match the column
            ' names that Grid_Dataset created.
            dgvDisp.CreateTextBox("Device_Id", "Device Code", 100, True, False)
            dgvDisp.CreateTextBox("Enroll_No", "Card No", 100, True, True)
            dgvDisp.CreateTextBox("Emp_Name", "Employee Name", 200, True, True)
            dgvDisp.CreateTextBox("Finger_No", "Finger No", 100, True, True)
            dgvDisp.CreateTextBox("Privilige", "Privilige", 100, True, True)
            dgvDisp.CreateTextBox("Password", "Password", 100, True, True)
            dgvDisp.CreateTextBox("FP_Data", "Finger data", 250, True, False)
            dgvDisp.CreateTextBox("Backup_Date", "Date", 50, True, False)

            ' The name column takes up whatever width the fixed-size columns leave.
            dgvDisp.Columns("Emp_Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            'Set Alternate Row color
            With dgvDisp
                ' Alternating row colours apply to every row the grid draws; ResetRow_Status and
                ' Fill_Existing_Employee later override the colour of locked rows.
                .RowsDefaultCellStyle.BackColor = Color.Bisque
                .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try


    End Sub
    ''' <summary>
    ''' Lays out the DELETE grid over the empty enroll table from Grid_Dataset, with the same
    ''' columns as Fill_grid; Load calls it before deciding whether the device is online.
    ''' </summary>
    Private Sub Fill_DeleteGrid()
        Try
            dgvDisp.DataSource = Nothing
            dgvDisp.DataSource = dsEnrolls.Tables(0)
            dgvDisp.GridDateFormat = "dd/MM/yyyy"
            dgvDisp.CreateCheckBox("Sel", "", 50, False, True, False, False)
            dgvDisp.CreateTextBox("Device_id", "Device Code", 100, True, False)
            dgvDisp.CreateTextBox("Enroll_No", "Card No", 100, True, True)
            dgvDisp.CreateTextBox("Emp_Name", "Employee Name", 100, True, True)
            dgvDisp.CreateTextBox("Finger_No", "Finger No", 100, True, True)
            dgvDisp.CreateTextBox("Privilige", "Privilige", 100, True, True)
            dgvDisp.CreateTextBox("Password", "Password", 100, True, True)
            dgvDisp.CreateTextBox("FP_data", "Finger data", 250, True, False)
            dgvDisp.CreateTextBox("Backup_date", "Date", 50, True, False)

            dgvDisp.Columns("Emp_Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            'Set Alternate Row color
            With dgvDisp
                .RowsDefaultCellStyle.BackColor = Color.Bisque
                .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try


    End Sub
    ''' <summary>
    ''' Loads the employee list from the database, appends a Boolean status column and binds it for
    ''' UPLOAD. The status column starts as DBNull in every row; ResetRow_Status and
    ''' Fill_Existing_Employee read and set it to lock rows. The CardNo and Employee Name columns
    ''' shown here are the names the upload writers read from the selected rows.
    ''' </summary>
    Private Sub Fill_UploadGrid()
        Try
            Using objDevice As New BCLDevice(G_ConString, 0, strDatabaseType)
                dsEnrolls = objDevice.GetDeviceEmployee(strDatabaseType)
            End Using

            ' The column is added before binding so the grid gets a status cell in every row.
            Dim col As New DataColumn("status", Type.GetType("System.Boolean"))
            dsEnrolls.Tables(0).Columns.Add(col)

            dgvDisp.DataSource = Nothing
            dgvDisp.DataSource = dsEnrolls.Tables(0)

            dgvDisp.GridDateFormat = "dd/MM/yyyy"
            dgvDisp.CreateCheckBox("Sel", "", 50, False, True, False, False)
            ' Columns such as Company Name, employee_id, comp_id and row_num are created as well,
            ' so the employee table is expected to contain them.
            dgvDisp.CreateTextBox("Company Name", "Company Name", 0, True, False)
            dgvDisp.CreateTextBox("CardNo", "Card No", 100, True, True)
            dgvDisp.CreateTextBox("Employee Code", "Emp. Code", 100, True, False)
            dgvDisp.CreateTextBox("Employee Name", "Employee Name", 150, True, True)
            dgvDisp.CreateTextBox("Father Name", "Father Name", 150, True, False)
            dgvDisp.CreateTextBox("Designation", "Designation", 100, True, True)
            dgvDisp.CreateTextBox("Department", "Department", 100, True, True)
            dgvDisp.CreateTextBox("Branch", "Branch", 100, True, True)
            dgvDisp.CreateTextBox("employee_id", "employee_id", 0, True, False)
            dgvDisp.CreateTextBox("comp_id", "comp_id", 0, True, False)
            dgvDisp.CreateTextBox("Dev_Admin", "Dev_Admin", 100, True, False)
            dgvDisp.CreateTextBox("status", "status", 0, True, False)
            dgvDisp.CreateTextBox("start_day", "start_day", 0, True, False)
            dgvDisp.CreateTextBox("row_num", "row_num", 0, True, False)
            dgvDisp.CreateTextBox("shift_id", "shift_id", 0, True, False)


            ' Here the fill column is Employee Name, the column name used by the employee list,
            ' not Emp_Name.
            dgvDisp.Columns("Employee Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


            'Set Alternate Row color
            With dgvDisp
                .RowsDefaultCellStyle.BackColor = Color.Bisque
                .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the copy of the backup employee table that Load puts into dsEnrolls. The comp_id
    ''' column is laid out too, so the backup table is expected to carry it next to the enroll
    ''' columns.
    ''' </summary>
    Private Sub Fill_RestoreGrid()

        Try

            dgvDisp.DataSource = Nothing
            dgvDisp.DataSource = dsEnrolls.Tables(0)
            dgvDisp.GridDateFormat = "dd/MM/yyyy"
            dgvDisp.CreateCheckBox("Sel", "", 50, False, True, False, False)
            dgvDisp.CreateTextBox("Device_Id", "Device Code", 100, True, False)
            dgvDisp.CreateTextBox("Enroll_No", "Card No", 100, True, True)
            dgvDisp.CreateTextBox("Emp_Name", "Employee Name", 200, True, True)
            dgvDisp.CreateTextBox("Finger_No", "Finger No", 100, True, True)
            dgvDisp.CreateTextBox("Privilige", "Privilige", 100, True, True)
            dgvDisp.CreateTextBox("Password", "Password", 100, True, True)
            dgvDisp.CreateTextBox("FP_Data", "Finger data", 250, True, False)
            dgvDisp.CreateTextBox("Backup_Date", "Date", 50, True, False)
            dgvDisp.CreateTextBox("comp_id", "comp_id", 0, True, False)
            dgvDisp.Columns("Emp_Name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill


            'Set Alternate Row color
            With dgvDisp
                .RowsDefaultCellStyle.BackColor = Color.Bisque
                .AlternatingRowsDefaultCellStyle.BackColor = Color.Beige

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
#End Region
    'All Works will Perform
    Private Sub frmEmpUpDown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Chooses the grid and the first device read from strOpTag. BACKUP and DELETE read
        ' enrolled users from the device only when strDevStatus is ONLINE in any letter case;
        ' RESTORE reads the saved backup from the database; UPLOAD lists employees from the
        ' database; ADMIN and SET_DURATION list device users with their role. An exception, for
        ' example Integer.Parse on a non-numeric strDevCode, jumps to the Catch: the paint and
        ' resize handlers are then not attached and blnLoad stays True, so dgvDisp_CellEnter keeps
        ' ignoring cell changes.
        Try
            blnLoad = True
            ' The admin check box is hidden here and shown again only by the ADMIN branch.
            cbAdmin.Visible = False
            Using objDevice As New BCLDevice(G_ConString, 0, strDatabaseType)
                Dt_Emp = objDevice.GetDeviceEmployee(strDatabaseType).Tables(0)
            End Using
            ' The button text and icon are set before any device call, so they change even when
            ' the connect below fails.
            If strOpTag = "BACKUP" Then
                btnOperation.Text = "&Save"
                btnOperation.Image = My.Resources.Save_icon
                ' When the status is not ONLINE none of the code below runs, so BACKUP mode binds
                ' no grid and dsEnrolls keeps its previous value.
                If strDevStatus.ToUpper = "ONLINE" Then
                    ' The four brands are grouped in parentheses, so the empty-unique-id test
                    ' applies to all of them: these devices are reached by device code.
                    If (strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Or strBrand = "Face With Temperature") And strUniqueId.Length = 0 Then
                        ' For this product list no connect call is made here;
                        ' Backup_PelviVel_SFB14K for the first code, or Backup_PelviVel for the
                        ' others, is called with 1 as third argument.
                        If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F30" Then
                            Grid_Dataset()
                            Fill_grid()
                            ' The New DataTable is replaced at once: dbEnrollTble becomes the same
                            ' object as the grid's table, so any rows the backup routine adds to
                            ' the table it is given show up in the grid.
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            If strProduct = "S-BC70" Then
                                dbEnrollTble = Backup_PelviVel_SFB14K(dbEnrollTble, strDevCode, 1, strDatabaseType)
                            Else
                                dbEnrollTble = Backup_PelviVel(dbEnrollTble, strDevCode, 1, strDatabaseType)
                            End If
                        ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                            Grid_Dataset()
                            Fill_grid()
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            dbEnrollTble = Backup_Sylvia(dbEnrollTble, strDevCode, 1, strDatabaseType)
                        ElseIf strProduct = "S-FBD4K" Then
                            ' If the connect fails, Exit Sub leaves Load before Grid_Dataset, so
                            ' the form stays open with no grid, without the paint and resize
                            ' handlers, and with blnLoad still True.
                            If Not ModDev.Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand) Then Exit Sub
                            Grid_Dataset()
                            Fill_grid()
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            ' Backup_TimmyEmployee gets the device code parsed as an integer, an
                            ' empty string and False; the comm port on TimeMain.AxFP_CLOCK is
                            ' closed right after.
                            dbEnrollTble = Backup_TimmyEmployee(dbEnrollTble, Integer.Parse(strDevCode), "", False, strDatabaseType)
                            TimeMain.AxFP_CLOCK.CloseCommPort()
                        Else

                            ' A frmDeviceSdk instance that is never displayed provides the AxSBXPC
                            ' control. DotNET is called on the control before connecting, and the
                            ' instance is disposed once the backup has run or the connect has
                            ' failed.
                            Dim objFrm As New frmDeviceSdk
                            objFrm.AxSBXPC.DotNET()

                            Dim objF As Boolean = ModDev.Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            ' A failed connect shows nothing and builds no grid; the SDK form is
                            ' still disposed below.
                            If Not objF Then

                            ElseIf objF = True Then
                                Grid_Dataset()
                                Fill_grid()
                                dbEnrollTble = New DataTable
                                dbEnrollTble = dsEnrolls.Tables(0)
                                ' In device-code mode Backup_Employee gets the parsed device code,
                                ' an empty string and False; the unique-id branches further down
                                ' pass intDeviceCode, strDevCode and True instead.
                                dbEnrollTble = Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, Integer.Parse(strDevCode), "", False, strDatabaseType)
                                objFrm.AxSBXPC.Disconnect()
                            End If
                            objFrm.Dispose()
                        End If
                    ElseIf (strBrand = "Cloud" Or strBrand = "Face With Temperature") And strUniqueId.Length > 0 Then
                        ' This product is read through Backup_PelviVel, as in the device-code
                        ' branch, even though it is reached as a cloud device.
                        If strProduct = "F7" Then
                            Grid_Dataset()
                            Fill_grid()
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            dbEnrollTble = Backup_PelviVel(dbEnrollTble, strDevCode, 1, strDatabaseType)
                        ElseIf strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Then
                            Grid_Dataset()
                            Fill_grid()
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            dbEnrollTble = Backup_PelviVel_Cloud(dbEnrollTble, strDevCode, 1, strUniqueId, strDatabaseType)
                        Else
                            Dim objFrm As New frmDeviceSdk
                            objFrm.AxSBXPC.DotNET()
                            ' Connect_SecurEye is given strUniqueId where the device-code branch
                            ' gives strDevCode.
                            Dim objF As Boolean = ModDev.Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If Not objF Then

                            ElseIf objF = True Then
                                Grid_Dataset()
                                Fill_grid()
                                dbEnrollTble = New DataTable
                                dbEnrollTble = dsEnrolls.Tables(0)
                                dbEnrollTble = Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, intDeviceCode, strDevCode, True, strDatabaseType)
                                objFrm.AxSBXPC.Disconnect()
                            End If
                            objFrm.Dispose()
                        End If
                    ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                        If strProduct = "S-FB5K" Then
                            Dim objF As Boolean = ModDev.Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                            If Not objF Then
                            ElseIf objF = True Then
                                Grid_Dataset()
                                Fill_grid()
                                dbEnrollTble = New DataTable
                                dbEnrollTble = dsEnrolls.Tables(0)
                            End If
                        ElseIf strProduct = "S-F1k" Or strProduct = "S-F2k" Then

                        End If
                    End If
                End If
            ElseIf strOpTag = "RESTORE" Then
                ' RESTORE mode reads from the database only, so the device's online status is not
                ' checked.
                btnOperation.Text = "&Restore"
                btnOperation.Image = My.Resources.Save_icon
                Dim Ds_Bkup As New DataSet
                ' Both blnCloud branches make the same call. The DataSet must contain tables named
                ' EmpMst and Backup_Dt; if EmpMst is absent, dtEmpBack is Nothing and the Copy
                ' below throws into the Catch.
                Using objDevice As New BCLDevice(G_ConString, 0, strDatabaseType)
                    If blnCloud Then
                        Ds_Bkup = objDevice.GetDeviceBackupEmployee(strDevCode, strDatabaseType)
                        dtEmpBack = Ds_Bkup.Tables("EmpMst")
                        dtBackDt = Ds_Bkup.Tables("Backup_Dt")
                    Else
                        Ds_Bkup = objDevice.GetDeviceBackupEmployee(strDevCode, strDatabaseType)
                        dtEmpBack = Ds_Bkup.Tables("EmpMst")
                        dtBackDt = Ds_Bkup.Tables("Backup_Dt")
                    End If
                End Using
                dsEnrolls = New DataSet
                ' The grid gets a Copy, so ticking rows in it never changes dtEmpBack.
                dsEnrolls.Tables.Add(dtEmpBack.Copy)
                Fill_RestoreGrid()
            ElseIf strOpTag = "DELETE" Then
                btnOperation.Text = "&Delete"
                btnOperation.Image = My.Resources.delete
                ' DELETE builds and binds the empty grid before the online check, so an offline
                ' device still shows the columns with no rows.
                Grid_Dataset()
                Fill_DeleteGrid()
                If strDevStatus.ToUpper = "ONLINE" Then
                    ' Unlike BACKUP, this product list does not depend on the brand, and it also
                    ' includes the cloud product that BACKUP handles in its unique-id branch.
                    If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                        dbEnrollTble = New DataTable
                        dbEnrollTble = dsEnrolls.Tables(0)
                        If strProduct = "S-BC70" Then
                            dbEnrollTble = Backup_PelviVel_SFB14K(dbEnrollTble, strDevCode, 1, strDatabaseType)
                        Else
                            dbEnrollTble = Backup_PelviVel(dbEnrollTble, strDevCode, 1, strDatabaseType)
                        End If
                    ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                        dbEnrollTble = New DataTable
                        dbEnrollTble = dsEnrolls.Tables(0)
                        dbEnrollTble = Backup_Sylvia(dbEnrollTble, strDevCode, 1, strDatabaseType)
                    ElseIf strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then
                        Dim objFrm As New frmDeviceSdk
                        objFrm.AxSBXPC.DotNET()
                        Dim objF As Boolean = ModDev.Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                        If Not objF Then

                        ElseIf objF = True Then

                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            dbEnrollTble = Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, Integer.Parse(strDevCode), "", False, strDatabaseType)
                            objFrm.AxSBXPC.Disconnect()
                        End If
                        objFrm.Dispose()

                    ElseIf strBrand = "Face With Temperature" Then
                        Dim objFrm As New frmDeviceSdk
                        objFrm.AxSBXPC.DotNET()

                        Dim Objconncontemp As Boolean
                        If strUniqueId.Length = 0 Then
                            Objconncontemp = ModDev.Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                        Else
                            Objconncontemp = ModDev.Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                        End If

                        If Not Objconncontemp Then

                        ElseIf Objconncontemp = True Then

                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            If strUniqueId.Length = 0 Then
                                dbEnrollTble = Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, Integer.Parse(strDevCode), "", False, strDatabaseType)
                            Else
                                dbEnrollTble = Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, intDeviceCode, strDevCode, True, strDatabaseType)
                            End If
                            objFrm.AxSBXPC.Disconnect()
                        End If
                        objFrm.Dispose()

                    ElseIf strBrand = "Cloud" Then
                        Dim objFrm As New frmDeviceSdk
                        objFrm.AxSBXPC.DotNET()
                        Dim objF As Boolean = ModDev.Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                        If Not objF Then

                        ElseIf objF = True Then

                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            dbEnrollTble = Backup_Employee(objFrm.AxSBXPC, dbEnrollTble, intDeviceCode, strDevCode, True, strDatabaseType)
                            objFrm.AxSBXPC.Disconnect()
                        End If
                        objFrm.Dispose()

                    End If
                End If
            ElseIf strOpTag = "UPLOAD" Then
                btnOperation.Text = "&Upload"
                btnOperation.Image = My.Resources.button_upload_01
                ' UPLOAD reads only from the database at load time; the device is contacted when
                ' the button is pressed.
                Fill_UploadGrid()

            ElseIf strOpTag = "ADMIN" Then
                btnOperation.Text = "&Apply"
                cbAdmin.Visible = True
                btnOperation.Image = My.Resources.button_upload_01
                Grid_Permission()
                Fill_PermissionGrid()
                ' The reader is picked by product code; any product not listed falls to
                ' Get_permission, which uses the AxSBXPC control.
                If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                    Get_Permission_Pelvivel(1)
                ElseIf strProduct = "S-B10CB" Then
                    Get_Permission_Sylvia(1)
                ElseIf strProduct = "S-FBD4K" Then
                    Get_Permission_Timmy()
                ElseIf strProduct = "S-B6CB" Then
                    Get_permission_temperature_SB6CB(strUniqueId)
                Else
                    Get_permission()
                End If
            ElseIf strOpTag = "SET_DURATION" Then
                btnOperation.Text = "&Save"
                btnOperation.Image = My.Resources.Save_icon
                grpduration.Visible = True
                Grid_Permission()
                Fill_PermissionGrid()
                If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                    Get_Permission_Pelvivel(1)
                ElseIf strProduct = "S-B10CB" Then
                    Get_Permission_Sylvia(1)
                ElseIf strProduct = "S-B6CB" Then
                    Get_permission_temperature_SB6CB(strUniqueId)
                Else
                    Get_permission()
                End If
            End If
            ' Cleared only after the grid is built, so CellEnter events raised while the columns
            ' were created did not set the search column.
            blnLoad = False
            ' Adding paint Event Handler for the form.

            AddHandler Me.Paint, AddressOf BorderPaint
            ' Resize invalidates the whole form so the border drawn in BorderPaint is redrawn at
            ' the new size.
            AddHandler Me.Resize, AddressOf Invalidate
            Dim col As DataGridViewColumn
            For Each col In dgvDisp.Columns

                ' Automatic sorting lets a header click sort the bound DataView;
                ' txt_Search_TextChanged later filters that same view.
                col.SortMode = DataGridViewColumnSortMode.Automatic
            Next
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub
#Region "Date_Fill"
    ''' <summary>
    ''' Refills cboDt from the backup_date column of DtRecord: the selection is reset and the items
    ''' cleared before the new source is set. When any dates are loaded, the first is selected,
    ''' which raises cboDt_SelectedIndexChanged.
    ''' </summary>
    Private Sub Fill_Backupdate(ByVal DtRecord As DataTable)

        cboDt.SelectedIndex = -1
        cboDt.Items.Clear()
        cboDt.LoadingType = CustomComboBox.CaricamentoCombo.ArrayOfString
        cboDt.SourceDataString = {"backup_date"}
        cboDt.SourceDataTable = DtRecord

        If cboDt.Items.Count > 0 Then
            cboDt.SelectedIndex = 0
        End If

    End Sub
#End Region

#Region "Delete_Function"

    ''' <summary>
    ''' Deletes each row of the given table from the device reached through the AxSBXPC control,
    ''' using the row's Enroll_No and Finger_No. EnableDevice is called with 0 before the loop and
    ''' with -1 after it, and the control is disconnected at the end, so the caller's Disconnect
    ''' that follows finds it already closed.
    ''' </summary>
    Public Sub Delete_Employee(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable)
        ' With On Error Resume Next, a statement that fails is skipped and the loop goes on;
        ' lblMessage ends up showing the outcome of the last row only.
        On Error Resume Next
        Dim vEnrollNumber As Integer
        Dim vFingerNumber As Integer
        Dim vErrorCode As Integer
        Dim vReturn As Boolean
        Dim Rw_cnt As Integer
        lblMessage.Text = "Working..."

        vReturn = AxSBXPC.EnableDevice(intDevId, 0)
        ' strDevCode is converted implicitly to Integer here; the SDK calls below use intDevId,
        ' not mMachineNumber.
        mMachineNumber = strDevCode

        ' A refused EnableDevice means the device did not answer: the message from gstrNoDevice is
        ' shown and nothing is deleted.
        If vReturn = False Then
            lblMessage.Text = gstrNoDevice
            AxSBXPC.Disconnect()
            Exit Sub
        End If

        For Rw_cnt = 0 To dbEnrollTble.Rows.Count - 1

            vEnrollNumber = dbEnrollTble.Rows(Rw_cnt).Item("Enroll_No")
            vFingerNumber = dbEnrollTble.Rows(Rw_cnt).Item("Finger_No")

            ' intDevId fills both machine-number arguments of DeleteEnrollData.
            vReturn = AxSBXPC.DeleteEnrollData(intDevId, vEnrollNumber, intDevId, vFingerNumber)

            If vReturn Then
                lblMessage.Text = "Employee " + vEnrollNumber.ToString + " Deleted"
            Else
                ' GetLastError fills vErrorCode by reference; ErrorPrint turns it into the text
                ' shown.
                AxSBXPC.GetLastError(vErrorCode)
                lblMessage.Text = ErrorPrint(vErrorCode)

            End If

        Next

        AxSBXPC.EnableDevice(intDevId, -1)
        AxSBXPC.Disconnect()
    End Sub
    ''' <summary>
    ''' Same delete loop through the module-level SBXPCDLL calls. Here Disconnect takes the machine
    ''' number, and EnableDevice is given 255 rather than -1 to end the session.
    ''' </summary>
    Public Sub Delete_Employee_temperature_SB6CB(ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable)
        On Error Resume Next
        Dim vEnrollNumber As Integer
        Dim vFingerNumber As Integer
        Dim vErrorCode As Integer
        Dim vReturn As Boolean
        Dim Rw_cnt As Integer
        lblMessage.Text = "Working..."

        vReturn = SBXPCDLL.EnableDevice(intDevId, 0)
        mMachineNumber = strDevCode

        If vReturn = False Then

            lblMessage.Text = gstrNoDevice
            SBXPCDLL.Disconnect(mMachineNumber)
            Exit Sub
        End If

        For Rw_cnt = 0 To dbEnrollTble.Rows.Count - 1

            vEnrollNumber = dbEnrollTble.Rows(Rw_cnt).Item("Enroll_No")
            vFingerNumber = dbEnrollTble.Rows(Rw_cnt).Item("Finger_No")

            vReturn = SBXPCDLL.DeleteEnrollData(intDevId, vEnrollNumber, intDevId, vFingerNumber)

            If vReturn Then
                lblMessage.Text = "Employee " + vEnrollNumber.ToString + " Deleted"

            Else
                SBXPCDLL.GetLastError(vErrorCode, 0)
                lblMessage.Text = ErrorPrint(vErrorCode)

            End If

        Next

        SBXPCDLL.EnableDevice(intDevId, 255)
        SBXPCDLL.Disconnect(mMachineNumber)
    End Sub
    ''' <summary>
    ''' Deletes one enroll entry after opening its own connection through ModDev.Connect. Standard
    ''' and Picture brands connect by device code; Cloud connects by unique id and uses
    ''' intDeviceCode as machine number. For any other brand only the SDK form is created and the
    ''' label set to Working.
    ''' </summary>
    Private Sub Delete_Employee(ByVal vEnrollNumber As Integer, ByVal vFingerNumber As Integer)

        Dim bIsConnected As Boolean = True
        On Error Resume Next
        Dim objFrm As New frmDeviceSdk
        objFrm.AxSBXPC.DotNET()
        Dim vCurDevice As Integer
        Dim vErrorCode As Integer
        Dim vReturn As Boolean
        Dim objF As Boolean
        lblMessage.Text = "Working..."

        If strBrand = "Standard" Or strBrand = "Picture" Then
            objF = ModDev.Connect(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
            If Not objF Then
                objFrm.Dispose()
                Exit Sub
            ElseIf objF = True Then

                ' strDevCode is converted implicitly to the machine number; a non-numeric code
                ' raises an error that On Error Resume Next skips.
                vReturn = objFrm.AxSBXPC.EnableDevice(strDevCode, 0)
                mMachineNumber = strDevCode

                If vReturn = False Then
                    lblMessage.Text = gstrNoDevice
                    objFrm.AxSBXPC.Disconnect()
                    objFrm.Dispose()
                    Exit Sub
                End If

                vReturn = objFrm.AxSBXPC.DeleteEnrollData(mMachineNumber, vEnrollNumber, vCurDevice, vFingerNumber)

                If vReturn Then
                    lblMessage.Text = "Employee " + vEnrollNumber.ToString + " Deleted"
                Else
                    objFrm.AxSBXPC.GetLastError(vErrorCode)
                    lblMessage.Text = ErrorPrint(vErrorCode)

                End If

                objFrm.AxSBXPC.EnableDevice(vCurDevice, -1)
                objFrm.AxSBXPC.Disconnect()
                objFrm.Dispose()
            End If
        ElseIf strBrand = "Cloud" Then
            objF = ModDev.Connect(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)
            If Not objF Then
            ElseIf objF = True Then

                ' Cloud devices are addressed by intDeviceCode once connected by unique id.
                vReturn = objFrm.AxSBXPC.EnableDevice(intDeviceCode, 0)
                mMachineNumber = intDeviceCode

                If vReturn = False Then
                    lblMessage.Text = gstrNoDevice
                    objFrm.AxSBXPC.Disconnect()
                    objFrm.Dispose()
                    Exit Sub
                End If

                vReturn = objFrm.AxSBXPC.DeleteEnrollData(mMachineNumber, vEnrollNumber, vCurDevice, vFingerNumber)

                If vReturn Then
                    lblMessage.Text = "Employee " + vEnrollNumber.ToString + " Deleted"
                Else
                    objFrm.AxSBXPC.GetLastError(vErrorCode)
                    lblMessage.Text = ErrorPrint(vErrorCode)

                End If

                objFrm.AxSBXPC.EnableDevice(vCurDevice, -1)
                objFrm.AxSBXPC.Disconnect()
                objFrm.Dispose()
            End If


            objFrm.Dispose()
        End If

    End Sub

#Region "FingerDelete_Device"

    ''' <summary>
    ''' Deletes each row's Enroll_No and Finger_No with FK_DeleteEnrollData on handle intDevStat,
    ''' without a connect step. The FK calls report success as 1: FK_EnableDevice with 0 must return
    ''' 1 before anything is deleted, and it is called with 1 after the loop. A failed row changes
    ''' only the label and does not stop the loop.
    ''' </summary>
    Private Sub DeleteFinger_PelviVel(ByVal intDevStat As Integer, ByVal dbEnrollTble As DataTable)
        On Error Resume Next
        Dim i As Integer
        Dim vEnrollNumber As Integer
        Dim vFingerNumber As Integer
        Dim intret As Integer

        intret = FK_EnableDevice(intDevStat, 0)

        If intret <> 1 Then 'No device connected
            Exit Sub
        End If

        ' DoEvents lets pending window messages run, so the label text set during the loop can be
        ' painted.
        System.Windows.Forms.Application.DoEvents()

        For i = 0 To dbEnrollTble.Rows.Count - 1
            vEnrollNumber = dbEnrollTble.Rows(i).Item("Enroll_No")
            vFingerNumber = dbEnrollTble.Rows(i).Item("Finger_No")

            intret = FK_DeleteEnrollData(intDevStat, vEnrollNumber, vFingerNumber)

            If intret = 1 Then
                lblMessage.Text = "Employee " + vEnrollNumber.ToString + " Deleted"
            Else
                lblMessage.Text = "Error during delete employee " + vEnrollNumber.ToString

            End If

        Next

        intret = FK_EnableDevice(intDevStat, 1)
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Works like DeleteFinger_PelviVel, but rows with Finger_No of 50 or more are treated as photo
    ''' entries and removed by card number with FK_DeleteEnrollPhoto. Cnt_21 records the photo
    ''' outcome: 0 before any photo row, 1 after a photo delete, and 2 once a photo delete has
    ''' returned -6, after which later photo rows make no call at all.
    ''' </summary>
    Private Sub DeleteFinger_PelviVel_SBC70(ByVal intDevStat As Integer, ByVal dbEnrollTble As DataTable)
        On Error Resume Next
        Dim i As Integer
        Dim vEnrollNumber As Integer
        Dim vFingerNumber As Integer
        Dim intret As Integer, Cnt_21 As Integer

        intret = FK_EnableDevice(intDevStat, 0)

        If intret <> 1 Then 'No device connected
            Exit Sub
        End If

        System.Windows.Forms.Application.DoEvents()

        For i = 0 To dbEnrollTble.Rows.Count - 1
            vEnrollNumber = dbEnrollTble.Rows(i).Item("Enroll_No")
            vFingerNumber = dbEnrollTble.Rows(i).Item("Finger_No")

            If vFingerNumber >= 50 Then
                If Cnt_21 <> 2 Then

                    ' Example: rows photo card 5 returning -6, finger card 5, photo card 7. Cnt_21
                    ' becomes 2, the finger row is still deleted, and the card 7 photo row makes
                    ' no call, so its label shows the finger row's return code against card 7.
                    intret = FK_DeleteEnrollPhoto(intDevStat, vEnrollNumber)
                    Cnt_21 = 1
                    If intret = -6 Then
                        Cnt_21 = 2
                    End If
                End If
            Else
                ' A fingerprint row is deleted only when the last return value was not -6; a -6
                ' from a photo delete (Cnt_21 = 2) does not stop them.
                If intret = 0 Or intret <> -6 Or Cnt_21 = 2 Then

                    intret = FK_DeleteEnrollData(intDevStat, vEnrollNumber, vFingerNumber)

                End If
            End If

            ' The label reflects intret as it stands after the row, which may come from an earlier
            ' row when this row made no call.
            If intret = 1 Then
                lblMessage.Text = "Employee " + vEnrollNumber.ToString + " Deleted"
            Else
                lblMessage.Text = "Error during delete employee " + vEnrollNumber.ToString

            End If

        Next

        intret = FK_EnableDevice(intDevStat, 1)
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Same delete loop on TimeMain.AxFP_CLOCK, which the caller has already opened with
    ''' Connect_TimmySecurEye. It ends by closing the comm port instead of disconnecting, and the
    ''' caller closes it again afterwards.
    ''' </summary>
    Public Sub Delete_Employee_Timmy(ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable)
        On Error Resume Next
        Dim vEnrollNumber As Integer
        Dim vFingerNumber As Integer
        Dim vErrorCode As Integer
        Dim vReturn As Boolean
        Dim Rw_cnt As Integer
        lblMessage.Text = "Working..."

        vReturn = TimeMain.AxFP_CLOCK.EnableDevice(intDevId, 0)
        mMachineNumber = strDevCode

        If vReturn = False Then
            lblMessage.Text = gstrNoDevice
            TimeMain.AxFP_CLOCK.CloseCommPort()
            Exit Sub
        End If

        For Rw_cnt = 0 To dbEnrollTble.Rows.Count - 1

            vEnrollNumber = dbEnrollTble.Rows(Rw_cnt).Item("Enroll_No")
            vFingerNumber = dbEnrollTble.Rows(Rw_cnt).Item("Finger_No")

            vReturn = TimeMain.AxFP_CLOCK.DeleteEnrollData(intDevId, vEnrollNumber, intDevId, vFingerNumber)

            If vReturn Then
                lblMessage.Text = "Employee " + vEnrollNumber.ToString + " Deleted"
            Else
                TimeMain.AxFP_CLOCK.GetLastError(vErrorCode)
                lblMessage.Text = ErrorPrint(vErrorCode)

            End If

        Next

        TimeMain.AxFP_CLOCK.EnableDevice(intDevId, -1)
        TimeMain.AxFP_CLOCK.CloseCommPort()
    End Sub
    ''' <summary>
    ''' Deletes by card number alone through H_Bio.CmdDeleteUserInfo with 0 as second argument, so
    ''' Finger_No is read but not used, and a card listed on two rows is deleted twice. For these
    ''' calls 0 means success, and there is no enable and disable step around the loop.
    ''' </summary>
    Private Sub DeleteFinger_HSeries(ByVal intDevStat As Integer, ByVal dbEnrollTble As DataTable)

        On Error Resume Next
        Dim i As Integer
        Dim vEnrollNumber As Integer
        Dim vFingerNumber As Integer
        Dim intret As Integer

        System.Windows.Forms.Application.DoEvents()

        For i = 0 To dbEnrollTble.Rows.Count - 1
            vEnrollNumber = dbEnrollTble.Rows(i).Item("Enroll_No")
            vFingerNumber = dbEnrollTble.Rows(i).Item("Finger_No")

            intret = H_Bio.CmdDeleteUserInfo(vEnrollNumber, 0)

            If intret = 0 Then
                lblMessage.Text = "Employee " + vEnrollNumber.ToString + " Deleted"
            Else
                lblMessage.Text = "Error during delete employee " + vEnrollNumber.ToString
            End If

        Next

        System.Windows.Forms.Application.DoEvents()

    End Sub
#End Region
#End Region
    ''' <summary>
    ''' Applies the current operation to the checked rows. Each mode first counts Sel, then filters
    ''' a copy of the bound table into Dt_Temp, which several writer routines read directly. The
    ''' branch taken depends on brand, product and unique id as in Load. Many branches end by
    ''' closing and disposing the form, and any exception is shown by ShowErrorMessage.
    ''' </summary>
    Private Sub btnOperation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOperation.Click
        Try

            Dt_Temp.Clear()
            Dim Rw_Sel As Integer
            Dim dtTemp As New DataTable

            If strOpTag = "BACKUP" Then
                ' AcceptChanges marks every row as unchanged, so the Copy taken next carries no
                ' pending row states.
                dsEnrolls.Tables(0).AcceptChanges()
                dtTemp.Clear()
                dtTemp = dsEnrolls.Tables(0).Copy
                ' Compute counts the rows whose Sel is True; rows holding False or DBNull are not
                ' counted, and a count of 0 stops with a prompt.
                Rw_Sel = dtTemp.Compute("count(Sel)", "Sel=True")
                If Rw_Sel = 0 Then
                    MessageBox.Show("Please Select Employee...", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' The Sel filter is set first; ToTable then copies the rows that pass it,
                    ' without the Emp_Name and Sel columns, which is the shape sent to the
                    ' Temp_Mst_DevBackup table.
                    dtTemp.DefaultView.RowFilter = "Sel=true"
                    dtTemp.Columns.Remove("Emp_Name")
                    dtTemp.Columns.Remove("Sel")
                    Dt_Temp.Clear()
                    Dt_Temp = dtTemp.DefaultView.ToTable()

                    Using objDevice As New BCLDevice(G_ConString, 0, strDatabaseType)
                        ' A positive count means rows reached the temporary table. The statement
                        ' that follows depends on the database: SQL runs exec
                        ' sp_InsertDeviceBackUP, ACCESS calls InsertDeviceBackUP, and any other
                        ' type passes the procedure name without exec.
                        Dim cnt As Integer = objDevice.BulkRecordInsert(Dt_Temp, "Temp_Mst_DevBackup", strDatabaseType)
                        If cnt > 0 Then
                            Using objDevice1 As New BCLDevice(G_ConString, 0, strDatabaseType)
                                If strDatabaseType.ToUpper = "SQL" Then
                                    objDevice1.DeleteBackup("exec sp_InsertDeviceBackUP", "SQL")
                                ElseIf strDatabaseType.ToUpper = "ACCESS" Then
                                    objDevice1.InsertDeviceBackUP("InsertDeviceBackUP", strDatabaseType, "")
                                Else
                                    objDevice1.DeleteBackup("sp_InsertDeviceBackUP", strDatabaseType)
                                End If
                            End Using
                            MessageBox.Show("BackUp Successfully taken", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("Sorry, Fingures data is not available", "No Records Found", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        End If
                    End Using
                    ' After a confirmed save the form closes whether or not rows were inserted;
                    ' declining the confirmation leaves it open.
                    Me.Close() : Me.Dispose()
                    Exit Sub
                End If
            ElseIf strOpTag = "RESTORE" Then
                dsEnrolls.Tables(0).AcceptChanges()

                ' The count is taken on the bound table itself, not on a copy.
                Rw_Sel = dsEnrolls.Tables(0).Compute("count(Sel)", "Sel=True")
                If Rw_Sel = 0 Then
                    MessageBox.Show("Please Select Employee...", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf MessageBox.Show("Are you sure you want to restore Fingerprint ?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    dsEnrolls.Tables(0).AcceptChanges()
                    dtTemp.Clear()
                    dtTemp = dsEnrolls.Tables(0).Copy
                    Dim objFrm As frmDeviceSdk
                    Dim Dt_Failed As DataTable = Nothing
                    ' The filter form Sel=1 is used here and in the other writer modes; BACKUP
                    ' uses Sel=true.
                    dtTemp.DefaultView.RowFilter = "Sel=1"
                    Dt_Temp = dtTemp.DefaultView.ToTable()

                    ' The same brand and product split as in Load decides the restore routine.
                    ' Each routine receives the selected rows, because Dt_Temp.DefaultView.Table
                    ' is Dt_Temp itself, and most also receive an empty clone of the bound table.
                    If (strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Or strBrand = "Face With Temperature") And strUniqueId.Length = 0 Then
                        If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F30" Then
                            Dim Dt_Tge As New DataTable
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            Dt_Tge = dsEnrolls.Tables(0).Clone
                            If strProduct = "S-BC70" Then
                                ' The restore routine returns a table that replaces Dt_Tge; the
                                ' message below depends only on whether that table has rows.
                                Dt_Tge = Restore_PelviVel_SFB14K(1, Dt_Temp.DefaultView.Table, Dt_Tge)
                            Else
                                Dt_Tge = Restore_PelviVel(1, Dt_Temp.DefaultView.Table, Dt_Tge)
                            End If
                            If Dt_Tge.Rows.Count = 0 Then
                                MessageBox.Show("Selected Fingerprint Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageBox.Show("Selected Fingerprint Not Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            Me.Close() : Me.Dispose()
                            Exit Sub
                        ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                            Dim Dt_Tge As New DataTable
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            Dt_Tge = dsEnrolls.Tables(0).Clone
                            ' Restore_Hseries is given the device code converted to Double and the
                            ' full connection settings, instead of the handle value 1 used by the
                            ' FK restores.
                            Dt_Tge = Restore_Hseries(Convert.ToDouble(strDevCode), strIpAddress, strCommunication,
                                                    intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct, Dt_Temp.DefaultView.Table, Dt_Tge)
                            ' The IsNot Nothing test covers a routine that returns Nothing; that
                            ' case is reported as not restored.
                            If Dt_Tge IsNot Nothing AndAlso Dt_Tge.Rows.Count = 0 Then
                                MessageBox.Show("Selected Fingerprint Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageBox.Show("Selected Fingerprint Not Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            Me.Close() : Me.Dispose()
                            Exit Sub
                        ElseIf strProduct = "S-FBD4K" Then
                            Dim objF As Boolean = Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            ' A failed connect leaves the method with the form open and no
                            ' message.
                            If Not objF Then
                                Exit Sub
                            ElseIf objF = True Then
                                Dim Dt_Tge As New DataTable
                                dbEnrollTble = New DataTable
                                dbEnrollTble = dsEnrolls.Tables(0)
                                Dt_Tge = dsEnrolls.Tables(0).Clone
                                Dt_Tge = Restore_TimmyEmployee(Integer.Parse(strDevCode), Dt_Temp.DefaultView.Table, Dt_Tge, False)
                                TimeMain.AxFP_CLOCK.CloseCommPort()
                                If Dt_Tge.Rows.Count = 0 Then
                                    MessageBox.Show("Selected Fingerprint Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("Selected Fingerprint Not Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                Me.Close() : Me.Dispose()
                                Exit Sub
                            End If
                        Else
                            objFrm = New frmDeviceSdk()
                            objFrm.AxSBXPC.DotNET()
                            Dim objF As Boolean = Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If Not objF Then
                            ElseIf objF = True Then
                                Dim Dt_Tge As New DataTable
                                dbEnrollTble = New DataTable
                                dbEnrollTble = dsEnrolls.Tables(0)
                                ' Dt_Tge here is an empty table with no columns; the routine's
                                ' result goes to Dt_Failed, which the common check after the brand
                                ' branches reads.
                                Dt_Failed = Restore_Employee(objFrm.AxSBXPC, Integer.Parse(strDevCode), Dt_Temp.DefaultView.Table, Dt_Tge, False, "SQL")
                                objFrm.AxSBXPC.Disconnect()

                            End If
                            objFrm.Dispose()
                        End If
                    ElseIf (strBrand = "Cloud" Or strBrand = "Face With Temperature") And strUniqueId.Length > 0 Then
                        If strProduct = "F7" Then
                            Dim Dt_Tge As New DataTable
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            Dt_Tge = dsEnrolls.Tables(0).Clone
                            Dt_Tge = Restore_PelviVel(1, Dt_Temp.DefaultView.Table, Dt_Tge)
                            If Dt_Tge IsNot Nothing AndAlso Dt_Tge.Rows.Count = 0 Then
                                MessageBox.Show("Selected Fingerprint Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageBox.Show("Selected Fingerprint Not Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            Me.Close() : Me.Dispose()
                            Exit Sub
                        Else
                            objFrm = New frmDeviceSdk()
                            objFrm.AxSBXPC.DotNET()
                            Dim objF As Boolean = Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If Not objF Then
                            ElseIf objF = True Then
                                Dim Dt_Tge As New DataTable
                                dbEnrollTble = New DataTable
                                dbEnrollTble = dsEnrolls.Tables(0)
                                Dt_Failed = Restore_Employee(objFrm.AxSBXPC, intDeviceCode, Dt_Temp.DefaultView.Table, Dt_Tge, True, "SQL")
                                objFrm.AxSBXPC.Disconnect()
                            End If
                            objFrm.Dispose()
                        End If
                    ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                        If strProduct = "S-FB5K" Then
                            Dim objF As Boolean = Connect_Zkeeper(strCommunication, strIpAddress, intPortNum)
                            If Not objF Then
                            ElseIf objF = True Then
                                dbEnrollTble = New DataTable
                                dbEnrollTble = dsEnrolls.Tables(0)
                            End If
                        ElseIf strProduct = "S-F1k" Or strProduct = "S-F2k" Then

                        End If
                    End If

                    ' Only a restore that was sent and refused no row is reported as done.
                    If Dt_Failed IsNot Nothing AndAlso Dt_Failed.Rows.Count = 0 Then
                        MessageBox.Show("Selected Fingerprint Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Selected Fingerprint Not Restore Successfully...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    Me.Close() : Me.Dispose()
                    Exit Sub
                End If

            ElseIf strOpTag = "DELETE" Then
                ' DELETE checks the brand first and the product second, the reverse of the order
                ' Load uses.
                dsEnrolls.Tables(0).AcceptChanges()
                dtTemp.Clear()
                dtTemp = dsEnrolls.Tables(0).Copy

                Rw_Sel = dtTemp.Compute("count(Sel)", "Sel=True")
                If Rw_Sel = 0 Then
                    MessageBox.Show("Please Select Employee...", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If


                ' Declining the confirmation skips every delete but still reaches the Close at the
                ' end of this branch.
                If MessageBox.Show(ConfirmationMessage(MessageBoxMessage.Delete), GetCaption(Caption.Delete), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    dtTemp.DefaultView.RowFilter = "Sel=1"
                    Dt_Temp.Clear()
                    Dt_Temp = dtTemp.DefaultView.ToTable()

                    If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then

                        ' No connect call precedes the FK-based delete. The success message does
                        ' not depend on per-row results, which appear only in lblMessage.
                        If strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            DeleteFinger_PelviVel(1, Dt_Temp.DefaultView.Table)
                            MessageBox.Show("Select finger deleted successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub

                        ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            ' DeleteFinger_HSeries deletes by card number only, so every finger of
                            ' a selected card is removed.
                            DeleteFinger_HSeries(1, Dt_Temp.DefaultView.Table)
                            MessageBox.Show("Select finger deleted successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        ElseIf strProduct = "S-FBD4K" Then
                            Dim objF As Boolean = Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            ' A failed connect falls through to the Close at the end of the DELETE
                            ' branch without a message.
                            If Not objF Then
                            ElseIf objF = True Then
                                Delete_Employee_Timmy(Integer.Parse(strDevCode), Dt_Temp.DefaultView.Table)
                                TimeMain.AxFP_CLOCK.CloseCommPort()
                                MessageBox.Show("Select finger deleted successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        Else
                            Dim objFrm As New frmDeviceSdk
                            objFrm.AxSBXPC.DotNET()
                            Dim objF As Boolean = Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If Not objF Then
                            ElseIf objF = True Then
                                Delete_Employee(objFrm.AxSBXPC, Integer.Parse(strDevCode), Dt_Temp.DefaultView.Table)
                                objFrm.AxSBXPC.Disconnect()
                            End If
                            objFrm.Dispose()
                        End If
                    ElseIf strBrand = "Cloud" Then
                        ' The cloud product deletes through the FK routine and exits with the form
                        ' still open and no message box.
                        If strProduct = "F7" Then
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            DeleteFinger_PelviVel(1, Dt_Temp.DefaultView.Table)
                            Exit Sub
                        Else
                            Dim objFrm As New frmDeviceSdk
                            objFrm.AxSBXPC.DotNET()
                            Dim objF As Boolean = Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If Not objF Then
                            ElseIf objF = True Then
                                Delete_Employee(objFrm.AxSBXPC, intDeviceCode, Dt_Temp.DefaultView.Table)
                                objFrm.AxSBXPC.Disconnect()
                            End If
                            objFrm.Dispose()
                        End If

                    ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                        ' The network face branch makes no delete call; it reaches the Close below
                        ' with nothing deleted.
                        If strProduct = "S-FB5K" Then
                        ElseIf strProduct = "S-F1k" Or strProduct = "S-F2k" Then

                        End If
                    ElseIf strBrand = "Face With Temperature" Then
                        ' The last argument of the SB6CB connect tells it whether the first
                        ' argument is a unique id. With a unique id, strDevCode is then
                        ' overwritten with intDeviceCode, so the parse below and every later use
                        ' of strDevCode see that number. The If that follows is separate, so both
                        ' product tests run.
                        If strProduct = "S-B6CB" Then
                            Dim objF As Boolean
                            If strUniqueId.Length = 0 Then
                                objF = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                            Else
                                objF = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                            End If
                            If strUniqueId.Length > 0 Then
                                strDevCode = intDeviceCode
                            End If
                            If Not objF Then

                                ' Connection with device is failure, If failure then return from this function.
                            ElseIf objF = True Then

                                Delete_Employee_temperature_SB6CB(Integer.Parse(strDevCode), Dt_Temp.DefaultView.Table)
                                SBXPCDLL.Disconnect(Integer.Parse(strDevCode))

                            End If
                        End If
                        If strProduct = "S-BC70" Then
                            dbEnrollTble = New DataTable
                            dbEnrollTble = dsEnrolls.Tables(0)
                            DeleteFinger_PelviVel_SBC70(1, Dt_Temp.DefaultView.Table)
                            MessageBox.Show("Select finger deleted successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                End If
                ' Reached after any DELETE path that does not exit earlier, including a declined
                ' confirmation, so the form closes even when nothing was deleted.
                Me.Close() : Me.Dispose()
                Exit Sub
            ElseIf strOpTag = "UPLOAD" Then
                dsEnrolls.Tables(0).AcceptChanges()
                dtTemp.Clear()
                dtTemp = dsEnrolls.Tables(0).Copy
                ' The count is taken on the bound table, while the filter below is applied to the
                ' copy dtTemp.
                Rw_Sel = dsEnrolls.Tables(0).Compute("count(Sel)", "Sel=True")
                If Rw_Sel = 0 Then
                    MessageBox.Show("Please Select Employee...", GetCaption(Caption.Require), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                ElseIf MessageBox.Show("Are you sure you want to Upload Name?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    dtTemp.DefaultView.RowFilter = "Sel=1"
                    Dt_Temp.Clear()
                    Dt_Temp = dtTemp.DefaultView.ToTable()
                    If strBrand = "Standard" Or strBrand = "Picture" Or strBrand = "Face and Finger" Then

                        If strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                            ' SetName_PelviVel and SetName_HSeries are given the columns renamed to
                            ' Card_No and Name. Set_EmployeeName and the SB6CB writer read the
                            ' original CardNo and Employee Name. Renaming Dt_Temp leaves the
                            ' grid's table untouched, because ToTable made a separate copy.
                            Dt_Temp.Columns("CardNo").ColumnName = "Card_No"
                            Dt_Temp.Columns("Employee Name").ColumnName = "Name"
                            Dim dtfail As DataTable = Dt_Temp.Clone

                            ' SetName_PelviVel receives the selected rows and an empty clone of
                            ' them with the renamed columns.
                            SetName_PelviVel(1, Dt_Temp, dtfail)

                            MessageBox.Show("Employee Name uploaded successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub

                        ElseIf strProduct = "S-B7C" Or strProduct = "S-B10CB" Then

                            Dt_Temp.Columns("CardNo").ColumnName = "Card_No"
                            Dt_Temp.Columns("Employee Name").ColumnName = "Name"
                            Dim dtfail As DataTable = Dt_Temp.Clone

                            SetName_HSeries(1, Dt_Temp, dtfail)

                            MessageBox.Show("Employee Name uploaded successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub

                        ElseIf strProduct = "S-FBD4K" Then
                            ' On a failed connect the method exits with the form open; on success
                            ' it shows the message and closes.
                            Dim objF As Boolean = Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword,
                                                         intCommPort, intbaudRate, strBrand)
                            If Not objF Then
                                Exit Sub
                            ElseIf objF = True Then
                                ' Dt_Temp.DefaultView.Table is Dt_Temp itself; the Sel filter was
                                ' set on dtTemp's view, and ToTable has already kept only the
                                ' checked rows.
                                Set_EmployeeName_Timmy(Integer.Parse(strDevCode), Dt_Temp.DefaultView.Table)
                                TimeMain.AxFP_CLOCK.CloseCommPort()
                                MessageBox.Show("Employee Name uploaded successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Me.Close() : Me.Dispose()
                                Exit Sub
                            Else
                                Exit Sub
                            End If
                        Else
                            Dim objFrm As New frmDeviceSdk
                            objFrm.AxSBXPC.DotNET()
                            ' SDK path: Set_EmployeeName writes each name and disconnects the
                            ' control itself before the Disconnect that follows.
                            Dim objF As Boolean = Connect_SecurEye(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If Not objF Then
                            ElseIf objF = True Then
                                Set_EmployeeName(objFrm.AxSBXPC, Integer.Parse(strDevCode), Dt_Temp.DefaultView.Table)
                                objFrm.AxSBXPC.Disconnect()
                            End If
                            objFrm.Dispose()
                        End If
                    ElseIf strBrand = "Cloud" Then
                        If strProduct = "F7" Then
                            Dt_Temp.Columns("CardNo").ColumnName = "Card_No"
                            Dt_Temp.Columns("Employee Name").ColumnName = "Name"
                            Dim dtfail As DataTable = Dt_Temp.Clone

                            SetName_PelviVel(1, Dt_Temp, dtfail)

                            MessageBox.Show("Employee Name uploaded successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        Else
                            Dim objFrm As New frmDeviceSdk
                            objFrm.AxSBXPC.DotNET()
                            ' Cloud devices connect by unique id and are written with
                            ' intDeviceCode as machine number.
                            Dim objF As Boolean = Connect_SecurEye(objFrm.AxSBXPC, strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)
                            If Not objF Then
                            ElseIf objF = True Then
                                Set_EmployeeName(objFrm.AxSBXPC, intDeviceCode, Dt_Temp.DefaultView.Table)
                                objFrm.AxSBXPC.Disconnect()
                            End If
                            objFrm.Dispose()
                        End If

                    ElseIf strBrand = "Face" And strCommunication = "NETWORK" Then
                        If strProduct = "S-FB5K" Then
                        ElseIf strProduct = "S-F1k" Or strProduct = "S-F2k" Then

                        End If
                    ElseIf strBrand = "Face With Temperature" Then
                        If strProduct = "S-B6CB" Then
                            Dim objF As Boolean
                            If strUniqueId.Length = 0 Then
                                objF = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
                            Else
                                objF = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
                            End If
                            If strUniqueId.Length > 0 Then
                                strDevCode = intDeviceCode
                            End If
                            If Not objF Then
                                ' Connection with device is failure, If failure then return from this function.
                            ElseIf objF = True Then

                                ' The names go out under the device code parsed after the possible
                                ' overwrite with intDeviceCode above.
                                Set_EmployeeName_temperature_sb6cb(Integer.Parse(strDevCode), Dt_Temp.DefaultView.Table)
                                SBXPCDLL.Disconnect(Integer.Parse(strDevCode))

                            End If
                        End If
                        If strProduct = "S-BC70" Then
                            Dt_Temp.Columns("CardNo").ColumnName = "Card_No"
                            Dt_Temp.Columns("Employee Name").ColumnName = "Name"
                            Dim dtfail As DataTable = Dt_Temp.Clone

                            SetName_PelviVel(1, Dt_Temp, dtfail)

                            ' Of the SetName_PelviVel calls, only this one looks at dtfail: any
                            ' row in it turns the message into a failure notice.
                            If dtfail.Rows.Count = 0 Then
                                MessageBox.Show("Employee Name uploaded successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            Else
                                MessageBox.Show("Employee Name not uploaded successfully..", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Reached by the SDK and temperature paths, the network face branch and a declined
                ' confirmation; the form then closes.
                Me.Close() : Me.Dispose()
                Exit Sub
            ElseIf strOpTag = "ADMIN" Then
                ' ADMIN does not check that any row is selected; with none checked the writers
                ' receive empty tables.
                Ds_Permission.Tables(0).AcceptChanges()
                dtTemp.Clear()
                dtTemp = Ds_Permission.Tables(0).Copy
                dtTemp.DefaultView.RowFilter = "Sel=1"
                Dt_Temp.Clear()
                Dt_Temp = dtTemp.DefaultView.ToTable()
                ' These products go through SetAdmin_PelviVel with a second table built from the
                ' grid's own view of Ds_Permission. That view stays filtered to checked rows until
                ' the form closes. Emp_Card is renamed to Card_No in the copy only.
                If strProduct = "S-BC70" Or strProduct = "S-B8CB" Or strProduct = "S-B251CB" Or strProduct = "S-B20CB" Or strProduct = "S-B25CB" Or strProduct = "F7" Or strProduct = "F30" Then
                    Dim dsemp As New DataSet
                    Dim dv As DataView
                    dv = Ds_Permission.Tables(0).DefaultView
                    dv.RowFilter = "Sel=True or Sel=1"
                    dsemp.Tables.Add(dv.ToTable())
                    dsemp.Tables(0).Columns("Emp_Card").ColumnName = "Card_No"
                    Dim dtfail As DataTable = dsemp.Tables(0).Clone
                    If cbAdmin.Checked Then
                        ' The second argument is the role flag: 1 when cbAdmin is checked, 0
                        ' otherwise.
                        SetAdmin_PelviVel(1, 1, strDatabaseType, dsemp, dtfail)
                    Else
                        SetAdmin_PelviVel(1, 0, strDatabaseType, dsemp, dtfail)
                    End If
                    MessageBox.Show("Permission Set Successfully", "Result", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Me.Close() : Me.Dispose()
                ElseIf strProduct = "S-B10CB" Then
                    Dim dsemp As New DataSet
                    Dim dv As DataView
                    dv = Ds_Permission.Tables(0).DefaultView
                    dv.RowFilter = "Sel=True or Sel=1"
                    dsemp.Tables.Add(dv.ToTable())
                    dsemp.Tables(0).Columns("Emp_Card").ColumnName = "Card_No"
                    Dim dtfail As DataTable = dsemp.Tables(0).Clone
                    If cbAdmin.Checked Then
                        SetAdmin_Sylvia(1, 1, strDatabaseType, dsemp, dtfail)
                    Else
                        SetAdmin_Sylvia(1, 0, strDatabaseType, dsemp, dtfail)
                    End If
                    MessageBox.Show("Permission Set Successfully", "Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close() : Me.Dispose()
                ElseIf strProduct = "S-B6CB" Then
                    If cbAdmin.Checked Then
                        Set_Permission_SB6CB(1)
                    Else
                        Set_Permission_SB6CB(0)
                    End If
                    Grid_Permission()
                    Fill_PermissionGrid()
                    Get_permission_temperature_SB6CB(strUniqueId)
                Else

                    ' Set_Permission reads Dt_Temp, built above from the checked rows, not the
                    ' grid; the list is reloaded before the form closes.
                    If cbAdmin.Checked Then
                        Set_Permission(1)
                    Else
                        Set_Permission(0)
                    End If
                    Grid_Permission()
                    Fill_PermissionGrid()
                    Get_permission()
                    Me.Close() : Me.Dispose()
                End If
            ElseIf strOpTag = "SET_DURATION" Then
                ' Durations are sent only for products in this list, compared with exact,
                ' case-sensitive string equality; any other product gets a notice and the form
                ' closes.
                If strProduct = "S-B100" Or strProduct = "S-B300" Or strProduct = "S-B250" Or strProduct = "S-B90" Or strProduct = "S-B80" Or strProduct = "S-B75" Or strProduct = "S-B70" Or strProduct = "S-B30" Or strProduct = "S-B40" Or strProduct = "S-B20" Or strProduct = "S-B7C" Or strProduct = "SC-FB4K" Or strProduct = "S-B6CB" Or strProduct = "S-FB4K" Or strProduct = "S-F1K" Or strProduct = "S-F2K" Then
                    Ds_Permission.Tables(0).AcceptChanges()
                    dtTemp.Clear()
                    dtTemp = Ds_Permission.Tables(0).Copy
                    dtTemp.DefaultView.RowFilter = "Sel=1"
                    Dt_Temp.Clear()
                    ' Dt_Temp holds the checked rows that set_duration walks.
                    Dt_Temp = dtTemp.DefaultView.ToTable()
                    Dim dsemp As New DataSet
                    Dim dv As DataView
                    dv = Ds_Permission.Tables(0).DefaultView
                    dv.RowFilter = "Sel=True or Sel=1"
                    dsemp.Tables.Add(dv.ToTable())
                    dsemp.Tables(0).Columns("Emp_Card").ColumnName = "Card_No"
                    Dim dtfail As DataTable = dsemp.Tables(0).Clone

                    Dim objF As New frmDeviceSdk
                    objF.AxSBXPC.DotNET()
                    Dim blnConnected As Boolean = Connect_SecurEye(objF.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword,
                                             intCommPort, intbaudRate, strBrand)
                    ' On a failed connect the user is told, the control is disconnected and the
                    ' form stays open.
                    If Not blnConnected Then
                        MessageBox.Show("Unable to Connect Device", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        objF.AxSBXPC.Disconnect()
                        ' Connection with device is failure, If failure then return from this function.
                    ElseIf blnConnected = True Then

                        ' The whole Ds_Permission set and the two picker values are passed. The
                        ' form stays open afterwards whether or not the connect succeeded.
                        set_duration(objF.AxSBXPC, Ds_Permission, Integer.Parse(strDevCode), dtpFrom.Value, dtpTo.Value)
                        objF.AxSBXPC.Disconnect()

                    End If
                    objF.Dispose()
                Else
                    MessageBox.Show("Duration Cannot be Set with Selected Device!!", "Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close() : Me.Dispose()
                End If
            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub



    Private Sub cboDt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDt.SelectedIndexChanged

    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Dispose follows Close, as on every path in this form that finishes an operation.
        Me.Close() : Me.Dispose()
    End Sub
#Region "SetName_ALL"

    ''' <summary>
    ''' Writes each row's Employee Name to the device under the card number in CardNo with
    ''' SetUserName1, between EnableDevice 0 and -1, and counts the successes in arows. The count is
    ''' shown only when at least one name was written; failures change only lblMessage. Example: 5
    ''' rows with 2 refusals show a total of 3.
    ''' </summary>
    Public Sub Set_EmployeeName(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable)
        On Error Resume Next
        Dim eId As Integer
        Dim sName As String
        Dim vErrorCode As Integer
        Dim vReturn As Boolean
        Dim Rw_cnt As Integer
        Dim arows As Integer
        lblMessage.Text = "Working..."

        vReturn = AxSBXPC.EnableDevice(intDevId, 0)

        If vReturn = False Then
            lblMessage.Text = gstrNoDevice
            AxSBXPC.Disconnect()
            Exit Sub
        End If

        For Rw_cnt = 0 To dbEnrollTble.Rows.Count - 1

            ' The card number is converted implicitly from the CardNo cell to Integer; a value
            ' that does not convert raises an error that On Error Resume Next skips.
            eId = dbEnrollTble.Rows(Rw_cnt).Item("CardNo")
            sName = dbEnrollTble.Rows(Rw_cnt).Item("Employee Name")

            vReturn = AxSBXPC.SetUserName1(intDevId, eId, sName)

            If vReturn Then
                lblMessage.Text = "SetUserName OK"
                arows += 1

            Else
                AxSBXPC.GetLastError(vErrorCode)
                lblMessage.Text = ErrorPrint(vErrorCode)
            End If

        Next

        If arows > 0 Then
            MessageBox.Show("Total " + arows.ToString + " name update successfully", GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        AxSBXPC.EnableDevice(intDevId, -1)
        AxSBXPC.Disconnect()
    End Sub
    ''' <summary>
    ''' Same name writer through the module-level SBXPCDLL calls. It passes intDevId to Disconnect
    ''' and ends the session with EnableDevice 255 instead of -1.
    ''' </summary>
    Public Sub Set_EmployeeName_temperature_sb6cb(ByVal intDevId As Integer, ByVal dbEnrollTble As DataTable)
        On Error Resume Next
        Dim eId As Integer
        Dim sName As String
        Dim vErrorCode As Integer
        Dim vReturn As Boolean
        Dim Rw_cnt As Integer
        Dim arows As Integer
        lblMessage.Text = "Working..."

        vReturn = SBXPCDLL.EnableDevice(intDevId, 0)

        If vReturn = False Then
            lblMessage.Text = gstrNoDevice
            SBXPCDLL.Disconnect(intDevId)
            Exit Sub
        End If

        For Rw_cnt = 0 To dbEnrollTble.Rows.Count - 1

            eId = dbEnrollTble.Rows(Rw_cnt).Item("CardNo")
            sName = dbEnrollTble.Rows(Rw_cnt).Item("Employee Name")

            vReturn = SBXPCDLL.SetUserName1(intDevId, eId, sName)

            If vReturn Then
                lblMessage.Text = "SetUserName OK"
                arows += 1

            Else
                SBXPCDLL.GetLastError(vErrorCode, 0)
                lblMessage.Text = ErrorPrint(vErrorCode)
            End If

        Next

        If arows > 0 Then
            MessageBox.Show("Total " + arows.ToString + " name update successfully", GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        SBXPCDLL.EnableDevice(intDevId, 255)
        SBXPCDLL.Disconnect(intDevId)
    End Sub
    ''' <summary>
    ''' Opens its own connection through ModDev.Connect and writes the names in Dt_Temp rather than
    ''' a parameter table. Cloud devices use intDeviceCode as machine number, others strDevCode
    ''' converted implicitly. A refused write only fetches the error code and leaves lblMessage
    ''' unchanged.
    ''' </summary>
    Private Sub Set_EmployeeName()

        Dim bIsConnected As Boolean = True
        On Error Resume Next
        Dim objFrm As New frmDeviceSdk
        objFrm.AxSBXPC.DotNET()
        Dim eId As Integer
        Dim sName As String
        Dim vErrorCode As Integer
        Dim vReturn As Boolean
        Dim Rw_cnt As Integer
        Dim arows As Integer
        lblMessage.Text = "Working..."
        Dim objF As Boolean = Connect(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)

        If Not objF Then
            ' Connection with device is failure, If failure then return from this function.
            objFrm.Dispose()
            Exit Sub
        ElseIf objF = True Then
            If strBrand = "Cloud" Then
                vReturn = objFrm.AxSBXPC.EnableDevice(intDeviceCode, 0)
                mMachineNumber = intDeviceCode
            Else
                vReturn = objFrm.AxSBXPC.EnableDevice(strDevCode, 0)
                mMachineNumber = strDevCode

            End If

            If vReturn = False Then
                lblMessage.Text = gstrNoDevice
                objFrm.AxSBXPC.Disconnect()
                objFrm.Dispose()
                Exit Sub
            End If
            For Rw_cnt = 0 To Dt_Temp.Rows.Count - 1

                eId = Dt_Temp.Rows(Rw_cnt).Item("CardNo")
                sName = Dt_Temp.Rows(Rw_cnt).Item("Employee Name")

                vReturn = objFrm.AxSBXPC.SetUserName1(mMachineNumber, eId, sName)

                If vReturn Then
                    lblMessage.Text = "SetUserName OK"
                    arows += 1

                Else
                    objFrm.AxSBXPC.GetLastError(vErrorCode)
                End If

            Next
            If arows > 0 Then
                MessageBox.Show("Total " + arows.ToString + " name update successfully", GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            objFrm.AxSBXPC.EnableDevice(mMachineNumber, -1)
            objFrm.AxSBXPC.Disconnect()
            objFrm.Dispose()
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Locks grid rows by their status cell: a DBNull status gives 0 and keeps the row editable,
    ''' while any other stored value makes the row read-only and paints it silver, which
    ''' chk_All_CheckedChanged then leaves unchanged.
    ''' </summary>
    Private Sub ResetRow_Status()
        Dim i As Integer
        Dim stat As String
        Try
            For i = 0 To dgvDisp.Rows.Count - 1
                stat = IIf(IsDBNull(dgvDisp("status", i).Value), "0", dgvDisp("status", i).Value)
                If stat = "0" Then
                    dgvDisp.Rows(i).ReadOnly = False
                Else
                    dgvDisp.Rows(i).ReadOnly = True
                End If
                If dgvDisp.Rows(i).ReadOnly = True Then
                    dgvDisp.Rows(i).DefaultCellStyle.BackColor = Color.Silver

                End If

            Next
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sends every name in the current view of dsEnrolls to the device and marks the grid row at
    ''' the same index: on success the row stays editable with status False; on failure it is
    ''' locked, its status set to True and its colour turned silver. The view index is used as the
    ''' grid row index, which holds while the grid shows that table's default view. For Cloud,
    ''' strDevCode is first overwritten with strUniqueId.
    ''' </summary>
    Private Sub Fill_Existing_Employee()

        Dim bIsConnected As Boolean = True
        Dim objFrm As New frmDeviceSdk
        objFrm.AxSBXPC.DotNET()
        Try
            Dim eId As String
            Dim sName As String
            Dim vCurDevice As String
            Dim vReturn As String
            Dim Rw_cnt As Integer

            If strBrand = "Cloud" Then
                strDevCode = strUniqueId
            End If
            Dim objF As Boolean = Connect(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)

            If Not objF Then
                ' Connection with device is failure, If failure then return from this function.
                objFrm.Dispose()
                Exit Sub
            ElseIf objF = True Then
                If strBrand = "Cloud" Then
                    vReturn = objFrm.AxSBXPC.EnableDevice(intDeviceCode, 0)
                    mMachineNumber = intDeviceCode
                Else
                    vReturn = objFrm.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
                    mMachineNumber = Integer.Parse(strDevCode)
                End If


                If vReturn = False Then
                    lblMessage.Text = gstrNoDevice
                    objFrm.AxSBXPC.Disconnect()
                    objFrm.Dispose()
                    Exit Sub
                End If

                ' Iterating the DefaultView means a search filter in force limits which employees
                ' are sent.
                For Rw_cnt = 0 To dsEnrolls.Tables(0).DefaultView.Count - 1

                    eId = dsEnrolls.Tables(0).DefaultView(Rw_cnt).Item("CardNo")
                    sName = dsEnrolls.Tables(0).DefaultView(Rw_cnt).Item("Employee Name")
                    vReturn = objFrm.AxSBXPC.SetUserName1(mMachineNumber, CInt(eId), sName)

                    If vReturn Then
                        dgvDisp.Rows(Rw_cnt).ReadOnly = False
                        dgvDisp("status", Rw_cnt).Value = False


                    Else
                        dgvDisp.Rows(Rw_cnt).ReadOnly = True
                        dgvDisp("status", Rw_cnt).Value = True
                        dgvDisp.Rows(Rw_cnt).DefaultCellStyle.BackColor = Color.Silver
                    End If

                Next
                objFrm.AxSBXPC.EnableDevice(vCurDevice, -1)
                objFrm.AxSBXPC.Disconnect()
                objFrm.Dispose()
            End If

        Catch ex As Exception
            ' On an exception the control is disconnected and the SDK form disposed in the Catch
            ' as well.
            ShowErrorMessage(ex)
            objFrm.AxSBXPC.Disconnect()
            objFrm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Lists device users into Ds_Permission through the AxSBXPC control. ReadAllUserID loads the
    ''' device's user list, then GetAllUserID is called in a loop, one entry per call, until it
    ''' returns False. Names and roles come from dsEnrolls looked up by CardNo, so Grid_Permission
    ''' and Fill_PermissionGrid must have run first.
    ''' </summary>
    Private Sub Get_permission()

        Dim bIsConnected As Boolean = True
        Dim objFrm As New frmDeviceSdk
        objFrm.AxSBXPC.DotNET()
        Dim ReturnCode As Boolean
        Dim vEnrollNumber As Integer
        Dim vEMachineNumber As Integer
        Dim vName As String = ""
        Dim vFingerNumber As Integer
        Dim vPrivilege As Integer
        Dim vEnabled As Integer
        Dim vErrorCode As Integer
        Dim intDevId As Integer
        Dim hTempData As GCHandle
        ' The template array is pinned so its address stays fixed while GetEnrollData1 writes into
        ' it through the raw pointer; the handle is freed after the read loop.
        hTempData = GCHandle.Alloc(gTemplngEnrollData, GCHandleType.Pinned)
        Dim hTempDataAddr As IntPtr
        hTempDataAddr = hTempData.AddrOfPinnedObject

        Dim objF As Boolean

        ' For Cloud the unique id is copied into strDevCode, and that value stays in the field
        ' after this call.
        If strBrand = "Cloud" Then
            strDevCode = strUniqueId
        End If

        objF = Connect(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)

        If Not objF Then
            ' Connection with device is failure, If failure then return from this function.
            objFrm.Dispose()
            Exit Sub
        ElseIf objF = True Then

            If strBrand = "Cloud" Then
                ' The Boolean result of EnableDevice is stored in an Integer: True becomes -1 and
                ' False becomes 0, which the comparison with False then tests.
                intDevId = objFrm.AxSBXPC.EnableDevice(intDeviceCode, 0)
                mMachineNumber = intDeviceCode
            Else
                intDevId = objFrm.AxSBXPC.EnableDevice(Integer.Parse(strDevCode), 0)
                mMachineNumber = Integer.Parse(strDevCode)

            End If

            If intDevId = False Then
                lblMessage.Text = gstrNoDevice
                objFrm.AxSBXPC.Disconnect()
                objFrm.Dispose()
                Exit Sub
            End If

            intDevId = objFrm.AxSBXPC.ReadAllUserID(mMachineNumber)

            If intDevId = True Then
                lblMessage.Text = "ReadAllUserID OK"
            Else
                objFrm.AxSBXPC.GetLastError(vErrorCode)
                lblMessage.Text = ErrorPrint(vErrorCode)
                objFrm.AxSBXPC.EnableDevice(mMachineNumber, -1)
                objFrm.AxSBXPC.Disconnect()
                objFrm.Dispose()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ReturnCode = False
            gGetState = True
            Do
                ' A False result ends the list; the control is disconnected and its form disposed
                ' here, before the loop exits.
                intDevId = objFrm.AxSBXPC.GetAllUserID(mMachineNumber, vEnrollNumber, vEMachineNumber, vFingerNumber, vPrivilege, vEnabled)
                If Not intDevId Then
                    objFrm.AxSBXPC.EnableDevice(mMachineNumber, -1)
                    objFrm.AxSBXPC.Disconnect()
                    objFrm.Dispose()
                    Exit Do
                Else
                    ReturnCode = True
                    ' Only finger numbers below 50 are read and listed; entries at 50 or above are
                    ' passed over.
                    If vFingerNumber < 50 Then
                        ' When GetEnrollData1 fails, ReturnCode and vName record it, but the row
                        ' is still added.
                        intDevId = objFrm.AxSBXPC.GetEnrollData1(mMachineNumber, vEnrollNumber, vFingerNumber, vPrivilege, hTempDataAddr.ToInt64, glngEnrollPData)
                        Dim myTempRow As DataRow
                        Dim dtRow As DataRow
                        dtRow = Ds_Permission.Tables(0).NewRow

                        If Not intDevId Then
                            ReturnCode = False
                            vName = "GetEnrollData"
                            objFrm.AxSBXPC.GetLastError(vErrorCode)
                        End If

                        ' A new entry is dropped when a listed row has the same Emp_Card and
                        ' Finger_No and mMachineNumber equals the machine number the entry
                        ' reports; GoTo DBEnd leaves the row created by NewRow unused.
                        For Each myTempRow In Ds_Permission.Tables(0).Rows
                            If myTempRow("Emp_Card") = vEnrollNumber And mMachineNumber = vEMachineNumber And myTempRow("Finger_No") = vFingerNumber Then
                                lblMessage.Text = "Double ID"
                                GoTo DBEnd
                            End If
                        Next

                        ' The card number is quoted, so CardNo is compared as text, for example
                        ' CardNo='123'. The filter stays set on dsEnrolls' default view after the
                        ' loop.
                        dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & vEnrollNumber & "'"
                        If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                            intEmp_Id = CInt(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("employee_id"))
                            strEmpCode = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Code").ToString)
                            strEmpCard = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("CardNo").ToString)
                            strEmpName = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Name").ToString)
                            strEmpDevType = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("dev_admin").ToString)

                            dtRow.Item("sel") = 0
                            If blnCloud Then
                                dtRow.Item("Dev_Code") = strCloudId
                            Else
                                dtRow.Item("Dev_Code") = vEMachineNumber
                            End If
                            dtRow.Item("Emp_Code") = strEmpCode
                            dtRow.Item("Emp_Name") = strEmpName
                            dtRow.Item("Emp_Card") = strEmpCard

                            ' A device privilege above 0 always shows ADMIN; otherwise the
                            ' employee's stored dev_admin value is shown.
                            If vPrivilege > 0 Then
                                dtRow.Item("User_Type") = "ADMIN"
                            Else
                                dtRow.Item("User_Type") = strEmpDevType
                            End If
                        Else
                            ' A card not in the employee list gets Emp_Name NA and the card number
                            ' as both Emp_Code and Emp_Card, with USER unless the device privilege
                            ' is above 0.
                            intEmp_Id = 0
                            strEmpCode = "0"
                            strEmpCard = vEnrollNumber.ToString
                            strEmpName = "NA"

                            dtRow.Item("sel") = 0
                            If blnCloud Then
                                dtRow.Item("Dev_Code") = strCloudId
                            Else
                                dtRow.Item("Dev_Code") = vEMachineNumber
                            End If
                            dtRow.Item("Emp_Code") = strEmpCard
                            dtRow.Item("Emp_Name") = strEmpName
                            dtRow.Item("Emp_Card") = strEmpCard

                            If vPrivilege > 0 Then
                                dtRow.Item("User_Type") = "ADMIN"
                            Else
                                dtRow.Item("User_Type") = "USER"
                            End If
                        End If
                        dtRow.Item("Finger_No") = vFingerNumber
                        Ds_Permission.Tables(0).Rows.Add(dtRow)
                        dgvDisp.Refresh()
DBEnd:
                    End If

                End If
            Loop
            ' AcceptChanges leaves every added row unchanged, so the only pending changes later
            ' are the user's ticks.
            Ds_Permission.AcceptChanges()
            hTempData.Free()
            gGetState = False
            Me.Cursor = Cursors.Default
            If ReturnCode = True Then
                lblMessage.Text = "GetAllUserID OK"
            Else
                lblMessage.Text = vName + ":" + ErrorPrint(vErrorCode)
            End If
            ' The label is cleared last, replacing the result text set just before.
            lblMessage.Text = ""

            SBXPCDLL.EnableDevice(vEMachineNumber, 255)
            SBXPCDLL.Disconnect(vEMachineNumber)
        End If
    End Sub
    ''' <summary>
    ''' Same listing as Get_permission through the module-level SBXPCDLL calls; the parameter
    ''' shadows the field of the same name, and connection is by unique id when it is not empty.
    ''' When reading an entry's data fails the user chooses: Yes retries that entry, No keeps the
    ''' row without data, Cancel restores the device state, disconnects and leaves.
    ''' </summary>
    Private Sub Get_permission_temperature_SB6CB(ByVal strUniqueId As String)

        Dim bIsConnected As Boolean = True
        SBXPCDLL.DotNET()
        Dim ReturnCode As Boolean
        Dim vEnrollNumber As Integer
        Dim vEMachineNumber As Integer
        Dim vName As String = ""
        Dim vFingerNumber As Integer
        Dim vPrivilege As Integer
        Dim vEnabled As Integer
        Dim vErrorCode As Integer
        Dim i As Double
        Dim intDevId As Integer
        Dim hTempData As GCHandle
        hTempData = GCHandle.Alloc(gTemplngEnrollData, GCHandleType.Pinned)
        Dim hTempDataAddr As IntPtr
        hTempDataAddr = hTempData.AddrOfPinnedObject

        Dim objF As Boolean

        If strUniqueId.Length = 0 Then
            objF = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
        Else
            objF = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
        End If

        If Not objF Then
            ' Connection with device is failure, If failure then return from this function.
        ElseIf objF = True Then

            If strUniqueId.Length > 0 Then
                intDevId = SBXPCDLL.EnableDevice(intDeviceCode, 0)
                mMachineNumber = intDeviceCode
            Else
                intDevId = SBXPCDLL.EnableDevice(Integer.Parse(strDevCode), 0)
                mMachineNumber = Integer.Parse(strDevCode)

            End If

            If intDevId = False Then
                lblMessage.Text = gstrNoDevice
                SBXPCDLL.Disconnect(mMachineNumber)
                Exit Sub
            End If

            intDevId = SBXPCDLL.ReadAllUserID(mMachineNumber)

            If intDevId = True Then
                lblMessage.Text = "ReadAllUserID OK"
            Else
                SBXPCDLL.GetLastError(vErrorCode, 0)
                lblMessage.Text = ErrorPrint(vErrorCode)
                SBXPCDLL.EnableDevice(mMachineNumber, 255)
                SBXPCDLL.Disconnect(mMachineNumber)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            ReturnCode = False
            gGetState = True
            Do
                intDevId = SBXPCDLL.GetAllUserID(mMachineNumber, vEnrollNumber, vEMachineNumber, vFingerNumber, vPrivilege, vEnabled)
                If Not intDevId Then
                    SBXPCDLL.EnableDevice(mMachineNumber, 255)
                    SBXPCDLL.Disconnect(mMachineNumber)
                    Exit Do
                Else
                    ReturnCode = True
tryagin:
                    If vFingerNumber < 50 Then
                        intDevId = SBXPCDLL.GetEnrollData1(mMachineNumber, vEnrollNumber, vFingerNumber, vPrivilege, hTempDataAddr.ToInt64, glngEnrollPData)
                        Dim myTempRow As DataRow
                        Dim dtRow As DataRow
                        dtRow = Ds_Permission.Tables(0).NewRow

                        If Not intDevId Then
                            ReturnCode = False
                            vName = "GetEnrollData"
                            SBXPCDLL.GetLastError(vErrorCode, 0)
                            ' The MsgBox result is held in a Double and compared with vbYes and
                            ' vbCancel; any other answer continues to the row code below.
                            i = MsgBox(ErrorPrint(vErrorCode) + ": Continue ?", vbYesNoCancel, "GetEnrollData")
                            If i = vbYes Then
                                GoTo tryagin
                            ElseIf i = vbCancel Then
                                Me.Cursor = Cursors.Default
                                SBXPCDLL.EnableDevice(mMachineNumber, 255)
                                SBXPCDLL.Disconnect(mMachineNumber)
                                gGetState = False
                                Exit Sub
                            End If
                        End If

                        For Each myTempRow In Ds_Permission.Tables(0).Rows
                            If myTempRow("Emp_Card") = vEnrollNumber And mMachineNumber = vEMachineNumber And myTempRow("Finger_No") = vFingerNumber Then
                                lblMessage.Text = "Double ID"
                                GoTo DBEnd
                            End If
                        Next

                        dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & vEnrollNumber & "'"
                        If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                            intEmp_Id = CInt(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("employee_id"))
                            strEmpCode = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Code").ToString)
                            strEmpCard = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("CardNo").ToString)
                            strEmpName = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Name").ToString)
                            strEmpDevType = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("dev_admin").ToString)

                            dtRow.Item("sel") = 0

                            ' For a unique-id device Dev_Code is strDevCode, not the machine
                            ' number the entry reports.
                            If strUniqueId.Length > 0 Then
                                dtRow.Item("Dev_Code") = strDevCode
                            Else
                                dtRow.Item("Dev_Code") = vEMachineNumber
                            End If

                            dtRow.Item("Emp_Code") = strEmpCode
                            dtRow.Item("Emp_Name") = strEmpName
                            dtRow.Item("Emp_Card") = strEmpCard

                            If vPrivilege > 0 Then
                                dtRow.Item("User_Type") = "ADMIN"
                            Else
                                dtRow.Item("User_Type") = strEmpDevType
                            End If
                        Else
                            intEmp_Id = 0
                            strEmpCode = "0"
                            strEmpCard = vEnrollNumber.ToString
                            strEmpName = "NA"

                            dtRow.Item("sel") = 0

                            If strUniqueId.Length > 0 Then
                                dtRow.Item("Dev_Code") = strDevCode
                            Else
                                dtRow.Item("Dev_Code") = vEMachineNumber
                            End If

                            dtRow.Item("Emp_Code") = strEmpCard
                            dtRow.Item("Emp_Name") = strEmpName
                            dtRow.Item("Emp_Card") = strEmpCard

                            If vPrivilege > 0 Then
                                dtRow.Item("User_Type") = "ADMIN"
                            Else
                                dtRow.Item("User_Type") = "USER"
                            End If
                        End If

                        dtRow.Item("Finger_No") = vFingerNumber
                        Ds_Permission.Tables(0).Rows.Add(dtRow)
                        dgvDisp.Refresh()
DBEnd:
                    End If

                End If
            Loop
            Ds_Permission.AcceptChanges()
            hTempData.Free()
            gGetState = False
            Me.Cursor = Cursors.Default
            If ReturnCode = True Then
                lblMessage.Text = "GetAllUserID OK"
            Else
                lblMessage.Text = vName + ":" + ErrorPrint(vErrorCode)
            End If
            lblMessage.Text = ""

            SBXPCDLL.EnableDevice(vEMachineNumber, 255)
            SBXPCDLL.Disconnect(vEMachineNumber)
        End If
    End Sub
    ''' <summary>
    ''' Same listing through TimeMain.AxFP_CLOCK after Connect_TimmySecurEye; GetEnrollData returns
    ''' the template into an Object, and no buffer is pinned. The comm port is closed when the list
    ''' ends and in the Catch.
    ''' </summary>
    Private Sub Get_Permission_Timmy()
        Try
            Dim ReturnCode As Boolean
            Dim vEnrollNumber As Integer
            Dim vEMachineNumber As Integer
            Dim vName As String = ""
            Dim vFingerNumber As Integer
            Dim vPrivilege As Integer
            Dim vEnable As Integer
            Dim vErrorCode As Integer
            Dim vReturn As Boolean
            Dim objF As Boolean

            ' For Cloud the unique id replaces strDevCode before connecting, and that value
            ' remains in the field.
            If strBrand = "Cloud" Then
                strDevCode = strUniqueId
            End If

            objF = Connect_TimmySecurEye(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand)

            If Not objF Then
                TimeMain.AxFP_CLOCK.CloseCommPort()
                Exit Sub
            ElseIf objF = True Then

                If strBrand = "Cloud" Then
                    vReturn = TimeMain.AxFP_CLOCK.EnableDevice(intDeviceCode, 0)
                    mMachineNumber = intDeviceCode
                Else
                    vReturn = TimeMain.AxFP_CLOCK.EnableDevice(Integer.Parse(strDevCode), 0)
                    mMachineNumber = Integer.Parse(strDevCode)
                End If

                If vReturn = False Then
                    lblMessage.Text = gstrNoDevice
                    TimeMain.AxFP_CLOCK.CloseCommPort()
                    Exit Sub
                End If

                vReturn = TimeMain.AxFP_CLOCK.ReadAllUserID(mMachineNumber)

                If vReturn Then
                    lblMessage.Text = "ReadAllUserID OK"
                Else
                    TimeMain.AxFP_CLOCK.GetLastError(vErrorCode)
                    lblMessage.Text = ErrorPrint(vErrorCode)
                    TimeMain.AxFP_CLOCK.EnableDevice(mMachineNumber, -1)
                    TimeMain.AxFP_CLOCK.CloseCommPort()
                    Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                ReturnCode = False
                gGetState = True
                Do
                    vReturn = TimeMain.AxFP_CLOCK.GetAllUserID(mMachineNumber, vEnrollNumber, vEMachineNumber, vFingerNumber, vPrivilege, vEnable)
                    If Not vReturn Then
                        TimeMain.AxFP_CLOCK.EnableDevice(mMachineNumber, -1)
                        TimeMain.AxFP_CLOCK.CloseCommPort()
                        Exit Do
                    Else
                        ReturnCode = True
                        Dim vTempData As Object = Nothing

                        If vFingerNumber < 50 Then
                            ' mMachineNumber fills both machine-number arguments of GetEnrollData.
                            vReturn = TimeMain.AxFP_CLOCK.GetEnrollData(mMachineNumber, vEnrollNumber, mMachineNumber, vFingerNumber, vPrivilege, vTempData, glngEnrollPData)
                            Dim myTempRow As DataRow
                            Dim dtRow As DataRow
                            dtRow = Ds_Permission.Tables(0).NewRow

                            If Not vReturn Then
                                ReturnCode = False
                                vName = "GetEnrollData"
                                TimeMain.AxFP_CLOCK.GetLastError(vErrorCode)
                            End If

                            For Each myTempRow In Ds_Permission.Tables(0).Rows
                                If myTempRow("Emp_Card") = vEnrollNumber And mMachineNumber = vEMachineNumber And myTempRow("Finger_No") = vFingerNumber Then
                                    lblMessage.Text = "Double ID"
                                    GoTo DBEnd
                                End If
                            Next

                            dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & vEnrollNumber & "'"
                            If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                                intEmp_Id = CInt(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("employee_id"))
                                strEmpCode = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Code").ToString)
                                strEmpCard = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("CardNo").ToString)
                                strEmpName = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Name").ToString)
                                strEmpDevType = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("dev_admin").ToString)

                                dtRow.Item("sel") = 0
                                If blnCloud Then
                                    dtRow.Item("Dev_Code") = strCloudId
                                Else
                                    dtRow.Item("Dev_Code") = vEMachineNumber
                                End If
                                dtRow.Item("Emp_Code") = strEmpCode
                                dtRow.Item("Emp_Name") = strEmpName
                                dtRow.Item("Emp_Card") = strEmpCard

                                If vPrivilege > 0 Then
                                    dtRow.Item("User_Type") = "ADMIN"
                                Else
                                    dtRow.Item("User_Type") = strEmpDevType
                                End If
                            Else
                                intEmp_Id = 0
                                strEmpCode = "0"
                                strEmpCard = vEnrollNumber.ToString
                                strEmpName = "NA"

                                dtRow.Item("sel") = 0
                                If blnCloud Then
                                    dtRow.Item("Dev_Code") = strCloudId
                                Else
                                    dtRow.Item("Dev_Code") = vEMachineNumber
                                End If
                                dtRow.Item("Emp_Code") = strEmpCard
                                dtRow.Item("Emp_Name") = strEmpName
                                dtRow.Item("Emp_Card") = strEmpCard

                                If vPrivilege > 0 Then
                                    dtRow.Item("User_Type") = "ADMIN"
                                Else
                                    dtRow.Item("User_Type") = "USER"
                                End If
                            End If

                            dtRow.Item("Finger_No") = vFingerNumber
                            Ds_Permission.Tables(0).Rows.Add(dtRow)
                            dgvDisp.Refresh()
DBEnd:
                        End If

                    End If
                Loop
                Ds_Permission.AcceptChanges()

                gGetState = False
                Me.Cursor = Cursors.Default
                If ReturnCode = True Then
                    lblMessage.Text = "GetAllUserID OK"
                Else
                    lblMessage.Text = vName + ":" + ErrorPrint(vErrorCode)
                End If
                lblMessage.Text = ""

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
            TimeMain.AxFP_CLOCK.CloseCommPort()
        End Try
    End Sub
    ''' <summary>
    ''' Lists device users through the FK calls with handle intDevStat and no connect step of its
    ''' own. FK_EnableDevice with 0 must return 1 before reading; FK_ReadAllUserID loads the list
    ''' and FK_GetAllUserID returns one entry per call, 1 meaning an entry. An entry becomes a row
    ''' only when its FK_GetEnrollData returns 1. Dev_Code is strDevCode parsed as an integer.
    ''' </summary>
    Private Sub Get_Permission_Pelvivel(ByVal intDevStat As Integer)

        Try


            Dim vName As String = ""
            Dim vEnable As Integer
            Dim vFingerNumber As Integer
            Dim vPrivilege As Integer
            Dim vCurDevice As Integer
            Dim vErrorCode As Integer
            Dim vTemp As Long
            Dim vData() As Byte
            Dim vDataLen As Integer
            Dim intDevId As Integer
            Dim intret As Integer
            Dim ReturnCode As Boolean

            Dim vEnrollNumber As Integer
            vName = ""
            vDataLen = 0
            ' The buffer has an upper bound of 602370, so it holds 602371 bytes for
            ' FK_GetEnrollData; vTemp receives the call's other output.
            ReDim vData(602370)
            intDevId = FK_EnableDevice(intDevStat, 0)
            ' A non-numeric strDevCode throws here, and the Catch shows the error before any user
            ' is read.
            vCurDevice = Integer.Parse(strDevCode)

            If intDevId <> 1 Then
                lblMessage.Text = gstrNoDevice
                Exit Sub
            End If

            intDevId = FK_ReadAllUserID(intDevStat)  ' dwMachineNumber

            If intDevId <> 1 Then
                FK_EnableDevice(intDevStat, 1)  'Disable The Device
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            Do
                intret = FK_GetAllUserID(intDevStat, vEnrollNumber, vFingerNumber, vPrivilege, vEnable)

                ' Any result other than 1 ends the loop; -7 is turned into 1 and other codes are
                ' kept, and intret is not read again after the loop.
                If intret <> 1 Then '-7 means no more data
                    If intret = -7 Then
                        intret = 1
                    End If

                    Exit Do
                Else
                    ' Unlike the SDK readers, no finger-number limit is applied here.
                    intret = FK_GetEnrollData(intDevStat, vEnrollNumber, vFingerNumber, vPrivilege, vData, vTemp)

                    If intret = 1 Then
                        Dim myTempRow As DataRow
                        Dim dtRow As DataRow
                        dtRow = Ds_Permission.Tables(0).NewRow

                        For Each myTempRow In Ds_Permission.Tables(0).Rows
                            If myTempRow("Emp_Card") = vEnrollNumber And mMachineNumber = vCurDevice And myTempRow("Finger_No") = vFingerNumber Then
                                lblMessage.Text = "Double ID"
                                GoTo DBEnd
                            End If
                        Next

                        dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & vEnrollNumber & "'"
                        If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                            intEmp_Id = CInt(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("employee_id"))
                            strEmpCode = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Code").ToString)
                            strEmpCard = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("CardNo").ToString)
                            strEmpName = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Name").ToString)
                            strEmpDevType = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("dev_admin").ToString)

                            dtRow.Item("sel") = 0
                            If blnCloud Then
                                dtRow.Item("Dev_Code") = strCloudId
                            Else
                                dtRow.Item("Dev_Code") = vCurDevice
                            End If
                            dtRow.Item("Emp_Code") = strEmpCode
                            dtRow.Item("Emp_Name") = strEmpName
                            dtRow.Item("Emp_Card") = strEmpCard

                            If vPrivilege > 0 Then
                                dtRow.Item("User_Type") = "ADMIN"
                            Else
                                dtRow.Item("User_Type") = strEmpDevType
                            End If
                        Else
                            intEmp_Id = 0
                            strEmpCode = "0"
                            strEmpCard = vEnrollNumber.ToString
                            strEmpName = "NA"

                            dtRow.Item("sel") = 0
                            If blnCloud Then
                                dtRow.Item("Dev_Code") = strCloudId
                            Else
                                dtRow.Item("Dev_Code") = vCurDevice
                            End If
                            dtRow.Item("Emp_Code") = strEmpCard
                            dtRow.Item("Emp_Name") = strEmpName
                            dtRow.Item("Emp_Card") = strEmpCard

                            If vPrivilege > 0 Then
                                dtRow.Item("User_Type") = "ADMIN"
                            Else
                                dtRow.Item("User_Type") = "USER"
                            End If
                        End If

                        dtRow.Item("Finger_No") = vFingerNumber
                        Ds_Permission.Tables(0).Rows.Add(dtRow)
                        dgvDisp.Refresh()
DBEnd:
                    End If
                End If
            Loop
            ' The device is re-enabled with 1 however the loop ends; an exception inside the loop
            ' skips this and goes straight to the Catch.
            FK_EnableDevice(intDevStat, 1)

            Ds_Permission.AcceptChanges()
            Me.Cursor = Cursors.Default

            If ReturnCode = True Then
                lblMessage.Text = "GetAllUserID OK"
            Else
                lblMessage.Text = vName + ":" + ErrorPrint(vErrorCode)
            End If

            lblMessage.Text = ""

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' For each Dt_Temp row, sets privilege intAdmin (1 when cbAdmin is checked, else 0) for its
    ''' Emp_Card and Finger_No with ModifyPrivilege. After each success it writes dev_admin ADMIN or
    ''' USER for that card to the employees table, always through an SQL-type BCLDevice regardless
    ''' of strDatabaseType. Example: three rows with one refusal show a total of 2.
    ''' </summary>
    Private Sub Set_Permission(ByVal intAdmin As Integer)
        Dim bIsConnected As Boolean = True
        On Error Resume Next
        Dim objFrm As New frmDeviceSdk
        objFrm.AxSBXPC.DotNET()
        Dim vEnrollNumber As Integer
        Dim vMachinenum As Integer
        Dim vFingerNumber As Integer
        Dim vErrorCode As Integer
        Dim vReturn As Boolean
        Dim i As Integer
        Dim arows As Integer
        lblMessage.Text = "Working..."

        ' For Cloud the unique id replaces strDevCode before connecting, and that value stays for
        ' later calls.
        If strBrand = "Cloud" Then
            strDevCode = strUniqueId
        End If
        Dim objF As Boolean = Connect(objFrm.AxSBXPC, strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, strProduct)

        If Not objF Then

            objFrm.Dispose()
            Exit Sub
        ElseIf objF = True Then

            If strBrand = "Cloud" Then
                vReturn = objFrm.AxSBXPC.EnableDevice(intDeviceCode, 0)
                mMachineNumber = intDeviceCode
                vMachinenum = mMachineNumber
            Else
                vReturn = objFrm.AxSBXPC.EnableDevice(strDevCode, 0)
                mMachineNumber = strDevCode
                vMachinenum = mMachineNumber

            End If

            If vReturn = False Then
                lblMessage.Text = gstrNoDevice
                objFrm.AxSBXPC.Disconnect()
                objFrm.Dispose()
                Exit Sub
            End If
            ' The grid view shows only checked rows while this runs and is reset to no filter
            ' afterwards; the loop itself reads Dt_Temp.
            Ds_Permission.Tables(0).DefaultView.RowFilter = "Sel=1"

            For i = 0 To Dt_Temp.Rows.Count - 1
                vEnrollNumber = Dt_Temp.Rows(i).Item("Emp_Card")
                vFingerNumber = Dt_Temp.Rows(i).Item("Finger_No")
                vReturn = objFrm.AxSBXPC.ModifyPrivilege(mMachineNumber, vEnrollNumber, vMachinenum, vFingerNumber, intAdmin)

                If vReturn Then
                    arows += 1
                    Using objDevice1 As New BCLDevice(G_ConString, 0, "SQL")
                        If intAdmin = 1 Then
                            objDevice1.DeleteBackup("Update employees set dev_admin='ADMIN' where CARD_NO='" & vEnrollNumber & "' ", "SQL")
                        Else
                            objDevice1.DeleteBackup("Update employees set dev_admin='USER' where CARD_NO='" & vEnrollNumber & "' ", "SQL")
                        End If
                    End Using
                Else

                    objFrm.AxSBXPC.GetLastError(vErrorCode)
                    lblMessage.Text = ErrorPrint(vErrorCode)

                End If

            Next

            If arows > 0 Then
                MessageBox.Show("Total " + arows.ToString + " Employee Update.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Ds_Permission.Tables(0).DefaultView.RowFilter = ""
            objFrm.AxSBXPC.EnableDevice(vMachinenum, -1)
            objFrm.AxSBXPC.Disconnect()
            objFrm.Dispose()

        End If

    End Sub
    ''' <summary>
    ''' Same role writer as Set_Permission through the module-level SBXPCDLL calls:
    ''' _DisableTranseiveCallback is called before connecting, the connect uses the unique id when
    ''' one is set, and the device state is restored with 255. A failed connect shows nothing.
    ''' </summary>
    Private Sub Set_Permission_SB6CB(ByVal intAdmin As Integer)
        Dim bIsConnected As Boolean = True
        On Error Resume Next
        Dim vEnrollNumber As Integer
        Dim vMachinenum As Integer
        Dim vFingerNumber As Integer
        Dim vErrorCode As Integer
        Dim vReturn As Boolean
        Dim i As Integer
        Dim arows As Integer
        SBXPCDLL.DotNET()
        SBXPCDLL._DisableTranseiveCallback()
        lblMessage.Text = "Working..."

        If strBrand = "Cloud" Then
            strDevCode = strUniqueId
        End If
        Dim objF As Boolean

        If strUniqueId.Length = 0 Then
            objF = Connect_SecurEye_Temperature_SB6CB(strDevCode, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, False)
        Else
            objF = Connect_SecurEye_Temperature_SB6CB(strUniqueId, strIpAddress, strCommunication, intPortNum, intPassword, intCommPort, intbaudRate, strBrand, True)
        End If

        If Not objF Then

        ElseIf objF = True Then

            If strUniqueId.Length > 0 Then
                vReturn = SBXPCDLL.EnableDevice(intDeviceCode, 0)
                mMachineNumber = intDeviceCode
                vMachinenum = mMachineNumber
            Else
                vReturn = SBXPCDLL.EnableDevice(strDevCode, 0)
                mMachineNumber = strDevCode
                vMachinenum = mMachineNumber
            End If

            If vReturn = False Then
                lblMessage.Text = gstrNoDevice
                SBXPCDLL.Disconnect(mMachineNumber)
                Exit Sub
            End If
            Ds_Permission.Tables(0).DefaultView.RowFilter = "Sel=1"

            For i = 0 To Dt_Temp.Rows.Count - 1
                vEnrollNumber = Dt_Temp.Rows(i).Item("Emp_Card")
                vFingerNumber = Dt_Temp.Rows(i).Item("Finger_No")
                vReturn = SBXPCDLL.ModifyPrivilege(mMachineNumber, vEnrollNumber, vMachinenum, vFingerNumber, intAdmin)

                If vReturn Then
                    arows += 1
                    Using objDevice1 As New BCLDevice(G_ConString, 0, "SQL")
                        If intAdmin = 1 Then
                            objDevice1.DeleteBackup("Update employees set dev_admin='ADMIN' where CARD_NO='" & vEnrollNumber & "' ", "SQL")
                        Else
                            objDevice1.DeleteBackup("Update employees set dev_admin='USER' where CARD_NO='" & vEnrollNumber & "' ", "SQL")
                        End If
                    End Using
                Else

                    SBXPCDLL.GetLastError(vErrorCode, 0)
                    lblMessage.Text = ErrorPrint(vErrorCode)

                End If

            Next

            If arows > 0 Then
                MessageBox.Show("Total " + arows.ToString + " Employee Update.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Ds_Permission.Tables(0).DefaultView.RowFilter = ""
            SBXPCDLL.EnableDevice(vMachinenum, 255)
            SBXPCDLL.Disconnect(vMachinenum)

        End If

    End Sub

    ''' <summary>
    ''' Lists users through H_Bio, where 0 means success. CmdGetCount gives the number of users,
    ''' CmdGetAllValidUserID fills an array of ids, and CmdGetUserInfo returns each user's type and
    ''' the slots in use. Only ids from 1 to 65534 become rows, and the loop stops at the first id
    ''' of 0.
    ''' </summary>
    Private Sub Get_Permission_Sylvia(ByVal intDevStat As Integer)

        Try


            Dim vName As String = ""
            Dim vFingerNumber As Integer
            Dim vPrivilege1 As Integer
            Dim vCurDevice As Integer
            Dim intDevId As Integer
            Dim i As Integer

            Dim pEnrollNumber As UInt16
            Dim pSizeRead As UInt16

            Dim ptnEnrollNumber() As UInt16
            Dim m_objInfo As H_Bio.SyUserInfoExt
            Dim m_nIdx As Integer

            Dim vArea_No As String
            Dim vEnrollNumber As Integer
            vName = ""
            pSizeRead = 0
            intDevId = 0
            vCurDevice = Integer.Parse(strDevCode)
            System.Windows.Forms.Application.DoEvents()

            intDevId = H_Bio.CmdGetCount(pSizeRead)

            If intDevId = 0 Then
                ' ReDim with bound pSizeRead gives pSizeRead + 1 slots, all zeroed first. If the
                ' call fills only the first pSizeRead of them, the last slot stays 0 and ends the
                ' loop: a count of 3 gives slots 0 to 3, and slot 3 stops it.
                ReDim ptnEnrollNumber(pSizeRead)
                Array.Clear(ptnEnrollNumber, 0, ptnEnrollNumber.Length)
                intDevId = H_Bio.CmdGetAllValidUserID(ptnEnrollNumber(0), pSizeRead)
                m_objInfo = New H_Bio.SyUserInfoExt
                m_nIdx = 1
                vArea_No = ""

                For i = 0 To pSizeRead
                    If ptnEnrollNumber(i) >= 0 Then
                        pEnrollNumber = ptnEnrollNumber(i)
                    End If
                    If ptnEnrollNumber(i) < 0 Then
                        pEnrollNumber = 65536 + ptnEnrollNumber(i)
                    End If

                    If pEnrollNumber < 65535 And pEnrollNumber > 0 Then

                        intDevId = H_Bio.CmdGetUserInfo(m_objInfo, pEnrollNumber)
                        If intDevId = 0 Then
                            vArea_No = "0"
                            ' vArea_No starts as 0 and gets a comma and the index appended for
                            ' each of the five MbIndex slots above 0; with no slot set it stays 0,
                            ' and Finger_No becomes 0.
                            For j As Integer = 0 To 4
                                If m_objInfo.sUserInfo.MbIndex(j) > 0 Then
                                    vArea_No = vArea_No + "," + j.ToString
                                End If
                            Next
                            If vArea_No.Length > 0 Then vArea_No = vArea_No.TrimStart(","c, " "c)
                            vEnrollNumber = pEnrollNumber
                            ' A user type above 0 is shown as ADMIN, as a privilege above 0 is in
                            ' the other readers.
                            vPrivilege1 = m_objInfo.sUserInfo.sUserType
                            vFingerNumber = CInt(vArea_No)
                            Dim dtRow As DataRow
                            dtRow = Ds_Permission.Tables(0).NewRow

                            dsEnrolls.Tables(0).DefaultView.RowFilter = "CardNo='" & vEnrollNumber & "'"
                            If dsEnrolls.Tables(0).DefaultView.ToTable.Rows.Count > 0 Then
                                intEmp_Id = CInt(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("employee_id"))
                                strEmpCode = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Code").ToString)
                                strEmpCard = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("CardNo").ToString)
                                strEmpName = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("Employee Name").ToString)
                                strEmpDevType = Trim(dsEnrolls.Tables(0).DefaultView.ToTable.Rows(0).Item("dev_admin").ToString)

                                dtRow.Item("sel") = 0
                                If blnCloud Then
                                    dtRow.Item("Dev_Code") = strCloudId
                                Else
                                    dtRow.Item("Dev_Code") = vCurDevice
                                End If
                                dtRow.Item("Emp_Code") = strEmpCode
                                dtRow.Item("Emp_Name") = strEmpName
                                dtRow.Item("Emp_Card") = strEmpCard

                                If vPrivilege1 > 0 Then
                                    dtRow.Item("User_Type") = "ADMIN"
                                Else
                                    dtRow.Item("User_Type") = strEmpDevType
                                End If
                            Else
                                intEmp_Id = 0
                                strEmpCode = "0"
                                strEmpCard = vEnrollNumber.ToString
                                strEmpName = "NA"

                                dtRow.Item("sel") = 0
                                If blnCloud Then
                                    dtRow.Item("Dev_Code") = strCloudId
                                Else
                                    dtRow.Item("Dev_Code") = vCurDevice
                                End If
                                dtRow.Item("Emp_Code") = strEmpCard
                                dtRow.Item("Emp_Name") = strEmpName
                                dtRow.Item("Emp_Card") = strEmpCard

                                If vPrivilege1 > 0 Then
                                    dtRow.Item("User_Type") = "ADMIN"
                                Else
                                    dtRow.Item("User_Type") = "USER"
                                End If
                            End If

                            dtRow.Item("Finger_No") = vFingerNumber
                            Ds_Permission.Tables(0).Rows.Add(dtRow)
                            dgvDisp.Refresh()
                            m_nIdx = m_nIdx + 1
                        End If
                    End If
                    If pEnrollNumber = 0 Then
                        Exit For
                    End If
                Next

            End If


            Ds_Permission.AcceptChanges()
            Me.Cursor = Cursors.Default

            ' intDevId holds the result of the last H_Bio call made, and the label is cleared
            ' right after.
            If intDevId = 0 Then
                lblMessage.Text = "GetAllUserID OK"
            Else
                lblMessage.Text = "GetAllUserID Failure!"
            End If
            lblMessage.Text = ""
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes 1 or 0 into column 0 of every row that is not read-only, so locked rows keep their
    ''' value. It relies on column 0 being the Sel check box created first in each grid layout.
    ''' </summary>
    Private Sub chk_All_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_All.CheckedChanged
        Dim StrChk As Integer
        Dim Rw_Cnt As Integer
        Try
            If chk_All.Checked Then
                StrChk = 1
            Else
                StrChk = 0
            End If
            For Rw_Cnt = 0 To dgvDisp.Rows.Count - 1
                If Not dgvDisp.Rows(Rw_Cnt).ReadOnly Then
                    dgvDisp(0, Rw_Cnt).Value = StrChk
                End If
            Next
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Records which column the search box filters and shows that column's header in lbl_Search;
    ''' the event is ignored while blnLoad is True.
    ''' </summary>
    Private Sub dgvDisp_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDisp.CellEnter
        If blnLoad = True Then
            Exit Sub
        End If
        strFieldNm = dgvDisp.Columns(e.ColumnIndex).Name()
        lbl_Search.Text = "Search On " + dgvDisp.Columns(e.ColumnIndex).HeaderText()

    End Sub


    ''' <summary>
    ''' Typing in the grid edits txt_Search instead: Backspace removes the last character, Tab,
    ''' Escape and Enter are ignored, and any other character is appended, which fires
    ''' txt_Search_TextChanged and refilters. Example: with ab in the box, Backspace leaves a.
    ''' </summary>
    Private Sub dgvDisp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvDisp.KeyPress
        Try
            Dim intLen As Integer = txt_Search.Text.Length
            If e.KeyChar = vbTab Or e.KeyChar = Chr(Keys.Escape) Then
                Exit Sub
            ElseIf e.KeyChar = Chr(13) Then
                Exit Sub
            ElseIf e.KeyChar = Chr(8) Then
                If intLen > 0 Then
                    txt_Search.Text = txt_Search.Text.Substring(0, intLen - 1)
                End If
            Else
                txt_Search.Text = txt_Search.Text & e.KeyChar
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Draws a one-pixel blue frame at Width - 1 and Height - 1 so the right and bottom edges fall
    ''' inside the form; the name check skips paints raised by other controls. A full garbage
    ''' collection is forced after every paint.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As PaintEventArgs)

        Dim frm As Control = DirectCast(sender, Control)

        If frm.Name = Me.Name Then

            With e.Graphics
                .DrawRectangle(New System.Drawing.Pen(Color.Blue), New Rectangle(0, 0, Me.Width - 1, Me.Height - 1))
            End With
        End If
        System.GC.Collect()

    End Sub
    ''' <summary>
    ''' Resize handler; it calls MyBase.Invalidate so the whole form, border included, is repainted.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As Object, ByVal e As EventArgs)
        MyBase.Invalidate()
    End Sub

    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown
        'Added for moving the borderless form
        ReleaseCapture()
        ' The constants make Windows take this press as a press on the title bar, so dragging the
        ' header panel moves the form.
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub
    Private Sub btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        ' Emptying the text fires txt_Search_TextChanged, which clears the row filter.
        txt_Search.Text = String.Empty
    End Sub
    Private Sub txt_Search_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Search.KeyDown
        Try
            ' Only the four arrow keys reach GridCol_TextSerch; every other key returns at once.
            If e.KeyCode <> System.Windows.Forms.Keys.Right Then
                If e.KeyCode <> System.Windows.Forms.Keys.Left Then
                    If e.KeyCode <> System.Windows.Forms.Keys.Up Then
                        If e.KeyCode <> System.Windows.Forms.Keys.Down Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            GridCol_TextSerch(sender, dgvDisp, e)

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Filters the bound table's default view by prefix on the column last entered: ADMIN filters
    ''' Ds_Permission, every other mode dsEnrolls. Single quotes in the text become spaces so the
    ''' Like literal stays closed. Example: typing 12 with Emp_Card as column gives
    ''' Convert([Emp_Card],'System.String') Like '12%', keeping cards that start with 12. Empty text
    ''' clears the filter.
    ''' </summary>
    Private Sub txt_Search_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged

        Try
            If dsEnrolls Is Nothing Then Exit Sub
            ' With no rows the previous column index is kept; otherwise the current cell's column
            ' is remembered so it can be restored on row 0 after filtering.
            If dgvDisp.RowCount - 1 < 0 Then
                vCurCelId = vCurCelId
            ElseIf dgvDisp.RowCount - 1 = 0 Then
                vCurCelId = dgvDisp.CurrentCell.ColumnIndex
            Else
                vCurCelId = dgvDisp.CurrentCell.ColumnIndex
            End If
            If txt_Search.Text.Trim.Length > 0 Then
                If strOpTag = "ADMIN" Then
                    If Ds_Permission.Tables(0).Rows.Count <= 0 Then Exit Sub
                    Ds_Permission.Tables(0).DefaultView.RowFilter = " Convert([" + strFieldNm + "],'System.String') Like '" & Replace(txt_Search.Text.Trim, "'", " ") & "%'  "
                Else
                    If dsEnrolls.Tables(0).Rows.Count <= 0 Then Exit Sub
                    dsEnrolls.Tables(0).DefaultView.RowFilter = " Convert([" + strFieldNm + "],'System.String') Like '" & Replace(txt_Search.Text.Trim, "'", " ") & "%'  "
                End If
            Else
                If strOpTag = "ADMIN" Then
                    Ds_Permission.Tables(0).DefaultView.RowFilter = ""
                Else
                    dsEnrolls.Tables(0).DefaultView.RowFilter = ""
                End If
            End If

            ' After filtering, the current cell moves to row 0 in the remembered column whenever
            ' any row is left.
            If dgvDisp.RowCount - 1 < 0 Then
                Exit Sub
            Else
                dgvDisp.CurrentCell = dgvDisp.Item(vCurCelId, 0)
            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub
    ''' <summary>
    ''' For each checked row in Dt_Temp, sends a SetUserPeriod request built with the control's XML
    ''' helpers: MachineID from the device code, UserID from Emp_Card, Used 1 and the two packed
    ''' dates. A refused call ends the method with no message and leaves later rows unsent; the
    ''' success box appears only after every row has gone through, and an exception ends the method
    ''' without any message.
    ''' </summary>
    Private Sub set_duration(ByVal AxSBXPC As AxSBXPCLib.AxSBXPC, ByVal Ds_Permission As DataSet, ByVal strDevCode As Integer, ByVal dtpFrom As Date, ByVal dtpTo As Date)
        Try
            Dim vMachineNumber As Integer, i As Integer
            Dim vReturn As Boolean
            Dim mMachinenum As Integer
            Dim Used As Integer
            Dim vEnrollNumber As Integer
            Dim dtsfrm As Integer
            Dim dtstoo As Integer
            vMachineNumber = strDevCode
            ' The parameter Ds_Permission shadows the field and its view is filtered to checked
            ' rows; the rows actually sent come from Dt_Temp.
            Ds_Permission.Tables(0).DefaultView.RowFilter = "Sel=1"
            Dim strXML As String
            For i = 0 To Dt_Temp.Rows.Count - 1
                vEnrollNumber = Dt_Temp.Rows(i).Item("Emp_Card")
                strXML = ""
                lblMessage.Text = "Waiting..."
                System.Windows.Forms.Application.DoEvents()

                ' The device is disabled before each row and re-enabled with -1 after it, so a
                ' failure between the two leaves it disabled.
                vReturn = AxSBXPC.EnableDevice(mMachineNumber, False)
                If vReturn = False Then
                    Exit Sub
                End If
                mMachinenum = Convert.ToInt32(vEnrollNumber)
                AxSBXPC.XML_AddString(strXML, "REQUEST", "SetUserPeriod")
                AxSBXPC.XML_AddString(strXML, "MSGTYPE", "request")
                AxSBXPC.XML_AddInt(strXML, "MachineID", strDevCode)
                AxSBXPC.XML_AddInt(strXML, "UserID", mMachinenum)
                Used = 1
                AxSBXPC.XML_AddInt(strXML, "Used", Used)
                ' Packs a date as (year - 2000) * 65536 + month * 256 + day, with the two-digit
                ' day text converted to a number. Example: year offset 10, month 3, day 15 give
                ' 655360 + 768 + 15 = 656143.
                dtsfrm = (Year(dtpFrom) - 2000) * 256 * 256 + Month(dtpFrom) * 256 + dtpFrom.ToString("dd")
                dtstoo = (Year(dtpTo) - 2000) * 256 * 256 + Month(dtpTo) * 256 + dtpTo.ToString("dd")
                AxSBXPC.XML_AddInt(strXML, "Start", dtsfrm)
                AxSBXPC.XML_AddInt(strXML, "End", dtstoo)
                vReturn = AxSBXPC.GeneralOperationXML(strXML)
                If vReturn = True Then
                Else
                    Exit Sub
                End If

                AxSBXPC.EnableDevice(strDevCode, -1)
            Next
            MessageBox.Show("Duration Saved Successfully!!!", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception

        End Try
    End Sub


End Class
