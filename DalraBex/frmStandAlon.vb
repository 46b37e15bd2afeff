' Loads an attendance report workbook picked by the user, turns its day grid into one row per
' punch, shows those rows in a filterable grid and imports them into Tran_DeviceAttRec for the
' selected device. Browsing requires a device; it then copies the chosen sheet's values into a
' temporary workbook (CopySheetAString), unprotects that copy (UnProtectSheet), reads it through
' OLE DB (ReadXexcel) and parses it (Fill_Record) into Ds_GridRec. The import needs Ds_GridRec,
' the device code and status set by the device combo, and the date pickers that Fill_Record fills.
' Import starts disabled and is enabled only after punch rows were read. strDataBaseType picks SQL
' Server or Access syntax for every statement.
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Public Class frmStandAlon

    ''' <summary>
    ''' Reset to an empty string on each browse, then set by Fill_Record to the local copy of the
    ''' chosen file inside strFilepath.
    ''' </summary>
    Dim FileName As String = System.IO.Path.Combine(Application.StartupPath, "AttendRecord.xls")
    ''' <summary>
    ''' strFilepath is set at load to the startup folder with a trailing backslash, so it is joined
    ''' to bare file names by plain concatenation. strDevCode and strFieldNm come from the device
    ''' combo and from the grid column last entered.
    ''' </summary>
    Private strFileNm, strFilepath, strFieldNm, strDevCode As String
    ''' <summary>
    ''' Holds the single "Emp_Punch" table built by Create_AttData. The grid, the search filter and
    ''' the import all read this same table.
    ''' </summary>
    Dim Ds_GridRec As DataSet
    Dim Dt_Device As DataTable
    ''' <summary>
    ''' Progress window that is shown while long steps run. Each path that shows it disposes it on
    ''' success and in its Catch.
    ''' </summary>
    Dim df As New MyProgress
    ''' <summary>
    ''' vCurCelId keeps the grid column index across filter changes. intDevId is the Dev_Id of the
    ''' selected device.
    ''' </summary>
    Dim vCurCelId, intDevId As Integer
    ''' <summary>
    ''' strFromDt and strToDt are text bounds built from the date pickers at import time.
    ''' strDevStatus is the selected device's Dev_WorkingStat value.
    ''' </summary>
    Dim strFromDt, strToDt, strDevStatus As String
    ''' <summary>
    ''' "SQL" or "ACCESS", compared case-insensitively, and passed into every BCLWeldaRo.BCLDevice
    ''' call.
    ''' </summary>
    Dim strDataBaseType As String
    ''' <summary>
    ''' Log writers shared with WriteErrorLog, which opens and closes them on each call.
    ''' </summary>
    Dim sw As StreamWriter
    Dim fs As FileStream = Nothing

    ''' <summary>
    ''' Win32 calls used by lbl_Header_MouseDown so that the borderless form can be dragged by its
    ''' header.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    ''' <summary>
    ''' WM_NCLBUTTONDOWN with HT_CAPTION makes Windows handle the press as a left-button press on
    ''' the title bar.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2

    ''' <summary>
    ''' Imports the grid rows through a temporary table: rebuild tmpExlImport, bulk insert into it,
    ''' drop rows outside the picked date range, then copy into Tran_DeviceAttRec only the punches
    ''' that are not already there.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try

            ' Uses DefaultView, so any active search filter also limits what is imported. The True
            ' argument keeps only distinct combinations of the four columns, so repeated identical
            ' punches are sent once.
            Dim DtImport As DataTable = Ds_GridRec.Tables(0).DefaultView.ToTable(True, "Punch_Month", "Dev_Code", "Card_No", "Punch_Time")


            ' The device status check comes after the grid is read, so a missing grid throws into
            ' the Catch before the status is tested.
            If strDevStatus.ToUpper <> "ONLINE" Then
                MessageBox.Show("Sorry you cannot import data against this device. Because device is offline.", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            If MessageBox.Show(ModGeneral.ConfirmationMessage(m_Variable.MessageBoxMessage.Save), ModGeneral.GetCaption(m_Variable.Caption.Save), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                df = New MyProgress
                df.show_data("Please Wait ...Processing")
                Dim sSql As String = String.Empty

                ' Drops and recreates tmpExlImport on each import. Its four columns are in the
                ' same order as DtImport: month, device code, card number, punch time.
                Using db_tmpTable As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, 0, strDataBaseType)
                    If strDataBaseType.ToUpper = "SQL" Then
                        sSql = "if exists (select * from INFORMATION_SCHEMA.TABLES where TABLE_NAME = 'tmpExlImport') drop table tmpExlImport;CREATE TABLE [dbo].[tmpExlImport](" & _
                                     "[Punch_Month] [datetime] NULL, " & _
                                     "[Device_Id] [varchar] (20) NULL, " & _
                                     "[Card_No] [int] NULL," & _
                                     "[Punch_Time] [datetime] NULL" & _
                                     ") ON [PRIMARY]"
                    ElseIf strDataBaseType.ToUpper = "ACCESS" Then

                        'Check tbl Exists
                        If ModMain.TableExist("tmpExlImport", m_Variable.G_ConString, "SQL") Then
                            ModMain.Drop_Table("tmpExlImport", strDataBaseType)
                        End If

                        sSql = "CREATE TABLE [tmpExlImport](" & _
                               "[Punch_Month] datetime NULL, " & _
                               "[Device_Id] varchar(20) NULL, " & _
                               "[Card_No] number  NULL," & _
                               "[Punch_Time] datetime NULL)"

                    End If
                    ' The DDL built above goes through DeleteBackup. If strDataBaseType is neither
                    ' value, sSql stays empty.
                    db_tmpTable.DeleteBackup(sSql, strDataBaseType)
                End Using


                Using db_Excel_Data As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, 0, strDataBaseType)

                    sSql = "delete from tmpExlImport"
                    ' Hands over the distinct rows with the target table and the "delete from
                    ' tmpExlImport" statement. A False result skips all later steps and shows the
                    ' failure message.
                    Dim ReturnResult As Boolean = db_Excel_Data.BulkInsert_tran(DtImport, "tmpExlImport", sSql, strDataBaseType)

                    If ReturnResult Then
                        Using db_DelExcel_Data As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, 0, strDataBaseType)


                            ' Builds range bounds in Y/M/D form that cover whole days: midnight of
                            ' the From day through 23:59:59 of the To day.
                            strFromDt = dtpFrom.Value.Year & "/" & dtpFrom.Value.Month & "/" & dtpFrom.Value.Day & " 00:00:00"
                            strToDt = dtpTo.Value.Year & "/" & dtpTo.Value.Month & "/" & dtpTo.Value.Day & " 23:59:59"

                            If strDataBaseType.ToUpper = "SQL" Then
                                ' Removes staged punches outside that range. The SQL Server form
                                ' compares against string literals, while the Access form wraps
                                ' them in cdate.
                                sSql = "delete from tmpExlImport where Punch_time<'" & strFromDt & "' or  Punch_time>'" & strToDt & "' "
                            ElseIf strDataBaseType.ToUpper = "ACCESS" Then
                                sSql = "delete from tmpExlImport where Punch_time<cdate('" & strFromDt & "') or  Punch_time>cdate('" & strToDt & "') "
                            End If
                            db_DelExcel_Data.DeleteBackup(sSql, strDataBaseType)

                        End Using

                        Using db_InsExcel_Data As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, 0, strDataBaseType)
                            If strDataBaseType.ToUpper = "SQL" Then
                                ' Inner joins keep only punches whose card number matches an
                                ' employee and whose device code matches Device_info. The NOT IN
                                ' test concatenates employee id, card number and the punch time in
                                ' style 120 (yyyy-mm-dd hh:mi:ss), then skips any combination
                                ' already stored. Inserted rows are tagged 'Excel' and 'E' and
                                ' stamped with the current time.
                                sSql = "insert into Tran_DeviceAttRec (Punch_month,Emp_id,Card_Number,Att_PunchDownDate,Att_PunchRecDate,Dev_Id,Dev_Location,Dev_direction,Punch_RawDate,Dev_Verify,Punch_tag,Aprved_Tag,apl_userid,comp_id,Punch_Img,remarks) " & _
                                       "select b.Punch_Month,a.employee_id as Emp_id,b.card_no as Card_Number,getdate() as Att_PunchDownDate,b.Punch_time as Att_PunchRecDate,c.Dev_Code,c.Dev_Location," & _
                                       "c.Dev_direction,b.Punch_time as Punch_RawDate,'NA' as Dev_Verify,'Excel' as Punch_tag,'E' as Aprved_Tag,0 as apl_userid,a.comp_id,0x,'' " & _
                                       "from employees a inner join tmpExlImport b on a.card_no=b.Card_No " & _
                                       "inner join Device_info c on b.Device_id=c.Dev_code and cast(a.employee_id as varchar)+''+cast(b.card_no as varchar)+''+CONVERT(VARCHAR(19), b.punch_time, 120) not in " & _
                                       "(select cast(emp_id as varchar)+''+cast(Card_Number as varchar)+''+CONVERT(VARCHAR(19), Att_PunchRecDate, 120) from Tran_DeviceAttRec)"

                            ElseIf strDataBaseType.ToUpper = "ACCESS" Then
                                ' Access form of the same insert, without the Punch_Img and
                                ' remarks columns. cstr is used to build the key that stops
                                ' duplicates.
                                sSql = "insert into Tran_DeviceAttRec (Punch_month,Emp_id,Card_Number,Att_PunchDownDate,Att_PunchRecDate,Dev_Id,Dev_Location,Dev_direction,Punch_RawDate,Dev_Verify,Punch_tag,Aprved_Tag,apl_userid,comp_id) " & _
                                      "select b.Punch_Month,a.employee_id as Emp_id,b.card_no as Card_Number,date() as Att_PunchDownDate,b.Punch_time as Att_PunchRecDate,c.Dev_Code,c.Dev_Location," & _
                                      "c.Dev_direction,b.Punch_time as Punch_RawDate,'NA' as Dev_Verify,'Excel' as Punch_tag,'E' as Aprved_Tag,0 as apl_userid,a.comp_id " & _
                                      " from employees a inner join tmpExlImport b on a.card_no=b.Card_No) inner join Device_info c on " & _
                                      "(b.Device_id=c.Dev_code and cstr(a.employee_id) & '' & cstr(b.card_no ) & '' & cstr(b.punch_time) not in " & _
                                      "(select cstr(emp_id) &'' & cstr(Card_Number) &'' & cstr(Att_PunchRecDate) from Tran_DeviceAttRec)"
                            End If
                            db_InsExcel_Data.DeleteBackup(sSql, strDataBaseType)

                        End Using

                        ' Browse is enabled again after a successful import.
                        btnBrowse.Enabled = True
                        MessageBox.Show(ModGeneral.ResultMessage(m_Variable.MessageBoxMessage.Save), ModGeneral.GetCaption(m_Variable.Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        MessageBox.Show("Import Employee Punch Failed", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End Using
                ' Reached only when the user confirmed. A declined confirmation leaves df as it
                ' was.
                df.Dispose()

            End If

        Catch ex As Exception
            ' Any failure in the steps above closes the progress window and shows the raw
            ' exception text.
            df.Dispose()
            MsgBox(ex.Message.ToString)

        End Try


    End Sub
    ''' <summary>
    ''' Maps a file extension, compared in lower case, to an ACE OLE DB connection string. Every
    ''' string contains "HDR=Yes", so passing Hdr=False swaps in "HDR=No". For example, "a.XLSX"
    ''' with Hdr=False gives "Excel 12.0 Xml;HDR=No;IMEX=1". Any other extension throws
    ''' ArgumentException.
    ''' </summary>
    Friend Function GetExcelConnectionString(ByVal fn As String, Optional ByVal Hdr As Boolean = True) As String

        Dim fi As New System.IO.FileInfo(fn)
        Dim connStr As String = Nothing

        Select Case fi.Extension.ToLower
            Case ".xls"
                connStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fn & ";Extended Properties='Excel 8.0;HDR=Yes;IMEX=1'"
            Case ".xlsx"
                connStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fn & ";Mode='ReadWrite';Extended Properties='Excel 12.0 Xml;HDR=Yes;IMEX=1';"
            Case ".xlsm"
                connStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fn & ";Mode='ReadWrite';Extended Properties='Excel 12.0 Macro;HDR=Yes;IMEX=1;'"
            Case ".xlsb"
                connStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & fn & ";Mode='ReadWrite';Extended Properties='Excel 12.0;HDR=Yes;IMEX=1';"
            Case Else
                Throw New ArgumentException("Invalid excel file type: (" & fi.Extension & ")")
        End Select

        If Not Hdr Then
            connStr = connStr.Replace("HDR=Yes", "HDR=No") 'yes: the first row is considered as schema. No: the first row also considered as data row
        End If

        Return connStr

    End Function
    ''' <summary>
    ''' Reads the sheet named RecordTable through the Jet 4.0 provider and binds its first table to
    ''' the grid passed in. Fill errors are thrown again after the connection is closed.
    ''' </summary>
    Public Function GetExcel2003Data(ByVal PrmPathExcelFile As String, ByVal DataGrid1 As CustomGridView.CustomGridView.CustomGridView) As Object

        Dim connExcel = New System.Data.OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; data source='" + PrmPathExcelFile & " '; Extended Properties=Excel 8.0;")
        Dim mySQLCmd As New System.Data.OleDb.OleDbDataAdapter("select * from [RecordTable$]", connExcel)
        ' The adapter's default "Table" result is renamed to "Attendence" in the DataSet.
        mySQLCmd.TableMappings.Add("Table", "Attendence")
        Dim ds As New DataSet
        Try
            mySQLCmd.Fill(ds)
            DataGrid1.DataSource = ds.Tables(0)

        Catch ex As System.Exception
            Throw ex
        Finally
            connExcel.Close()

        End Try


    End Function

    ''' <summary>
    ''' Runs the load path for a picked file: check the device, copy the file next to the
    ''' executable, parse it with Fill_Record, and enable Import when rows came out.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Try

            ' A device must be chosen first, because every parsed row is stamped with strDevCode.
            If cboDeviceName.Text = "" Then
                MessageBox.Show("Please select device....!", "Try Again !", MessageBoxButtons.OK)
                Exit Sub
            End If
            FileName = ""
            ' Forces a collection and waits for pending finalizers before the next file is opened.
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

            Dim openFileDialog1 As New OpenFileDialog()
            openFileDialog1.Title = "Open File Dialog"
            openFileDialog1.InitialDirectory = "C:\"
            openFileDialog1.Filter = "Secureye Excel files (*.xls)|*.xls"
            openFileDialog1.FilterIndex = 2
            openFileDialog1.RestoreDirectory = True
            If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strFileNm = openFileDialog1.FileName
                ' A substring test, so a name such as "x.xlsx" also passes.
                If strFileNm.Contains(".xls") = False Then
                    MessageBox.Show("Please Check File...", "Invalid File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                Else
                    txtPath.Text = strFileNm
                    ' File.Copy without overwrite throws when the target exists, so an earlier
                    ' copy of the same name is removed first.
                    If File.Exists(strFilepath & Path.GetFileName(strFileNm)) = True Then
                        System.IO.File.Delete(strFilepath & Path.GetFileName(strFileNm))
                    End If


                    df = New MyProgress
                    df.show_data("Please Wait ...downloading data from device")

                    Me.Cursor = Cursors.Hand
                    ' The copy is only checked for existence by Fill_Record, which reads the
                    ' workbook from strFileNm itself.
                    System.IO.File.Copy(strFileNm, strFilepath & Path.GetFileName(strFileNm))
                    Fill_Record()
                    ' AllowUserToAddRows is False, so Import is enabled only when at least one
                    ' punch row was read.
                    If dgvData.RowCount > 0 Then
                        btnImport.Enabled = True
                    End If
                    df.Dispose()

                    Me.Cursor = Cursors.Default
                End If
            End If

        Catch ex As Exception
            df.Dispose()
            Me.Cursor = Cursors.Default
            ShowErrorMessage(ex)


        End Try
    End Sub

    ''' <summary>
    ''' Sets the working folder and loads the device list before the form is used. Import stays
    ''' disabled until a file has been parsed.
    ''' </summary>
    Private Sub frmStandAlon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            strFilepath = ""
            strFilepath = Application.StartupPath & "\"

            Fill_DeviceCombo_DataTable()

            btnImport.Enabled = False
            ' The border is drawn on each paint, and each resize invalidates the form so the
            ' border follows the new size.
            AddHandler Me.Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate

        Catch ex As System.Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces Ds_GridRec with a new, empty Emp_Punch table, so each browse drops rows from the
    ''' previous file. Card_No is text because the report gives it as cell text.
    ''' </summary>
    Private Sub Create_AttData()

        Try

            Ds_GridRec = New DataSet
            Dim tbl As New DataTable("Emp_Punch")
            tbl.Columns.Add("sno", System.Type.GetType("System.Int32"))
            tbl.Columns.Add("Punch_Month", System.Type.GetType("System.DateTime"))
            tbl.Columns.Add("Dev_Code", System.Type.GetType("System.String"))
            tbl.Columns.Add("Card_No", System.Type.GetType("System.String"))
            tbl.Columns.Add("Punch_Time", System.Type.GetType("System.DateTime"))

            Ds_GridRec.Tables.Add(tbl)

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens a workbook through Excel interop, removes workbook protection with a fixed password,
    ''' and saves the change on Close(True). Errors are shown, not thrown.
    ''' </summary>
    Private Sub Unprotect_Excel(ByVal strPath As String)
        Try
            Dim objApp As New Microsoft.Office.Interop.Excel.Application
            Dim objBook As Microsoft.Office.Interop.Excel.Workbook = objApp.Workbooks.Open(strPath)
            objBook.Unprotect("AAABABBBBAA3")
            objBook.Close(True)
            objBook = Nothing
            objApp.Quit()
            objApp = Nothing

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try


    End Sub
    ''' <summary>
    ''' Parses the report grid into punch rows. The sheet is read without a header row, so columns
    ''' are named F1, F2 and so on. Each employee block starts with "UserID:" in F1 and its id in
    ''' F3. Each column of the following rows is one day, counted from the start date in row 2 F25.
    ''' A cell holds one or two HH:mm times, with more lines below it in the same column.
    ''' </summary>
    Private Sub Fill_Record()

        Dim BgnRow, intDayCount, I, J As Integer
        Dim EmpId As String
        Dim PunchDate As Date
        Dim strPunchData As String
        Try
            ' Points FileName at the local copy made by btnBrowse_Click, which must exist at this
            ' point.
            FileName = strFilepath & Path.GetFileName(strFileNm)
            If (File.Exists(FileName) = False) Then
                System.Windows.Forms.MessageBox.Show("Faile to locate" & Environment.NewLine & FileName)
                Application.ExitThread()
            End If

            Dim SourceFile As String = strFileNm

            ' Three temporary files exist in turn: a values-only copy (file3), its unprotected
            ' copy (FileName2), and none after reading, because each is deleted once the next step
            ' has it.
            Dim file3 As String = CopySheetAString(SourceFile)

            Dim FileName2 As String = UnProtectSheet(file3, "AAABABBBBAA3")

            If System.IO.File.Exists(file3) Then
                System.IO.File.Delete(file3)
            End If


            Dim Ds_Excel As DataSet

            Try

                ' Any read failure, including a file that is not a valid workbook, ends parsing
                ' here with a message, and the grid is left unchanged.
                Ds_Excel = ReadXexcel(FileName2)

            Catch ex As Exception
                df.Dispose()
                MessageBox.Show("Please check invalid file", "File Issue", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End Try

            If System.IO.File.Exists(FileName2) Then
                System.IO.File.Delete(FileName2)
            End If


            Dim DtExlSheet As New DataTable
            ' Uses the first table that ReadXexcel kept, meaning the first sheet or range with
            ' more than five rows. If none was kept, this throws into the outer Catch.
            DtExlSheet = Ds_Excel.Tables(0)

            Dim dataRead As Boolean = False

            Create_AttData()
            BgnRow = 0

            ' Rows 0 to 4 are skipped as report heading. j is also changed inside the loop: it is
            ' moved one row on after a UserID row and jumped to BgnRow after a block's
            ' continuation lines.
            For j = 5 To DtExlSheet.Rows.Count - 1

                ' EmpId carries over to every later row until the next "UserID:" row. j moves to
                ' the row below, which holds the first times of each day.
                If DtExlSheet.Rows(j)("F1").ToString().Trim().ToUpper().Equals("USERID:") Then
                    EmpId = DtExlSheet.Rows(j)("F3").ToString().Trim()
                    j += 1
                End If

                For I = 1 To DtExlSheet.Columns.Count
                    If I = 1 Then
                        ' Reset at column 1 for each row: the 10 characters after the first colon
                        ' in row 2 F25 are parsed as the first day. Each later column adds one day
                        ' through the AddDays below, so column F3 is two days after F1.
                        strPunchData = DtExlSheet.Rows(2)("F25").ToString.Substring(DtExlSheet.Rows(2)("F25").ToString.IndexOf(":") + 1, 10)
                        PunchDate = CDate(strPunchData)
                    End If

                    If DtExlSheet.Rows.Count > j Then
                        strPunchData = DtExlSheet.Rows(j)("F" & I).ToString().Trim()
                        ' Empty cells and the label cells "UserID:", "Name:" and "Dept.:" make no
                        ' punch, but the day counter still advances for them.
                        If strPunchData.Trim <> "" And strPunchData.Trim <> "UserID:" And strPunchData.Trim <> "Name:" And strPunchData.Trim <> "Dept.:" Then
                            If strPunchData.Length >= 5 Then

                                ' Two times can sit in one cell. For example, "08:1517:30" gives
                                ' 08:15 here and the remainder "17:30" as a second punch. "08:15"
                                ' leaves an empty remainder, so only one row is added.
                                Dim NewStrTime As String = strPunchData.Substring(0, 5)

                                Dim dr As Data.DataRow
                                dr = Ds_GridRec.Tables("Emp_Punch").NewRow

                                intDayCount = intDayCount + 1
                                dr("sno") = intDayCount
                                dr("Punch_Month") = PunchDate
                                dr("Dev_Code") = strDevCode
                                dr("Card_No") = EmpId
                                ' Joins the column's day with the HH:mm text and parses the result
                                ' with CDate. A value that is not a time throws into the outer
                                ' Catch and stops parsing.
                                dr("Punch_Time") = CDate(PunchDate.Year.ToString & "/" & PunchDate.Month.ToString & "/" & PunchDate.Day.ToString & " " & NewStrTime)

                                Ds_GridRec.Tables("Emp_Punch").Rows.Add(dr)

                                NewStrTime = strPunchData.Substring(5, strPunchData.Length - 5)
                                If NewStrTime.Length >= 5 Then
                                    dr = Ds_GridRec.Tables("Emp_Punch").NewRow

                                    intDayCount = intDayCount + 1
                                    dr("sno") = intDayCount
                                    dr("Punch_Month") = PunchDate
                                    dr("Dev_Code") = strDevCode
                                    dr("Card_No") = EmpId
                                    dr("Punch_Time") = CDate(PunchDate.Year.ToString & "/" & PunchDate.Month.ToString & "/" & PunchDate.Day.ToString & " " & NewStrTime)

                                    Ds_GridRec.Tables("Emp_Punch").Rows.Add(dr)
                                End If

                                Try
                                    ' Reads continuation lines under the same day until an empty
                                    ' cell or a label cell. A value shorter than five characters
                                    ' makes Substring throw, which is logged with EmpId. Parsing
                                    ' then goes on with the next column.
                                    For Rw = j + 1 To DtExlSheet.Rows.Count - 1
                                        strPunchData = DtExlSheet.Rows(Rw)("F" & I).ToString.Trim
                                        If strPunchData = String.Empty Or strPunchData.Trim = "UserID:" Or strPunchData.Trim = "Name:" Or strPunchData.Trim = "Dept.:" Then
                                            Exit For
                                        End If

                                        NewStrTime = strPunchData.Substring(0, 5)

                                        dr = Ds_GridRec.Tables("Emp_Punch").NewRow

                                        intDayCount = intDayCount + 1
                                        dr("sno") = intDayCount
                                        dr("Punch_Month") = PunchDate
                                        dr("Dev_Code") = strDevCode
                                        dr("Card_No") = EmpId
                                        dr("Punch_Time") = CDate(PunchDate.Year.ToString & "/" & PunchDate.Month.ToString & "/" & PunchDate.Day.ToString & " " & NewStrTime)

                                        Ds_GridRec.Tables("Emp_Punch").Rows.Add(dr)


                                        NewStrTime = strPunchData.Substring(5, strPunchData.Length - 5)
                                        If NewStrTime.Length >= 5 Then
                                            dr = Ds_GridRec.Tables("Emp_Punch").NewRow

                                            intDayCount = intDayCount + 1
                                            dr("sno") = intDayCount
                                            dr("Punch_Month") = PunchDate
                                            dr("Dev_Code") = strDevCode
                                            dr("Card_No") = EmpId
                                            dr("Punch_Time") = CDate(PunchDate.Year.ToString & "/" & PunchDate.Month.ToString & "/" & PunchDate.Day.ToString & " " & NewStrTime)

                                            Ds_GridRec.Tables("Emp_Punch").Rows.Add(dr)
                                        End If

                                        ' BgnRow keeps the deepest row that any day column of this
                                        ' block used. For example, with a UserID row at 10, j
                                        ' becomes 11; if one column continues through rows 12 and
                                        ' 13, BgnRow becomes 13, and after the jump the outer loop
                                        ' resumes at 14.
                                        If (BgnRow < Rw) Then
                                            dataRead = True
                                            BgnRow = Rw
                                        End If
                                    Next
                                Catch ex As Exception
                                    WriteErrorLog(ex, EmpId)
                                End Try

                            End If
                        End If

                        'finally increment dayPointer
                        PunchDate = PunchDate.AddDays(1)
                    End If

                Next

                ' Without this jump, continuation rows would be parsed again as new first lines
                ' and their punches would be added twice.
                If dataRead Then
                    'need to set checkField based on what was just read in so we can continue 
                    'where we left off
                    j = BgnRow
                    dataRead = False
                End If

            Next



            ' Binding happens after parsing, and the columns are then replaced with read-only text
            ' boxes of fixed width.
            dgvData.DataSource = Ds_GridRec.Tables("Emp_Punch")
            dgvData.CreateTextBox("sno", "Sr No", "80", True, True)
            dgvData.CreateTextBox("punch_month", "Punch Month", "130", True, True)
            dgvData.CreateTextBox("dev_code", "Device Code", "130", True, True)
            dgvData.CreateTextBox("card_no", "Card No", "150", True, True)
            dgvData.CreateTextBox("punch_time", "Punch Time", "150", True, True)

            dgvData.AllowUserToResizeRows = False
            dgvData.AlternatingRowsDefaultCellStyle.BackColor = Color.Bisque

            ' The earliest and latest parsed punch become the default import range. The user can
            ' narrow it before importing, and btnImport_Click drops staged rows outside it.
            dtpFrom.Text = Ds_GridRec.Tables(0).Compute("min(punch_time)", "")
            dtpTo.Text = Ds_GridRec.Tables(0).Compute("max(punch_time)", "")

            LabelTotal.Text = "Total : " & Ds_GridRec.Tables("Emp_Punch").Rows.Count
            LabelTotal.Refresh()
        Catch ex As Exception
            WriteErrorLog(ex, EmpId)
            ShowErrorMessage(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Typing while the grid has focus builds the search text one character at a time, and each
    ''' change runs the filter in txt_Search_TextChanged. Backspace removes the last character. Tab,
    ''' Escape and Enter are ignored.
    ''' </summary>
    Private Sub dgvData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvData.KeyPress

        Try
            Dim tl As Integer = txt_Search.Text.Length
            If e.KeyChar = Chr(Keys.Tab) Or _
               e.KeyChar = Chr(Keys.Escape) Then
                Exit Sub
            ElseIf e.KeyChar = Chr(Keys.Return) Then
                Exit Sub
            ElseIf e.KeyChar = Chr(Keys.Back) Then
                If tl > 0 Then
                    txt_Search.Text = txt_Search.Text.Substring(0, tl - 1)
                End If
            Else
                txt_Search.Text = txt_Search.Text & e.KeyChar

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Remembers the entered column's name. txt_Search_TextChanged filters on that column.
    ''' </summary>
    Private Sub dgvData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellEnter
        Try
            strFieldNm = dgvData.Columns(e.ColumnIndex).Name
            lbl_Search.Text = "Filter on " & strFieldNm
            lbl_Search.Refresh()

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Arrow keys in the search box are passed to GridCol_TextSerch together with the grid.
    ''' </summary>
    Private Sub txt_Search_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Search.KeyDown

        Try
            If e.KeyCode = Keys.Right Or _
               e.KeyCode = Keys.Left Or _
               e.KeyCode = Keys.Up Or _
               e.KeyCode = Keys.Down Then
                GridCol_TextSerch(sender, dgvData, e)
            End If

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Filters Emp_Punch by prefix on the last entered column and updates the total. The same
    ''' column index is then kept on the first visible row.
    ''' </summary>
    Private Sub txt_Search_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged

        Try

            If Ds_GridRec Is Nothing Then
                Exit Sub
            End If
            ' With no rows there is no current cell, so the previous column index is kept.
            If dgvData.RowCount - 1 < 0 Then

                vCurCelId = vCurCelId
            ElseIf dgvData.RowCount - 1 = 0 Then
                vCurCelId = dgvData.CurrentCell.ColumnIndex
            Else
                vCurCelId = dgvData.CurrentCell.ColumnIndex
            End If

            If txt_Search.Text.Trim.Length > 0 Then
                ' Converts the column to text so dates and numbers can be matched by prefix with
                ' LIKE 'text%'. Single quotes in the search text become spaces so they cannot end
                ' the literal.
                Ds_GridRec.Tables("Emp_Punch").DefaultView.RowFilter = " Convert([" & strFieldNm & "],'System.String') Like '" & Replace(txt_Search.Text.Trim, "'", " ") & "%'  "
                LabelTotal.Text = "Total : " & Ds_GridRec.Tables("Emp_Punch").DefaultView.Count
                LabelTotal.Refresh()
            Else
                Ds_GridRec.Tables("Emp_Punch").DefaultView.RowFilter = ""
                LabelTotal.Text = "Total : " & Ds_GridRec.Tables("Emp_Punch").Rows.Count
                LabelTotal.Refresh()
            End If
            If dgvData.RowCount - 1 < 0 Then Exit Sub
            ' Skipped when the filter leaves no rows, because row 0 would not exist.
            dgvData.CurrentCell = dgvData.Item(vCurCelId, 0)

        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the devices from the database into the custom combo. The combo shows four fields, and
    ''' Dev_Id is the fourth, which the selection handler reads as Col4.
    ''' </summary>
    Private Sub Fill_DeviceCombo_DataTable()
        Try

            'Get all Device
            Dt_Device = New DataTable
            Using db As New BCLWeldaRo.BCLDevice(m_Variable.G_ConString, 0, strDataBaseType)
                Dt_Device = db.GetDevice(strDataBaseType).Tables("Device")
            End Using

            cboDeviceName.Items.Clear()
            cboDeviceName.LoadingType = CustomComboBox.CaricamentoCombo.DataTable
            With cboDeviceName
                .SourceDataString = New String() _
                                    {"Dev_Name", "Dev_Location", "Dev_Code", "Dev_Id"}
                .SourceDataTable = Dt_Device

            End With

            ' The first device is selected by default when the list is not empty.
            If cboDeviceName.Items.Count > 0 Then
                cboDeviceName.SelectedIndex = 0
            End If


        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the chosen device's row by Dev_Id through a view filter. Fill_DeviceRecord then reads
    ''' that row and clears the filter.
    ''' </summary>
    Private Sub cboDeviceName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeviceName.SelectedIndexChanged

        Try

            intDevId = cboDeviceName.SelectedItem.Col4
            Dt_Device.DefaultView.RowFilter = "Dev_id=" & intDevId.ToString() & ""
            Fill_DeviceRecord()

        Catch ex As System.Exception
            ShowErrorMessage(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Assumes the filter left at least one row, because Rows(0) throws otherwise. Clearing the
    ''' filter afterwards keeps later lookups working on the full list.
    ''' </summary>
    Private Sub Fill_DeviceRecord()
        strDevCode = Dt_Device.DefaultView.ToTable.Rows(0).Item("Dev_Code").ToString()
        strDevStatus = Dt_Device.DefaultView.ToTable.Rows(0).Item("Dev_WorkingStat").ToString()
        Dt_Device.DefaultView.RowFilter = ""

    End Sub

#Region "Form Life Cycle"
    ''' <summary>
    ''' Defaults to "SQL". The type is stored before InitializeComponent, so it is set before the
    ''' Load handler runs.
    ''' </summary>
    Public Sub New(Optional ByVal strDbType As String = "SQL")
        strDataBaseType = strDbType
        InitializeComponent()
    End Sub
#End Region

    ''' <summary>
    ''' Draws a one-pixel blue frame only when the form itself is painting. Width-1 and Height-1
    ''' keep the right and bottom edges inside the client area.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim c As Control = CType(sender, Control)
        If c.Name = Me.Name Then
            Using borderPen As New Pen(Color.Blue)
                e.Graphics.DrawRectangle(borderPen, _
                                        New Rectangle(0, 0, _
                                        Me.Width - 1, Me.Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Resize handler that repaints the whole form so the border is redrawn at the new size.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub


    ''' <summary>
    ''' Header drag moves the form unless the wizard flag is set.
    ''' </summary>
    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown, lbl_Header.MouseDown
        If m_Variable.blnWizardOn Then Exit Sub
        ReleaseCapture()
        ' After capture is released, this message starts the system's window move loop, as if the
        ' title bar were pressed.
        SendMessage(Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close() : Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the workbook in Excel and unprotects its active sheet with the given password. The
    ''' result is saved as a new .xls file, whose name is returned, and the source file is left
    ''' unchanged.
    ''' </summary>
    Private Shared Function UnProtectSheet(ByVal FileName As String, ByVal Password As String) As String
        Dim App As New Microsoft.Office.Interop.Excel.Application
        ' Every "." in the full path becomes "_" and a timestamp is added. For example,
        ' "C:\t\a.xls" becomes "C:\t\a_xls" followed by the stamp and ".xls".
        Dim tempFileName As String = FileName.Replace("."c, "_"c) & DateTime.Now.ToString("ddMMyyyyHHmmssss") & ".xls"
        Dim BookClass = App.Workbooks.Open(FileName, 0, False, 5, Nothing, "", True, Type.Missing, vbTab, True, False, 0, True, 1, 0)
        ' The active sheet is the one CopySheetAString added and pasted into, so that is the sheet
        ' being unprotected.
        Dim workSheet As Microsoft.Office.Interop.Excel.Worksheet = DirectCast(App.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)
        workSheet.Unprotect(Password)

        BookClass.SaveAs(tempFileName, _
                    Type.Missing, _
                    System.Reflection.Missing.Value, _
                    System.Reflection.Missing.Value, _
                    System.Reflection.Missing.Value, _
                    System.Reflection.Missing.Value, _
                    Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, _
                    System.Reflection.Missing.Value, _
                    System.Reflection.Missing.Value, _
                    System.Reflection.Missing.Value, _
                    System.Reflection.Missing.Value, _
                    System.Reflection.Missing.Value)


        BookClass.Close(Type.Missing, Type.Missing, Type.Missing)
        App.Quit()

        Return tempFileName
    End Function

    ''' <summary>
    ''' Makes an empty workbook under G_AplPath, then pastes the values of the source's first sheet
    ''' into a newly added sheet. Worksheets.Add puts that sheet in front of the active one and
    ''' makes it active, and UnProtectSheet later acts on ActiveSheet. An error is thrown again once
    ''' Excel has quit, and both workbooks, the source included, are saved in Finally.
    ''' </summary>
    Private Shared Function CopySheetAString(ByVal File As String) As String


        Dim DirPath As String = m_Variable.G_AplPath
        Dim tempFileName As String = "\AttStandAloneTemp"

        ' Names the copy with a timestamp to the second. A file of the same name is deleted first
        ' so the empty workbook can be saved there.
        Dim NewFileToWrite As String = DirPath & tempFileName & DateTime.Now.ToString("ddMMyyyyhhmmss") & ".xls"
        If System.IO.File.Exists(NewFileToWrite) Then
            System.IO.File.Delete(NewFileToWrite)
        End If


        Dim exIsHere As New Microsoft.Office.Interop.Excel.Application
        ' A separate Excel instance only creates and saves the empty target workbook, then quits
        ' before the copy starts.
        Dim output As Object = exIsHere.Workbooks.Add()
        output.SaveAs(NewFileToWrite)
        output.Close()
        exIsHere.Quit()


        Dim xlApplication As New Microsoft.Office.Interop.Excel.Application
        Dim wBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim wBookTo As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim oldSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim newSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim Objt As Object = System.Type.Missing
        Dim copyError As Exception = Nothing

        Try

            wBook = xlApplication.Workbooks.Open(File, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt)
            oldSheet = wBook.Sheets(1)
            ' Copies the first sheet's used range to the clipboard. The paste below reads it from
            ' there.
            oldSheet.UsedRange.Copy(Objt)



            wBookTo = xlApplication.Workbooks.Open(NewFileToWrite, Objt, False, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt, Objt)
            newSheet = wBookTo.Worksheets.Add(Objt, Objt, Objt, Objt)
            ' Pastes values only, so formulas and formatting of the source are not carried over.
            newSheet.UsedRange.PasteSpecial(Microsoft.Office.Interop.Excel.XlPasteType.xlPasteValues, Microsoft.Office.Interop.Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone, False, False)
            Dim Rng As Microsoft.Office.Interop.Excel.Range = newSheet.Cells
            ' Every cell of the new sheet is set to text format.
            Rng.NumberFormat = "@"


        Catch ex As Exception
            copyError = ex
        Finally
            If wBook Is Nothing = False Then
                wBook.Save()
                wBook.Close(Objt, Objt, Objt)
            End If
            If wBookTo Is Nothing = False Then
                wBookTo.Save()
                wBookTo.Close(Objt, Objt, Objt)
            End If

        End Try
        xlApplication.Quit()
        If copyError IsNot Nothing Then
            ' On failure the half-built copy is removed before the error is thrown again.
            System.IO.File.Delete(NewFileToWrite)
            Throw copyError
        End If
        Return NewFileToWrite
    End Function

    ''' <summary>
    ''' Reads every sheet and named range of the workbook into a DataSet and then deletes the file.
    ''' Only tables with more than five rows are kept.
    ''' </summary>
    Private Shared Function ReadXexcel(ByVal File As String) As DataSet

        Dim command As OleDbCommand
        Dim dataAdoper As OleDbDataAdapter = Nothing
        Dim ds As New DataSet
        Dim conn As OleDbConnection = Nothing


        Try
            ' ==== Build the connection string and the select statement

            conn = New OleDbConnection
            ' HDR=NO keeps the first row as data, and the provider names columns F1, F2 and so on,
            ' which Fill_Record relies on.
            conn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & File & ";Extended Properties='Excel 8.0;HDR=NO;'"
            conn.Open()

            Dim DtTables As DataTable

            DtTables = New DataTable()
            DtTables = conn.GetSchema()

            ' Only this schema result is used. It lists the sheets and named ranges as tables,
            ' each read below by its TABLE_NAME.
            DtTables = conn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, Nothing)


            Dim tablenames() As String = Nothing

            If (Not (DtTables Is Nothing)) Then

                ReDim tablenames(DtTables.Rows.Count - 1)

                Dim I As Integer = 0
                For Each row As DataRow In DtTables.Rows
                    tablenames(I) = row("TABLE_NAME").ToString()
                    I = I + 1
                Next
            End If


            For Each tbl As String In tablenames

                command = New OleDbCommand()
                command.Connection = conn
                command.CommandText = "Select * from [" & tbl & "]"

                Dim sTable As DataTable
                sTable = New DataTable()
                sTable.TableName = tbl

                dataAdoper = New OleDbDataAdapter
                dataAdoper.SelectCommand = command
                dataAdoper.Fill(sTable)
                ' Smaller tables are left out, so the caller's Tables(0) is the first one large
                ' enough to hold a report.
                If (sTable.Rows.Count > 5) Then

                    ds.Tables.Add(sTable)

                End If

            Next

        Finally
            ' The source file is deleted even when reading fails. Fill_Record deletes it only if
            ' it still exists.
            dataAdoper.Dispose()
            conn.Dispose()
            If System.IO.File.Exists(File) Then
                System.IO.File.Delete(File)
            End If
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Appends to one log file per day, named yyyyMMdd. The trace is cut from the first "DalraBex" to
    ''' the next space, so "DalraBex.frmStandAlon.Fill_Record() in ..." logs
    ''' "DalraBex.frmStandAlon.Fill_Record()". If the trace has no "DalraBex", Substring throws and the
    ''' error is shown instead of logged.
    ''' </summary>
    Private Sub WriteErrorLog(ByVal exc As System.Exception, Optional ByVal _EmpId As String = "")
        Dim strActualErrorMessage As String

        Try
            Dim strErrorMessage As String = _
            "Exception : " & exc.Message.ToString & "   " & _
            "StackTrace : " & exc.StackTrace.Substring(exc.StackTrace.ToString.IndexOf("DalraBex")).Split(" "c)(0) & "  " & _
            "EmpID : " & _EmpId.ToString & " "

            strActualErrorMessage = strErrorMessage

            ' Creates the ErrorLog folder under G_AplPath on first use.
            If IO.Directory.Exists(m_Variable.G_AplPath & "\ErrorLog") = False Then
                IO.Directory.CreateDirectory(m_Variable.G_AplPath & "\ErrorLog")
            End If
            Dim strFile As String = m_Variable.G_AplPath & "\ErrorLog\StandAlonErrorLog" & Date.Now.Date.ToString("yyyyMMdd") & ".txt"

            ' Creates the day's log file if missing. AppendText then adds one line per call,
            ' stamped with the current time.
            If Not File.Exists(strFile) Then
                fs = File.Create(strFile)
                fs.Close()
            End If

            sw = File.AppendText(strFile)
            sw.WriteLine(strActualErrorMessage & " at " & Date.Now)
            sw.Close()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub

End Class
