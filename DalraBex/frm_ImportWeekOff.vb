' Imports a week-off roster from a CSV file, checks each row, and lets the user save the rows that
' pass. Picking a file copies it into the application folder, where a Schema.ini is written beside
' it. The Jet text driver then reads the copy into Ds_Record, and each row gets an Id. Upload
' rebuilds tmpImport, bulk-inserts the rows, and checks the headers against _DataTable. Rows that
' fail the checks are deleted from tmpImport by Id and listed in dgvDup, and the rows that remain
' are read back into dt for dgvDisp. Save then runs the import, so the buttons are meant to be
' used in the order pick, upload, save.
Imports System.Data.SqlClient
Imports BCLWeldaRo
Imports System.Data.OleDb
Imports System.Globalization
Public Class frm_ImportWeekOff
    Dim objDevice As BCLWeldaRo.BCLDevice
    ''' <summary>
    ''' strFilepath is the application startup folder with a trailing backslash, set in Load;
    ''' strFileNm is the full path of the CSV the user chose.
    ''' </summary>
    Dim strFilepath, strFileNm As String
    ''' <summary>
    ''' Holds the rows read from the CSV, renamed to table "Emp" and given an extra Id column before
    ''' validation uses them.
    ''' </summary>
    Dim Ds_Record As DataSet
    Private strFieldNm As String
    Private strFieldNm1 As String
    Private strDatabaseType As String
    Dim vCurCelId As Integer
    ''' <summary>
    ''' intrec first receives the bulk insert result in Btn_Upload and is later overwritten with the
    ''' error row count in Fill_error_Grid.
    ''' </summary>
    Private intTotImport, intTotEmpmst, intrec As Integer
    ''' <summary>
    ''' Template column layout built by get_format_table; DownloadTemplate writes it as the header
    ''' line and MappingDatatable checks imported headers against it.
    ''' </summary>
    Private _DataTable As New DataTable
    ''' <summary>
    ''' Rows that passed validation, reloaded after upload; Fill_Grid binds this table to dgvDisp
    ''' whenever it has rows.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' One row per rejected CSV line: the six original values plus a Reason text, rebuilt on every
    ''' upload.
    ''' </summary>
    Private Ds_error As New DataTable
    ''' <summary>
    ''' True only during Load, so Fill_Grid shows the sample row even when dt has data.
    ''' </summary>
    Dim blnload As Boolean
    ''' <summary>
    ''' Win32 message and hit-test codes sent by lbl_Header_MouseDown so that dragging the header
    ''' moves the borderless form.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN = &HA1
    Public Const HT_CAPTION = &H2
    Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    ''' <summary>
    ''' Reads one CSV into Ds_Record through the Jet text driver, which treats the folder as the
    ''' database and the file name as the table.
    ''' </summary>
    Private Sub Get_Record(ByVal strPath As String, ByVal strFilNm As String)
        Try
            Dim query As String
            Dim sConnectionString As String
            ' The file name, such as "roster.csv", becomes the table name in brackets, so names
            ' with spaces or dots still form a valid query.
            query = "SELECT * FROM [" & strFilNm & "]"
            ' HDR=YES makes the first CSV line the column names, which MappingDatatable later
            ' compares with the template headers.
            sConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strPath & ";Extended Properties='text;HDR=YES;'"

            Dim da As New OleDbDataAdapter(query, sConnectionString)
            Ds_Record = New DataSet
            da.Fill(Ds_Record)
            ' Removing before adding keeps a single subscription of each handler, however many
            ' times a file is loaded.
            RemoveHandler Me.Paint, New PaintEventHandler(AddressOf BorderPaint)
            AddHandler Me.Paint, New PaintEventHandler(AddressOf BorderPaint)
            RemoveHandler Me.Resize, New EventHandler(AddressOf Me.Invalidate)
            AddHandler Me.Resize, New EventHandler(AddressOf Me.Invalidate)

        Catch ex As Exception
            ' When Fill fails, Ds_Record is left as an empty DataSet, so the caller's Tables(0)
            ' throws and its own handler reports it.
            MsgBox(ex.Message.ToString)
            'Don't need to log this error.
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites Schema.ini in the folder that holds the copied CSV; the text driver reads that file
    ''' for column names, types and the dd/MM/yyyy date format.
    ''' </summary>
    Private Sub Schema_File(ByVal strFilepath As String, ByVal strFileNm As String)
        Dim content As String
        content = "[Import_CSV.csv]" & vbCrLf & "ColNameHeader=True" & vbCrLf & "Format=CSVDelimited" & vbCrLf & "DateTimeFormat=dd/MM/yyyy" & vbCrLf & _
            "Col2=Employee_Code Text Width 50" & vbCrLf & "Col3=Card_No Text Width 50" & vbCrLf & "Col4=Device_Code Long" & vbCrLf & "Col5=First_Name Text Width 50" & vbCrLf & "Col6=Last_Name Text Width 50" & vbCrLf & _
            "Col7=Birth_Date DateTime" & vbCrLf & "Col8=Join_Date DateTime" & vbCrLf & "Col9=Employment_Type  Text Width 50" & vbCrLf & _
            "Col10=Confirmation_Date DateTime" & vbCrLf & "Col11=Location Text Width 50" & vbCrLf & "Col12=Department Text Width 50" & vbCrLf & "Col13=Designation Text Width 50" & vbCrLf & "Col14=Grade Text Width 50" & vbCrLf & "Col14=Gender Text Width 10"
        ' The old Schema.ini is deleted first so that SaveTextToFile always starts from an empty
        ' file.
        If System.IO.File.Exists(strFilepath & "Schema.ini") = True Then
            System.IO.File.Delete(strFilepath & "Schema.ini")
        End If
        IOFunction.SaveTextToFile(content, strFilepath & "Schema.ini", "")
    End Sub
    ''' <summary>
    ''' Sets the initial form state: Upload and Save are disabled, the effective range runs one year
    ''' from today, and the sample grid and template columns are built.
    ''' </summary>
    Private Sub frm_ImportWeekOff_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Btn_Upload.Enabled = False
            blnload = True
            TabControl1.SelectedIndex = 0
            strFilepath = ""

            strFilepath = System.Windows.Forms.Application.StartupPath & "\"
            dtpFrom.Value = DateTime.Now.Date
            ' The end date is one day short of a full year, for example 01/03/2024 to 28/02/2025,
            ' so the one-year check in Btn_Upload passes by default.
            dtpto_date.Value = DateTime.Now.Date.AddYears(1).AddDays(-1)
            btn_Save.Enabled = False
            Call Fill_Grid()
            get_format_table()
            blnload = False
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Copies the chosen CSV into strFilepath under its own file name, replacing any earlier copy,
    ''' so the text driver can read it next to Schema.ini.
    ''' </summary>
    Private Sub btnOperation_Click(sender As Object, e As EventArgs) Handles btnOperation.Click
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()

            Dim objOpenFileDialog As New OpenFileDialog()
            objOpenFileDialog.Title = "Open File Dialog"
            objOpenFileDialog.InitialDirectory = "C:\"
            objOpenFileDialog.Filter = "Northwind Excel files (*.csv)|*.csv"
            objOpenFileDialog.FilterIndex = 2
            objOpenFileDialog.RestoreDirectory = True

            If (objOpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                strFileNm = objOpenFileDialog.FileName
                txtPath.Text = strFileNm
                If IO.File.Exists(strFilepath & IO.Path.GetFileName(strFileNm)) = True Then
                    IO.File.Delete(strFilepath & IO.Path.GetFileName(strFileNm))
                End If
                System.IO.File.Copy(strFileNm, strFilepath & IO.Path.GetFileName(strFileNm))
                ' Schema.ini must be in place before Get_Record, because the driver reads it when
                ' the file is opened.
                Schema_File(strFilepath, strFileNm)
                Get_Record(strFilepath, IO.Path.GetFileName(strFileNm))
                Ds_Record.Tables(0).TableName = "Emp"
                ' The Id column numbers rows from 1 in file order; these numbers identify each row
                ' in tmpImport and are passed to the duplicate check.
                Ds_Record.Tables(0).Columns.Add("Id", GetType(System.Int32))
                For i = 0 To Ds_Record.Tables("Emp").Rows.Count - 1
                    Ds_Record.Tables("Emp").Rows(i)("ID") = i + 1
                Next
            End If
            ' Upload is enabled even when the dialog is cancelled, in which case Ds_Record still
            ' holds the previous file or is Nothing.
            Btn_Upload.Enabled = True
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Resets the form: clears the path, all row tables and both grids, so that Fill_Grid falls
    ''' back to the sample row because dt is empty.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' The enabled state of Upload is set from the path before the path is cleared, so it
            ' is enabled only if a file had been chosen.
            If txtPath.Text = "" Then
                Btn_Upload.Enabled = False
            Else
                Btn_Upload.Enabled = True
            End If
            txtPath.Text = ""
            _DataTable.Rows.Clear()
            If Not (Ds_Record) Is Nothing Then
                Ds_Record.Tables(0).Rows.Clear()
            End If

            Ds_error.Rows.Clear()
            dt.Rows.Clear()
            Call Fill_Grid()
            Call Fill_error_Grid()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Binds dgvDisp either to a one-row sample that shows the expected layout or to the validated
    ''' rows in dt, then lays out the grid columns.
    ''' </summary>
    Private Sub Fill_Grid()
        Try
            Dim dtDisplay As New DataTable
            Dim drowDisplay As DataRow
            ' Or does not short-circuit here, but both sides are plain tests: during Load or with
            ' no validated rows, the sample is shown.
            If blnload = True Or dt.Rows.Count = 0 Then
                dtDisplay.Clear()
                With dtDisplay
                    .Columns.Add("Id", GetType(System.Int32))
                    .Columns.Add("Emp_Code", GetType(System.String))
                    .Columns.Add("I_WO", GetType(System.String))
                    .Columns.Add("II_WO", GetType(System.String))
                    .Columns.Add("From_Date", GetType(System.DateTime))
                    .Columns.Add("To_Date", GetType(System.DateTime))
                    .Columns.Add("shift", GetType(System.String))
                End With

                drowDisplay = dtDisplay.NewRow
                With drowDisplay
                    .Item("Id") = 1
                    ' The sample values show the expected form of each field: Saturday and Sunday
                    ' as week-off days, a one-year range from today, and the General shift.
                    .Item("Emp_Code") = 0
                    .Item("I_WO") = "Saturday"
                    .Item("II_WO") = "Sunday"
                    .Item("From_Date") = DateTime.Now.Date
                    .Item("To_Date") = DateTime.Now.Date.AddYears(1)
                    .Item("Shift") = "General"
                End With
                dtDisplay.Rows.Add(drowDisplay)
                dgvDisp.DataSource = Nothing
                dgvDisp.DataSource = dtDisplay
            Else
                dgvDisp.DataSource = Nothing
                dgvDisp.DataSource = dt
            End If
            dgvDisp.GridDateFormat = "dd/MM/yyyy"

            ' Column setup runs for both data sources; the "Shift" name still finds the lowercase
            ' "shift" column, because DataTable column lookup ignores case when the name is
            ' unique.
            dgvDisp.CreateTextBox("Id", "Id", 50, True, False)
            dgvDisp.CreateTextBox("Emp_Code", "Employee Code", 150, True, True)
            dgvDisp.CreateTextBox("I_WO", "I-WO", 100, True, True)
            dgvDisp.CreateTextBox("II_WO", "II-WO", 100, True, True)

            dgvDisp.CreateDatePicker("From_Date", "From Date", 120, True, True, "dd/MM/yyyy")
            dgvDisp.CreateDatePicker("To_Date", "To Date", 120, True, True, "dd/MM/yyyy")
            dgvDisp.CreateTextBox("Shift", "Shift", 100, True, True)
            dgvDisp.Columns("Shift").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a folder and writes the template header file there as Import_RosterTemplate.csv,
    ''' clearing any loaded path and both grids first.
    ''' </summary>
    Private Sub btn_Template_Down_Click(sender As Object, e As EventArgs) Handles btn_Template_Down.Click
        Try
            If txtPath.Text <> "" Then
                txtPath.Text = ""
                dgvDup.DataSource = Nothing
                dgvDisp.DataSource = Nothing
            End If
            Dim fsb As New FolderBrowserDialog
            Dim str As String = ""
            If fsb.ShowDialog = DialogResult.OK Then
                str = fsb.SelectedPath.Trim
                ' The separator is added only when it is missing: "C:\Data" becomes
                ' "C:\Data\Import_RosterTemplate.csv", and "C:\" becomes
                ' "C:\Import_RosterTemplate.csv".
                If str.Substring(str.Length - 1) = "\" Then
                    txtPath.Text = str & "Import_RosterTemplate.csv"
                Else
                    txtPath.Text = str & "\Import_RosterTemplate.csv"
                End If
                DownloadTemplate()
            End If
        Catch ex As Exception
            MsgBox(ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds _DataTable as a fresh, empty table with the six template columns in the order the
    ''' CSV must follow.
    ''' </summary>
    Public Function get_format_table()
        _DataTable = New DataTable
        _DataTable.Clear()
        _DataTable.Columns.Add("Emp Code", GetType(System.String))
        _DataTable.Columns.Add("I-WO", GetType(System.String))
        _DataTable.Columns.Add("II-WO", GetType(System.String))
        _DataTable.Columns.Add("From Date", GetType(System.DateTime))
        _DataTable.Columns.Add("To Date", GetType(System.DateTime))
        _DataTable.Columns.Add("Shift", GetType(System.String))
    End Function
    ''' <summary>
    ''' Writes the template header line to the path in txtPath, replacing an existing file, and then
    ''' clears the path.
    ''' </summary>
    Private Sub DownloadTemplate()
        Try
            Dim data As DataColumn
            get_format_table()
            Dim strArray As String = String.Empty
            For Each data In _DataTable.Columns
                ' Commas inside names become semicolons so that each name stays one CSV field; the
                ' loop leaves a trailing comma, giving "Emp Code,I-WO,II-WO,From Date,To
                ' Date,Shift,".
                strArray &= data.ColumnName.ToString.Replace(",", ";") & ","
            Next
            Dim strDwnPath As String = ""
            strDwnPath = txtPath.Text.Trim()
            If System.IO.File.Exists(strDwnPath) Then
                IO.File.Delete(strDwnPath)
            End If
            IO.File.WriteAllText(strDwnPath, strArray)
            MessageBox.Show("Template has been downloaded", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtPath.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message())
        End Try
    End Sub

    ''' <summary>
    ''' Sends the loaded rows to tmpImport, validates each one, deletes failing rows from tmpImport
    ''' by Id, and shows valid and rejected rows in the two grids.
    ''' </summary>
    Private Sub Btn_Upload_Click(sender As Object, e As EventArgs) Handles Btn_Upload.Click
        Try
            Dim dtTemp As New DataTable
            dtTemp = Ds_Record.Tables("Emp")
            ' Upload is disabled before the checks, so after either early exit it stays disabled
            ' until a file is chosen again.
            Btn_Upload.Enabled = False
            If txtPath.Text = "" Then
                System.Windows.Forms.MessageBox.Show("Please Select file to upload first", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The end date may be at most one year after the start date.
            If dtpto_date.Value.Date > dtpFrom.Value.Date.AddYears(1) Then
                System.Windows.Forms.MessageBox.Show("Effective Date Range should not be greater than 1 year.", "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
            btn_Save.Enabled = False

            Dim sql As String
            ' Only for SQL is tmpImport dropped and created again with an ID column; other
            ' database types insert into an existing tmpImport.
            If strDatabaseType.ToUpper = "SQL" Then
                sql = "if exists (select * from INFORMATION_SCHEMA.TABLES where TABLE_NAME = 'tmpImport') drop table tmpImport;" & _
                    "CREATE TABLE [dbo].[tmpImport](" & _
                "[Emp_Code] [nvarchar](30) NULL," & _
                    "[I_WO] [nvarchar](50) NULL," & _
                    "[II_WO] [nvarchar](50) NULL," & _
                    "[From_Date] [datetime] NULL," & _
                    "[To_Date] [datetime] NULL," & _
                    "[Shift] [nvarchar](50) NULL," & _
                    "[ID] int null" & _
                ") " & _
                "ON [PRIMARY]"

                Using objData As New BCLDevice(G_ConString, 0, strDatabaseType)
                    objData.DeleteBackup(sql, strDatabaseType)
                End Using

            End If
            Using objInsert As New BCLDevice(G_ConString, 0, strDatabaseType)
                If strDatabaseType.ToUpper = "SQL" Then
                    intrec = objInsert.BulkRecordInsert(Ds_Record.Tables(0), "dbo.tmpImport", strDatabaseType)
                Else
                    intrec = objInsert.BulkRecordInsert(Ds_Record.Tables(0), "tmpImport", strDatabaseType)
                End If

            End Using

            ' Week-off names are compared in upper case after trimming, so " sunday " is accepted.
            Dim IstrWeek As List(Of String) = New List(Of String) From {"SUNDAY", "MONDAY", "TUESDAY", "WEDNESDAY", "THURSDAY", "FRIDAY", "SATURDAY"}


            ' The header check runs after the rows have already been inserted into tmpImport; on a
            ' mismatch, both row tables are emptied.
            If MappingDatatable(Ds_Record.Tables(0)) = False Then
                _DataTable.Rows.Clear()
                Ds_Record.Tables(0).Rows.Clear()
                Exit Sub
            End If
            Dim strError As String = ""
            Ds_error.Clear()
            Ds_error = New DataTable
            If Ds_Record.Tables("Emp").Rows.Count > 0 Then
                Ds_error.Columns.Add("Emp Code")
                Ds_error.Columns.Add("I-WO")
                Ds_error.Columns.Add("II-WO")
                Ds_error.Columns.Add("From date")
                Ds_error.Columns.Add("to date")
                Ds_error.Columns.Add("shift")
                Ds_error.Columns.Add("Reason")
                For i = 0 To Ds_Record.Tables("Emp").Rows.Count - 1
                    ' A blank I-WO with a filled II-WO is rejected; when both are filled and
                    ' neither is a weekday name, the row gets "Incorrect Week Days Name".
                    If String.IsNullOrEmpty(Trim(Ds_Record.Tables("Emp").Rows(i)("I-WO").ToString().Trim())) And Not String.IsNullOrEmpty(Trim(Ds_Record.Tables("Emp").Rows(i)("II-WO").ToString().Trim())) Then
                        strError = strError & "" & "II-WO" & " can be blank whereas" & " " & "I-WO" & "" & " cannot be blank" & ","
                    ElseIf Not String.IsNullOrEmpty(Trim(Ds_Record.Tables("Emp").Rows(i)("I-WO").ToString().Trim())) And Not String.IsNullOrEmpty(Trim(Ds_Record.Tables("Emp").Rows(i)("II-WO").ToString().Trim())) AndAlso (Not IstrWeek.Contains(Ds_Record.Tables("Emp").Rows(i)("I-WO").ToString().Trim.ToUpper()) And Not IstrWeek.Contains(Ds_Record.Tables("Emp").Rows(i)("II-WO").ToString().Trim.ToUpper())) Then
                        strError = strError & "" & "Incorrect Week Days Name" & " ,"
                    End If
                    If String.IsNullOrEmpty(Trim(Ds_Record.Tables("Emp").Rows(i)("Shift").ToString().Trim())) Then
                        strError = strError + "" & "Shift" & " cannot be blank" & ","
                    End If
                    ' These two checks catch a single bad weekday name, and they add the message
                    ' only if the row does not already have it, so it appears at most once.
                    If Not String.IsNullOrEmpty(Trim(Ds_Record.Tables("Emp").Rows(i)("I-WO").ToString().Trim())) And Not IstrWeek.Contains(Ds_Record.Tables("Emp").Rows(i)("I-WO").ToString().Trim.ToUpper()) AndAlso Not strError.Contains("Incorrect Week Days Name") Then
                        strError = strError + "" & "Incorrect Week Days Name" & " ,"
                    End If
                    If Not String.IsNullOrEmpty(Trim(Ds_Record.Tables("Emp").Rows(i)("II-WO").ToString().Trim())) And Not IstrWeek.Contains(Ds_Record.Tables("Emp").Rows(i)("II-WO").ToString().Trim.ToUpper()) AndAlso Not strError.Contains("Incorrect Week Days Name") Then
                        strError = strError + "" & "Incorrect Week Days Name" & " ,"
                    End If

                    ' Dates from the file are normalised through ToFileDate and yyyy-MM-dd text; a
                    ' text cell of "5/3/2024" becomes 2024-03-05.
                    Dim strFDate As String = ToFileDate(Ds_Record.Tables("Emp").Rows(i)("from date")).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                    Dim strTDate As String = ToFileDate(Ds_Record.Tables("Emp").Rows(i)("to date")).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                    Dim strToDate As String = Convert.ToDateTime(dtpto_date.Value).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                    Dim strFromDate As String = Convert.ToDateTime(dtpFrom.Value).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                    ' A start date later than the end date is rejected; equal dates pass.
                    If Convert.ToDateTime(strFDate) > Convert.ToDateTime(strTDate) Then
                        strError = strError + "" & "End Date should be greater than start date" & " ,"
                    End If
                    Dim strday As DateTime = Convert.ToDateTime(strFDate).Date
                    Using objhelper As New BCLWeldaRo.BCLCommonMaster(G_ConString, "CHECK_SHIFT_ASSIGNED", strDatabaseType, 1)
                        ' The row's employee code, Id and From Date go to the CHECK_SHIFT_ASSIGNED
                        ' helper; a True result flags the row as a duplicate.
                        If objhelper.IsAlreadyMasterName(Ds_Record.Tables("Emp").Rows(i)("emp code").ToString(), Ds_Record.Tables("Emp").Rows(i)("Id"), 0, strDatabaseType, Ds_Record.Tables("Emp").Rows(i)("from date")) = True Then
                            strError = strError & "" & "Shift existed more than once in the file" & " ,"
                        End If
                    End Using
                    ' The row must lie within the effective range: its start may not be before
                    ' dtpFrom, and its end may not be after dtpto_date.
                    If Convert.ToDateTime(strday) < Convert.ToDateTime(strFromDate).Date OrElse Convert.ToDateTime(strTDate) > Convert.ToDateTime(strToDate).Date Then
                        strError = strError + "" & "Shift duration should be in between of Effective date range" & " ,"
                    End If
                    ' TrimEnd removes only trailing commas, so messages ending in " ," keep their
                    ' trailing space.
                    strError = strError.TrimEnd(",")
                    If strError <> "" Then
                        Dim drrowdisp As DataRow
                        drrowdisp = Ds_error.NewRow()
                        drrowdisp(0) = Ds_Record.Tables("Emp").Rows(i)(0).ToString().Trim()
                        drrowdisp(1) = Ds_Record.Tables("Emp").Rows(i)(1).ToString().Trim()
                        drrowdisp(2) = Ds_Record.Tables("Emp").Rows(i)(2).ToString().Trim()
                        drrowdisp(3) = Ds_Record.Tables("Emp").Rows(i)(3).ToString().Trim()
                        drrowdisp(4) = Ds_Record.Tables("Emp").Rows(i)(4).ToString().Trim()
                        drrowdisp(5) = Ds_Record.Tables("Emp").Rows(i)(5).ToString().Trim()
                        drrowdisp(6) = strError
                        Ds_error.Rows.Add(drrowdisp)
                        strError = ""
                        ' A rejected row is copied into Ds_error and removed from tmpImport by its
                        ' Id, so only rows that pass remain there.
                        Using objDevice As New BCLDevice(G_ConString, 0, "SQL")
                            Dim sSql As String
                            sSql = "Delete from  tmpImport where ID=" & Ds_Record.Tables("Emp").Rows(i)("id").ToString().Trim()
                            objDevice.DeleteBackup(sSql, "SQL")
                        End Using
                    End If
                Next
                ' After the loop, dt is reloaded through the IMPORT_WEEKOFF helper; its row count
                ' is reported as the correct records, and Fill_Grid shows it.
                Using objhelper As New BCLWeldaRo.BCLCommonMaster(G_ConString, "IMPORT_WEEKOFF", "SQL", 1)
                    dt = objhelper.GetMaster(0, "SQL").Tables("master_info")
                End Using
                System.Windows.Forms.MessageBox.Show("Total " & System.Convert.ToUInt64(dt.Rows.Count()) & " Correct Records...!", "Correct Records From Excel", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                Fill_Grid()
                Fill_error_Grid()
                TabControl1.SelectedIndex = 0
            End If
            btn_Save.Enabled = True
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Binds and lays out dgvDup only when there are rejected rows, and reports how many there are;
    ''' with no errors, nothing changes.
    ''' </summary>
    Public Function Fill_error_Grid()
        If Ds_error.Rows.Count > 0 Then
            dgvDup.DataSource = Nothing
            dgvDup.DataSource = Ds_error
            dgvDup.GridDateFormat = "dd/MM/yyyy"
            dgvDup.AutoGenerateColumns = False
            dgvDup.CreateTextBox("Emp Code", "Employee Code", 150, True, True)
            dgvDup.CreateTextBox("I-WO", "I-WO", 100, True, True)
            dgvDup.CreateTextBox("II-WO", "II-WO", 120, True, True)
            dgvDup.CreateDatePicker("From Date", "From Date", 150, True, True, "dd/MM/yyyy")
            dgvDup.CreateDatePicker("To Date", "To Date", 150, True, True, "dd/MM/yyyy")
            dgvDup.CreateTextBox("From Date", "From Date", 130, True, True)
            dgvDup.CreateTextBox("To Date", "To Date", 130, True, True)
            dgvDup.CreateTextBox("Shift", "Shift", 100, True, True)
            dgvDup.CreateTextBox("Reason", "Reason", 1000, True, True)
            intrec = Convert.ToUInt32(Ds_error.Rows.Count())
            System.Windows.Forms.MessageBox.Show("Total " & System.Convert.ToUInt64(Ds_error.Rows.Count()) & " Duplicate/Invalid Records...!", "Please correct excel sheet record", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

        End If
    End Function

    ''' <summary>
    ''' After the user confirms, runs the IMPORT_WEEK_OFF step; an empty result counts as success
    ''' and resets the form for the next file.
    ''' </summary>
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            If MessageBox.Show("Do You want to Import Correct Records?", GetCaption(Caption.Save), _
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Using objhelper As New BCLWeldaRo.BCLCommonMaster(G_ConString, "IMPORT_WEEK_OFF", "SQL", 1)
                    ' A non-empty returned string is shown as the reason the import did not
                    ' complete, and the loaded data is kept.
                    Dim strExist As String = objhelper.Validate_Deletion(0, "SQL", "IMPORT_WEEK_OFF")

                    If strExist <> "" Then
                        MessageBox.Show(strExist, "Import Not Completed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Else
                        MessageBox.Show("Total  " & System.Convert.ToUInt64(dt.Rows.Count()) & " Records Imported...!", "Record Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        _DataTable.Rows.Clear()
                        Ds_Record.Tables(0).Rows.Clear()
                        dt.Rows.Clear()
                        Ds_error.Rows.Clear()
                        Call Fill_Grid()
                        Btn_Upload.Enabled = False
                        btn_Save.Enabled = False
                    End If
                End Using

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the file has one column more than the template (the added Id) and the
    ''' first six headers match in order.
    ''' </summary>
    Protected Function MappingDatatable(ByVal dtTemp As DataTable) As Boolean
        Dim intCol As Integer
        Dim bln As Boolean = True
        ' The six template columns plus Id give 7, so a file with an extra or missing column fails
        ' the count test.
        intCol = _DataTable.Columns.Count() + 1
        If intCol <> dtTemp.Columns.Count() Then
            MessageBox.Show("Number of column is not matched !!")
            bln = False
        Else
            For i = 0 To dtTemp.Columns.Count() - 2
                ' Headers are compared in upper case after trimming spaces and tabs, so " emp
                ' code" matches "Emp Code".
                If Ds_Record.Tables("Emp").Columns(i).ColumnName.Trim(" " & Microsoft.VisualBasic.Chr(9)).ToUpper <> _DataTable.Columns(i).ColumnName.Trim(" " & Microsoft.VisualBasic.Chr(9)).ToUpper Then
                    MessageBox.Show("Import File Column " & dtTemp.Columns(i).ColumnName & " does not match with Grid column " & _DataTable.Columns(i).ColumnName.Trim(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    bln = False
                    Exit For
                End If
            Next
        End If
        Return bln
    End Function
    ''' <summary>
    ''' Draws a one-pixel blue frame around the form itself; paint events from other controls draw
    ''' nothing.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim _Control As Control = DirectCast(sender, Control)
        If _Control.Name = Me.Name Then
            Using objPen As New Pen(Color.Blue)
                ' Width - 1 and Height - 1 keep the right and bottom edges of the pen stroke
                ' inside the visible area.
                e.Graphics.DrawRectangle(objPen, New Rectangle(0, 0, Width - 1, Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Resize handler that repaints the whole form, so the border is redrawn at the new size.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub

    ''' <summary>
    ''' Returns cells the driver typed as DateTime unchanged and parses any other value as
    ''' day/month/year text.
    ''' </summary>
    Private Function ToFileDate(ByVal value As Object) As DateTime
        If TypeOf value Is DateTime Then
            Return DirectCast(value, DateTime)
        End If
        ' The d/M/yyyy pattern accepts both "5/3/2024" and "05/03/2024"; a blank or DBNull cell
        ' throws FormatException, and Btn_Upload's handler reports it.
        Return DateTime.ParseExact(value.ToString().Trim(), "d/M/yyyy", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Releasing mouse capture and posting a caption hit makes Windows treat a press on the header
    ''' as a title-bar drag.
    ''' </summary>
    Private Sub lbl_Header_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lbl_Header.MouseDown, pnl_Header.MouseDown
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub
    ''' <summary>
    ''' strDbtype defaults to "SQL" and is stored before InitializeComponent; Btn_Upload uses it to
    ''' choose the tmpImport setup and insert target.
    ''' </summary>
    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub btn_Exit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close() : Me.Dispose()
    End Sub
End Class
