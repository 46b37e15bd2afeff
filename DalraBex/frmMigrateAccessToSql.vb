' Migrates data from an Access database file into the DalraBex_Att SQL Server database. The user
' picks the file and confirms. A full SQL backup can be taken first; then every SQL table named
' like an Access table is emptied, and BCLWeldaRo.BCLCommonMaster does the import. If the import
' fails after a backup, the backup is restored from the dated folder and the application exits.
' Backup, restore and the import button share StrFullBackupPath, blnRestored and the progress form
' df, so Backup_Database must run before Restore_SQL_Database can find its file.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class frmMigrateAccessToSql
    ''' <summary>
    ''' Set only by the one-argument constructor; Load closes the form unless it equals "SQL", and
    ''' Backup_Database skips the backup for any other value.
    ''' </summary>
    Dim strDatabaseType As String
    Dim strBackupPath As String
    ''' <summary>
    ''' Dated backup folder written by Backup_Database and read by Restore_SQL_Database and
    ''' btnImport_Click; it stays Nothing when no backup was taken, and Directory.Exists then
    ''' returns False.
    ''' </summary>
    Dim StrFullBackupPath As String
    Dim strBackupFolder As String
    ''' <summary>
    ''' Progress window shown during migration; replaced per import and disposed on every exit path,
    ''' including from Restore_SQL_Database on error.
    ''' </summary>
    Dim df As New MyProgress
    ''' <summary>
    ''' Set by Restore_SQL_Database only after the restore call returns without an exception, and
    ''' read by btnImport_Click to choose the failure message.
    ''' </summary>
    Dim blnRestored As Boolean
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim ctl As Control = DirectCast(sender, Control)
        ' The name test limits the border to the form itself.
        If ctl.Name = Name Then
            Using borderPen As New Pen(Color.Blue)
                ' Width - 1 and Height - 1 keep the one-pixel rectangle's right and bottom edges
                ' inside the form, since DrawRectangle covers width + 1 pixels.
                e.Graphics.DrawRectangle(borderPen, _
                New Rectangle(0, 0, Width - 1, Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Hooked to Resize so the border is repainted at the new size instead of leaving old edges on
    ''' screen.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub
    Public Declare Function SendMessage Lib "user32.dll" _
    (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32.dll" () As Boolean
    ''' <summary>
    ''' Sending WM_NCLBUTTONDOWN with HT_CAPTION after releasing mouse capture makes Windows treat
    ''' the press as one on a title bar, so the header panel drags the window.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = 2
    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Header.MouseDown
        ' Dragging is suppressed while blnWizardOn is set.
        If blnWizardOn = True Then
            Exit Sub
        End If
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    Private Sub frmMigrateAccessToSql_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If Not strDatabaseType = "SQL" Then
                MessageBox.Show(("Please configure DalraBex with SQL Server for migration Access to SQL"), "Require", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.Close()
            End If
            ' Import stays disabled until btn_Browse_Click has a file, so Filename is never empty
            ' when the import runs.
            btnImport.Enabled = False
            AddHandler Me.Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub


    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Try

            ' Order matters: optional backup, cleaning, import, then restore or backup deletion; a
            ' failed backup or cleaning stops before any import.
            If (MessageBox.Show("Pls Note --> After migration existing SQL data will be replaced, Are you sure to proceed", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then
                Dim DbBackup As Boolean
                If (MessageBox.Show("Do you wish to take data backup", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes) Then
                    ' Backup_Database returns False on client mode, cancel, empty path, no
                    ' connection or exception, so the import does not start.
                    If (Backup_Database() <> True) Then Exit Sub
                    DbBackup = True
                End If
                df = New MyProgress()
                df.show_data("Please Wait ...Processing")
                ' On a cleaning failure the transaction was already rolled back, so no restore is
                ' attempted here.
                If Not Sub_CleanDefaultDataOfSqlServer(txt_AccessDbPath.Text.Trim) Then
                    Exit Sub
                End If
                If Not Sub_StartProcess(txt_AccessDbPath.Text.Trim) Then
                    ' Every import failure ends the application, restored or not.
                    If DbBackup Then
                        Restore_SQL_Database()
                        df.Dispose()
                        If blnRestored Then
                            MessageBox.Show("DataBase restored again due to migration failure...!", "Restart Application", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            MessageBox.Show("DataBase migration failed and the database could not be restored...!", "Restart Application", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End If
                        Application.Exit()
                    Else
                        df.Dispose()
                        MessageBox.Show("DataBase migration failed...!", "Restart Application", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Application.Exit()
                    End If
                Else
                    ' On success the backup is no longer kept; with no backup the path is Nothing
                    ' and nothing is deleted.
                    If Directory.Exists(StrFullBackupPath) Then
                        Directory.Delete(StrFullBackupPath, True)
                    End If
                    df.Dispose()
                    MessageBox.Show("Data migrated successfully", "Migrated", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close() : Me.Dispose()
                End If
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            df.Dispose()
            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on all paths, so df may already be disposed; disposing it again is allowed.
            Me.Cursor = Cursors.Default
            df.Dispose()
        End Try
    End Sub

    Function Backup_Database() As Boolean
        Try
            ' Client mode leaves the function without a Return, so it yields False.
            If G_strAppMode.ToUpper = "CLIENT" Then
                MessageBox.Show("Please connect application mode in Server mode", "DalraBex Database Backup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If
            Dim result As DialogResult
            Dim DataBackupPath As New FolderBrowserDialog()

            result = DataBackupPath.ShowDialog
            If (result = DialogResult.OK) Then
                strBackupPath = DataBackupPath.SelectedPath
                ' For example, if the user chooses D:\Bk on a day whose formatted date is
                ' 05-Mar-2024, the backup goes to D:\Bk\05-Mar-2024\DalraBex_Att.bak.
                If (strBackupPath.Length = 0) Then
                    MessageBox.Show("Could not backup Database...!,Please select Path", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Function
                End If
            ElseIf result = DialogResult.Cancel Then
                Exit Function
            End If
            Dim bkPath As String
            Dim Que As String = ""
            Dim strSqlDatabaseName As String = "DalraBex_Att"

            ' The folder name comes from today's date in the current culture. For a chosen "D:\Bk"
            ' the file becomes "D:\Bk\<dd-MMM-yyyy>\DalraBex_Att.bak".
            strBackupFolder = DateTime.Today.ToString("dd-MMM-yyyy")
            StrFullBackupPath = strBackupPath & "\" & strBackupFolder
            If strDatabaseType = "SQL" Then
                bkPath = StrFullBackupPath & "\" & strSqlDatabaseName & ".bak"
                If strBackupPath = String.Empty Then
                    MessageBox.Show("Please Select Folder to Save BackUp....!", "Backup Path not Specified.")
                    Exit Function
                End If
                Me.Cursor = Cursors.Hand
                ' An existing folder for the same day is deleted with all contents, so a second
                ' backup that day replaces the first.
                If My.Computer.FileSystem.DirectoryExists(StrFullBackupPath) = True Then
                    My.Computer.FileSystem.DeleteDirectory(StrFullBackupPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                If My.Computer.FileSystem.DirectoryExists(StrFullBackupPath) = False Then
                    My.Computer.FileSystem.CreateDirectory(StrFullBackupPath)
                End If
                ' The database name is switched to master before the connection check, and the
                ' BACKUP runs over G_ConString; afterwards the name is set back and the check is
                ' repeated.
                G_strDatabaseNm = "master"
                If CheckSqlDatabaseConnection() = True Then
                    ' Single quotes in the path are doubled for the T-SQL literal, e.g. D:\O'Neil
                    ' becomes D:\O''Neil; WITH FORMAT overwrites any existing media header in the
                    ' file.
                    Que = "BACKUP DATABASE " & strSqlDatabaseName & " TO DISK = '" & bkPath.Replace("'", "''") & "' WITH FORMAT,NAME = 'Full Backup of  " & strSqlDatabaseName & "'"
                    ExecuteSQL(Que, G_ConString)
                    G_strDatabaseNm = "DalraBex_Att"
                    CheckSqlDatabaseConnection()
                    Me.Cursor = Cursors.Default
                Else
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Function
                End If
            End If
            ' Reached also when strDatabaseType is not "SQL", in which case True is returned with
            ' no backup written.
            Return True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            ' Restores the DalraBex_Att name if an exception left it at master.
            If G_strDatabaseNm = "master" Then
                G_strDatabaseNm = "DalraBex_Att"
                CheckSqlDatabaseConnection()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Restores DalraBex_Att from the .bak that Backup_Database wrote under StrFullBackupPath, then
    ''' deletes that folder.
    ''' </summary>
    Private Sub Restore_SQL_Database()
        Try
            Dim Que As String = ""
            Dim bkPath As String
            blnRestored = False
            bkPath = StrFullBackupPath & "\" & "DalraBex_Att.bak"
            G_strDatabaseNm = "master"
            ' Without the file written by Backup_Database the method returns with blnRestored
            ' still False.
            If File.Exists(StrFullBackupPath & "\" & "DalraBex_Att.bak") = False Then
                MessageBox.Show("No database backup found for restore", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If (CheckSqlDatabaseConnection() = True) Then
                Me.Cursor = Cursors.Hand
                Dim ds As New DataSet
                Que = "SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[Kill_ConDb]') AND type in (N'P', N'PC')"
                ds = GetdataSet(Que, G_ConString, "SQL")
                ' Count - 1 < 0 means no rows, i.e. the Kill_ConDb procedure does not exist yet;
                ' it is created once and reused later.
                If ds.Tables(0).Rows.Count - 1 < 0 Then
                    ' The procedure kills every other session on DalraBex_Att and forces single-user
                    ' mode. It then restores with REPLACE and returns the database to multi-user
                    ' mode. This is run from master because a database cannot be restored while it
                    ' is in use.
                    Que = "Create procedure Kill_ConDb (@FilePath" & vbTab & "varchar(800)) " & _
                          "as declare @execSql varchar(1000), @databaseName varchar(100) " & _
                          "set @databaseName = 'DalraBex_Att' " & _
                          "set @execSql = '' " & _
                          "select  @execSql = @execSql + 'kill ' + convert(char(10), spid) + ' ' " & _
                          "from    master.dbo.sysprocesses " & _
                          "where   db_name(dbid) = @databaseName  " & _
                          "and  DBID <> 0 " & _
                          "and spid <> @@spid " & _
                          "exec(@execSql) alter database DalraBex_Att set single_user with rollback immediate;restore database DalraBex_Att FROM DISK = @FilePath with replace;alter database DalraBex_Att set multi_user with rollback immediate;"
                    ExecuteSQL(Que, G_ConString)
                End If
                Using DevicePunch As New BCLWeldaRo.BCLDevice(G_ConString, 0, "SQL")
                    ' The backup path is passed as a quoted argument with single quotes doubled,
                    ' and the command text is handed to DeleteBackup on a BCLDevice built from
                    ' G_ConString.
                    Que = "exec Kill_ConDb '" & bkPath.Replace("'", "''") & "' "
                    DevicePunch.DeleteBackup(Que, "SQL")
                End Using
                ' G_strDatabaseNm goes back to DalraBex_Att here without a new connection check.
                G_strDatabaseNm = "DalraBex_Att"
                blnRestored = True
                Me.Cursor = Cursors.Default
                ' The backup folder is removed after a restore.
                If Directory.Exists(StrFullBackupPath) = True Then
                    Directory.Delete(StrFullBackupPath, True)
                End If
            Else
                MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            df.Dispose()
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Function Sub_StartProcess(ByVal Filename As String) As Boolean
        Try
            Dim sqlConnectionStr As String 'String that contains the data source
            Dim CC As SqlConnection = New SqlConnection()
            ' Both this method and Sub_CleanDefaultDataOfSqlServer open the same Access file with
            ' the Jet 4.0 OLE DB provider and a database password.
            sqlConnectionStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Filename + ";Jet OLEDB:Engine Type=5; Jet OLEDB:Database Password=ACCESS_DB_PASSWORD; "

            Dim oBCLCommonMaster As New BCLWeldaRo.BCLCommonMaster(G_ConString, "", "SQL", 1L)

            Dim ImportStatus As Boolean
            ' The whole copy happens inside sub_ImportAccessToSql; this method only passes on its
            ' result.
            ImportStatus = oBCLCommonMaster.sub_ImportAccessToSql(sqlConnectionStr)

            If ImportStatus = False Then
                Return False
            End If
            Return True

        Catch ex As Exception
            ShowErrorMessage(ex)
            ' Exit Function after an exception returns the default False, so the caller treats it
            ' as a failed import.
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Empties each SQL table whose name matches an Access table, so the import starts from empty
    ''' tables; all deletes and the constraint changes share one transaction.
    ''' </summary>
    Function Sub_CleanDefaultDataOfSqlServer(ByVal s_FileName As String) As Boolean
        Dim cln_status As Boolean = False
        Dim cn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & s_FileName & ";Jet OLEDB:Engine Type=5; Jet OLEDB:Database Password=ACCESS_DB_PASSWORD; ")
        Dim scn As New SqlClient.SqlConnection(G_ConString)
        Dim cmd As New SqlClient.SqlCommand
        Dim TransactionSql As SqlClient.SqlTransaction = Nothing
        Dim temps As String
        Dim dt As New DataTable
        Dim i As Integer
        Try
            cn.Open()
            ' With all four restrictions Nothing, the schema table lists every Access object; only
            ' rows with TABLE_TYPE "TABLE" are used, which leaves out views and system tables.
            dt = cn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, Nothing})
            cn.Close()
            scn.Open()
            TransactionSql = scn.BeginTransaction
            cmd.Connection = scn
            cmd.Transaction = TransactionSql
            ' Constraint checks are turned off on every SQL table first, so the deletes can run in
            ' any order despite foreign keys.
            cmd.CommandText = "EXEC sp_msforeachtable 'ALTER TABLE ? NOCHECK CONSTRAINT all'"
            cmd.ExecuteNonQuery()
            For i = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("TABLE_TYPE").ToString = "TABLE" Then
                    temps = dt.Rows(i).Item("TABLE_NAME").ToString
                    ' Tables TMPIMPORT, TMPTXTIMPORT and any name containing EMP_SELECTED_RANDOM
                    ' are compared in upper case and left untouched.
                    If temps.ToUpper = "TMPIMPORT" Or temps.ToUpper = "tmpTxtImport".ToUpper Or temps.ToUpper.Contains("EMP_SELECTED_RANDOM") Then
                        Continue For
                    End If
                    Try
                        ' A "]" in a name is doubled inside the brackets, e.g. a]b becomes [a]]b].
                        cmd.CommandText = "DELETE FROM [" & temps.Replace("]", "]]") & "] "
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' One failed delete rolls back every earlier delete and returns False.
                        TransactionSql.Rollback()
                        scn.Close()
                        cmd.Dispose()
                        ShowErrorMessage(ex)
                        Exit Function
                    Finally
                    End Try
                End If
            Next
            ' Constraint checks are turned back on before commit.
            cmd.CommandText = "EXEC sp_msforeachtable 'ALTER TABLE ? CHECK CONSTRAINT all'"
            cmd.ExecuteNonQuery()
            TransactionSql.Commit()
            scn.Close()
            cln_status = True
        Catch ex As Exception
            ' Any other failure, including opening the Access file, also rolls back if a
            ' transaction was begun and returns False.
            If TransactionSql IsNot Nothing Then TransactionSql.Rollback()
            If cn.State = ConnectionState.Open Then cn.Close()
            If scn.State = ConnectionState.Open Then scn.Close()
            MessageBox.Show("Data migration failed, during cleaning data", "Try Again", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        Finally
        End Try
        Return cln_status
    End Function
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Sub New(ByVal strDbType As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Only this constructor sets strDatabaseType, so a form built with New() closes on load.
        strDatabaseType = strDbType
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btn_Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Exit.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub btn_Browse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Browse.Click
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txt_AccessDbPath.Text() = OpenFileDialog1.FileName
            ' The path box is locked after a pick, so the path can only be changed through the
            ' file dialog.
            txt_AccessDbPath.Enabled = False
            btnImport.Enabled = True
        End If

    End Sub

    Private Sub btn_VideoHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_VideoHelp.Click
        Dim frm As New frmVideo("MIGRATEDATA")
        frm.ShowInTaskbar = True
        frm.ShowDialog()
    End Sub

    Private Sub Timer_VidoHelp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_VidoHelp.Tick
        Try
            ' Called on each timer tick, this alternates the help button between yellow and red to
            ' make it flash; any other starting color becomes yellow first.
            If btn_VideoHelp.BackColor = Color.Yellow Then
                btn_VideoHelp.BackColor = Color.Red
                btn_VideoHelp.ForeColor = Color.White

            Else
                btn_VideoHelp.BackColor = Color.Yellow
                btn_VideoHelp.ForeColor = Color.Black

            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Sub
End Class
