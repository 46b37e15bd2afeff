' Handles the clicks and checkbox toggles on the home control's menu panels, and backs up and
' restores the attendance database. Most buttons either open a form, passing the shared strDbtype
' so it works against SQL Server or Access, or dispose this control and hand a screen key to
' myStartupForm. Each group checkbox expands or collapses its parent panel and calls
' Uncheked_Control with True in the one flag slot for its group. Backup and restore share the
' strBackupPath field and the G_strDatabaseNm global. The SQL paths switch G_strDatabaseNm to
' master for their work and set it back after a successful run. btnBackup_Click and
' Restore_SQL_Database both call LeaveMasterDatabase from their Finally blocks.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Data.SqlClient
Imports System.Security.AccessControl
Imports System.IO
Imports System.Security.Permissions
Imports System.Security.Principal
Imports BCLWeldaRo

Partial Public Class UserControl_Home
    Inherits System.Windows.Forms.UserControl


    Private Sub btn_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_About.Click
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' frmQueryAnalyzer here, and frmBackUpFingre, frm_BackupRestorePunch and frmAccessCtrl in the
    ''' next three handlers, are opened with Show rather than ShowDialog. They are modeless, so the
    ''' handler returns at once and the form stays open beside the home control.
    ''' </summary>
    Private Sub btnQryAnalyzer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQryAnalyzer.Click
        Dim fAnal As New frmQueryAnalyzer(strDbtype)
        fAnal.Show()
    End Sub

    Private Sub btnBakUtil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBakUtil.Click
        Dim fBackup As New frmBackUpFingre(strDbtype)
        fBackup.Show()
    End Sub

    Private Sub btnRestorUtil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestorUtil.Click
        Dim fRestore As New frm_BackupRestorePunch(strDbtype)
        fRestore.Show()
    End Sub

    Private Sub btnDoorData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoorData.Click
        Dim fdoorData As New frmAccessCtrl(strDbtype)
        fdoorData.Show()
    End Sub


    ''' <summary>
    ''' Navigation handlers follow one order. They dispose this home control, store the button's
    ''' trimmed caption in the global strBtnName, and then pass myStartupForm a screen key plus two
    ''' captions. Most of them also pass the same key to VideoHelp_Tag.
    ''' </summary>
    Private Sub btn_Role_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Role.Click
        Me.Dispose()
        strBtnName = btn_Role.Text.Trim
        myStartupForm.Common_Master_Call("ROLE", "Access Role", "Role Master")
        myStartupForm.VideoHelp_Tag("ROLE")
    End Sub

    ''' <summary>
    ''' This handler is attached to btn_Template.Click. It uses key TEMPLATE_MST and, unlike
    ''' btn_Role, makes no VideoHelp_Tag call.
    ''' </summary>
    Private Sub btn_UserRights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Template.Click
        Me.Dispose()
        strBtnName = btn_Template.Text.Trim
        myStartupForm.Common_Master_Call("TEMPLATE_MST", "Template Master Creation", "Template Master")
    End Sub

    ''' <summary>
    ''' Opened modally, so the home control waits until the assignment form closes.
    ''' </summary>
    Private Sub btn_RoleApplied_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RoleApplied.Click
        Dim fRoleAppliedToUser As New frmAssignRoleToUser(strDbtype)
        fRoleAppliedToUser.ShowDialog()
    End Sub

    Private Sub btn_AppMst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AppMst.Click
        Me.Dispose()
        strBtnName = btn_AppMst.Text.Trim
        myStartupForm.Common_Master_Call("USERPERMISSION", "User Pemission Information", "User Permission Master")
        myStartupForm.VideoHelp_Tag("USERPERMISSION")
    End Sub

    Private Sub btn_MemoReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MemoReport.Click
        ' Each report caller gets a key, a window title, a number and strDbtype. It is shown
        ' modally.
        Dim fMemoReport As New frm_ReportCallerMemo("MEMO", "Memo Report", 0, strDbtype)
        fMemoReport.ShowDialog()
    End Sub

    Private Sub chk_OtherReport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_OtherReport.CheckedChanged
        ' CheckedChanged can fire while the designer sets initial Checked values. This guard skips
        ' that until the control has been created.
        If Not Me.Created Then Exit Sub
        Dim ctrl_CheckedPanel As Control = CType(sender, Control).Parent
        Dim ctrlCheked As CheckBox = CType(sender, CheckBox)
        If ctrlCheked.Checked Then
            ' Only the tenth of the fifteen flags is True, which is the slot for this Misc. Report
            ' group.
            Uncheked_Control(False, False, False, False, False, False, False, False, False, True, False, False, False, False, False)
            ' With AutoSize on, the parent panel grows to show every button it holds. The (-)
            ' caption marks the group as open.
            ctrl_CheckedPanel.AutoSize = True
            ctrlCheked.Text = "Misc. Report(-)"
        Else
            ctrl_CheckedPanel.AutoSize = False
            ' Collapsing leaves only the checkbox visible. For example, a 23-pixel checkbox leaves
            ' the panel 29 pixels high.
            ctrl_CheckedPanel.Height = chk_OtherReport.Height + 6
            ctrlCheked.Text = "Misc. Report(+)"
        End If
    End Sub

    Private Sub btn_GraphReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_GraphReport.Click
        Dim fGraphReport As New frm_ReportCallerGraph("GraphReport", "Attendance Report With Graph", 23, strDbtype)
        fGraphReport.ShowDialog()
    End Sub

    Private Sub btn_EmpReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EmpReport.Click
        Dim fEmpInfoReport As New frm_ReportLeftJoin("EMP_STATUS", "Employee Information Report", 24, strDbtype)
        fEmpInfoReport.ShowDialog()
    End Sub

    Private Sub btn_BulkUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BulkUpdate.Click
        Dim fBulkUpdateEmp As New frm_BulkUpdateEmp("BULKUPDATE", "Bulk Update Employee's Information", strDbtype)
        fBulkUpdateEmp.ShowDialog()
    End Sub

    Private Sub chk_Scheduler_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Scheduler.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim ctrl_CheckedPanel As Control = CType(sender, Control).Parent
        Dim ctrlCheked As CheckBox = CType(sender, CheckBox)
        If ctrlCheked.Checked Then
            ' The scheduler group uses the eleventh of the fifteen flags. Otherwise it expands and
            ' collapses in the same way as the Misc. Report group.
            Uncheked_Control(False, False, False, False, False, False, False, False, False, False, True, False, False, False, False)
            ctrl_CheckedPanel.AutoSize = True
            ctrlCheked.Text = "Rep Scheduler(-)"
        Else
            ctrl_CheckedPanel.AutoSize = False
            ctrl_CheckedPanel.Height = chk_Scheduler.Height + 6
            ctrlCheked.Text = "Rep Scheduler(+)"
        End If
    End Sub
    ''' <summary>
    ''' This handler and the next two open the report-group screens with keys REPORTGROUPCONFIG,
    ''' REPORTGROUPEMP and REPORTCONFIGTRA. Each also sets the matching video help tag.
    ''' </summary>
    Private Sub btnReportGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReportGroup.Click
        Me.Dispose()
        strBtnName = btnReportGroup.Text.Trim
        myStartupForm.Common_Master_Call("REPORTGROUPCONFIG", "Report Group Master", "Report Group Master")
        myStartupForm.VideoHelp_Tag("REPORTGROUPCONFIG")
    End Sub
    Private Sub btnReportGroupApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReportGroupApply.Click
        Me.Dispose()
        strBtnName = btnReportGroupApply.Text.Trim
        myStartupForm.Common_Master_Call("REPORTGROUPEMP", "Report Group Employee Config.", "Report Group Employee Config.")
        myStartupForm.VideoHelp_Tag("REPORTGROUPEMP")
    End Sub
    Private Sub btnReportGrpConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReportGrpConfig.Click
        Me.Dispose()
        strBtnName = btnReportGrpConfig.Text.Trim
        myStartupForm.Common_Master_Call("REPORTCONFIGTRA", "Report Configuration Transaction", "Report Configuration Transaction")
        myStartupForm.VideoHelp_Tag("REPORTCONFIGTRA")
    End Sub

    Private Sub btnEmailSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Same dispose-then-navigate order, using key SCHEDULER.
    ''' </summary>
    Private Sub btnScheduler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScheduler.Click
        Me.Dispose()
        strBtnName = btnScheduler.Text.Trim
        myStartupForm.Common_Master_Call("SCHEDULER", "Scheduler Master", "Scheduler Master")
        myStartupForm.VideoHelp_Tag("SCHEDULER")
    End Sub

    Private Sub chk_UserSetting_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_UserSetting.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim ctrl_CheckedPanel As Control = CType(sender, Control).Parent
        Dim ctrlCheced As CheckBox = CType(sender, CheckBox)
        If ctrlCheced.Checked Then
            ' User Setting owns the twelfth flag slot.
            Uncheked_Control(False, False, False, False, False, False, False, False, False, False, False, True, False, False, False)
            ctrl_CheckedPanel.AutoSize = True
            ctrlCheced.Text = "User Setting(-)"
        Else
            ctrl_CheckedPanel.AutoSize = False
            ctrl_CheckedPanel.Height = chk_UserSetting.Height + 6
            ctrlCheced.Text = "User Setting(+)"
        End If
    End Sub

    Private Sub Chk_Template_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk_Template.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim ctrl_CheckedPanel As Control = CType(sender, Control).Parent
        Dim ctrlCheked As CheckBox = CType(sender, CheckBox)
        If ctrlCheked.Checked Then
            ' Message Center owns the thirteenth flag slot.
            Uncheked_Control(False, False, False, False, False, False, False, False, False, False, False, False, True, False, False)
            ctrl_CheckedPanel.AutoSize = True
            ctrlCheked.Text = "Message Center(-)"
        Else
            ctrl_CheckedPanel.AutoSize = False
            ctrl_CheckedPanel.Height = Chk_Template.Height + 6
            ' The collapsed caption includes an ampersand, so G becomes the checkbox's access key.
            ' The expanded caption has none.
            ctrlCheked.Text = "Messa&ge Center(+)"
        End If
    End Sub

    Private Sub btnDevEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevEmp.Click
        Dim fDevEmp As New frmEmpFrmDevice(strDbtype)
        ' ShowInTaskbar is cleared so the modal device form gets no taskbar entry of its own.
        fDevEmp.ShowInTaskbar = False
        fDevEmp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Backs up the attendance database into a dated subfolder of a folder the user picks. For SQL
    ''' it writes DalraBex_Att.bak with BACKUP DATABASE, and for Access it writes a compacted copy
    ''' named DalraBex_Att.mdb.
    ''' </summary>
    Private Sub btnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        ' The outer Try covers both database types. Its Finally runs on every exit, including each
        ' Exit Sub below, so LeaveMasterDatabase is called even when the backup is refused or
        ' cancelled.
        Try
            Dim fromData As String = ""
            Dim strFullBackupPath, StrFoldePath As String
            StrFoldePath = ""
            Dim strDatabaseNm As String = "DalraBex_Att"
            ' Backups are refused in client mode. The comparison ignores case because it
            ' uppercases the mode.
            If G_strAppMode.ToUpper = "CLIENT" Then
                MessageBox.Show("Could Not Backup Database When Application Mode is Client.", "DalraBex Database Backup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Dim Fobj As New System.Windows.Forms.FolderBrowserDialog
            Dim result As DialogResult
            ' Only OK and Cancel are tested. Any other result falls through with strBackupPath
            ' still holding its earlier value.
            result = Fobj.ShowDialog
            If result = DialogResult.OK Then
                ' strBackupPath is a class-level field, so this choice also becomes the path
                ' Restore_SQL_Database reads until a restore picks a new one.
                strBackupPath = Fobj.SelectedPath
                If strBackupPath.Length = 0 Then
                    MessageBox.Show("Could not backup Database...!,Please select Path", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            ElseIf result = DialogResult.Cancel Then
                Exit Sub
            End If
            ' Backups go into a subfolder named for today in dd-MMM-yyyy form. Repeated backups on
            ' the same day therefore land in the same folder.
            StrFoldePath = strBackupPath & "\" & Date.Today.ToString("dd-MMM-yyyy")
            If strDbtype = "SQL" Then
                ' For SQL the target is <chosen folder>\<today>\DalraBex_Att.bak.
                strFullBackupPath = StrFoldePath & "\" & strDatabaseNm & ".bak"
                If strBackupPath = String.Empty Then
                    MessageBox.Show("Please Select Folder to Save BackUp....!", "Backup Path not Specified.")
                    Exit Sub
                End If
                ' The progress form stays up while the BACKUP runs. Every branch below disposes
                ' it, and the Finally disposes it again if it is set.
                df = New MyProgress
                df.show_data("Please Wait ...Processing")
                Me.Cursor = Cursors.Hand
                ' Any existing folder for today is deleted with all its contents, not just the old
                ' .bak, before it is created again empty.
                If My.Computer.FileSystem.DirectoryExists(StrFoldePath) Then
                    My.Computer.FileSystem.DeleteDirectory(StrFoldePath, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                If My.Computer.FileSystem.DirectoryExists(StrFoldePath) = False Then
                    My.Computer.FileSystem.CreateDirectory(StrFoldePath)
                End If
                ' The global database name is switched to master before the connection check and
                ' set back to DalraBex_Att afterwards. The check is then repeated so later code
                ' works on the attendance database again.
                G_strDatabaseNm = "master"
                If CheckSqlDatabaseConnection() = True Then
                    ' WITH FORMAT writes a new media header, so the .bak holds only this backup
                    ' set. Single quotes in the path are doubled to keep it one T-SQL literal.
                    fromData = "BACKUP DATABASE " & strDatabaseNm & " TO DISK = '" & strFullBackupPath.Replace("'", "''") & "' WITH FORMAT,NAME = 'Full Backup of  " & strDatabaseNm & "'"
                    ExecuteSQL(fromData, G_ConString)
                    G_strDatabaseNm = "DalraBex_Att"
                    ' This call runs the connection check again now that G_strDatabaseNm names the
                    ' attendance database.
                    CheckSqlDatabaseConnection()
                    Me.Cursor = Cursors.Default
                    df.Dispose()
                    MessageBox.Show("Database Backup Completed Successfully.", "File Saved to Path", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    Me.Cursor = Cursors.Default
                    df.Dispose()
                    ' A failed check against master ends the SQL branch here. The dated folder has
                    ' already been recreated empty at this point.
                    MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            ElseIf strDbtype = "ACCESS" Then
                Try
                    Dim strFullDbPath, strCmpMdbPath As String
                    ' The live database file is taken as DalraBex_Att.mdb inside G_strDbPath. The
                    ' compacted copy goes into today's folder under the same name.
                    strFullDbPath = G_strDbPath
                    strFullDbPath = strFullDbPath + "\" & strDatabaseNm & ".mdb"
                    strCmpMdbPath = StrFoldePath + "\" & strDatabaseNm & ".mdb"
                    ' As in the SQL branch, today's folder is deleted and recreated. The compact
                    ' target therefore does not exist yet, which the Jet compact call needs.
                    If My.Computer.FileSystem.DirectoryExists(StrFoldePath) Then
                        My.Computer.FileSystem.DeleteDirectory(StrFoldePath, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If
                    If My.Computer.FileSystem.DirectoryExists(StrFoldePath) = False Then
                        My.Computer.FileSystem.CreateDirectory(StrFoldePath)
                    End If
                    ' The existence of the live .mdb is checked first. If it is missing, the user
                    ' gets the Ms-Access error below and no file is written.
                    If System.IO.File.Exists(strFullDbPath) Then
                        df = New MyProgress
                        df.show_data("Please Wait ...Processing")
                        Me.Cursor = Cursors.Hand
                        Dim jetEngine As JRO.JetEngine = New JRO.JetEngineClass()
                        ' The destination connection string sets Jet engine type 5 and reuses
                        ' G_strDbPassword. The copy therefore keeps the live database's password.
                        Dim strDbPasswd As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strCmpMdbPath & ";Jet OLEDB:Engine Type=5;  Jet OLEDB:Database Password=" & G_strDbPassword & ";"
                        ' CompactDatabase reads from the live connection string G_ConString and
                        ' writes the compacted database to strCmpMdbPath. This compacted copy is
                        ' the backup.
                        jetEngine.CompactDatabase(G_ConString, strDbPasswd)
                        df.Dispose()
                        MessageBox.Show("Database Backup Completed Successfully.", "File Saved to Path", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Sorry could not connect to Ms-Access. Please try again...!", "File Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If df IsNot Nothing Then df.Dispose()
            MessageBox.Show(ex.Message.ToString)
            MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            LeaveMasterDatabase()
            Me.Cursor = Cursors.Default
            If df IsNot Nothing Then df.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Restores DalraBex_Att from DalraBex_Att.bak in strBackupPath. btnRestore_Click sets that path
    ''' and checks that the file exists before calling this.
    ''' </summary>
    Private Sub Restore_SQL_Database()
        Try
            Dim fBakckupOldDb As String
            ' The file name is fixed. btnRestore_Click has already confirmed that DalraBex_Att.bak
            ' exists in strBackupPath.
            fBakckupOldDb = strBackupPath & "\DalraBex_Att.bak"
            ' SQL Server cannot restore a database that is in use, so the global name is switched
            ' to master for this work. It is set back to DalraBex_Att once the restore call returns.
            G_strDatabaseNm = "master"
            ' The connection check runs while G_strDatabaseNm is master. If it fails, the restore
            ' stops before any prompt.
            If CheckSqlDatabaseConnection() = True Then
                Dim MyMsg As New DialogResult
                ' Declining leaves the database untouched and goes to the cancel message.
                MyMsg = MessageBox.Show("Do you want replace dataBase..!", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If MyMsg = DialogResult.Yes Then
                    df = New MyProgress
                    df.show_data("Please Wait ...Processing")
                    Me.Cursor = Cursors.Hand
                    Dim dsGet As New DataSet
                    ' The query looks in sys.objects for a dbo procedure named Kill_ConDb of type
                    ' P or PC.
                    Dim dsSql As String = "SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[Kill_ConDb]') AND type in (N'P', N'PC')"
                    dsGet = GetdataSet(dsSql, G_ConString, "SQL")
                    ' Rows.Count - 1 < 0 is true exactly when the lookup returned zero rows.
                    If dsGet.Tables().Item(0).Rows.Count - 1 < 0 Then
                        ' The procedure is created only when the check above finds none, so it is
                        ' defined once and reused on later restores. It kills every other session
                        ' on DalraBex_Att, forces single-user mode and rolls back open transactions.
                        ' It then restores WITH REPLACE from @FilePath and returns the database to
                        ' multi-user mode.
                        dsSql = "Create procedure Kill_ConDb (@FilePath" & vbTab & "varchar(800)) as declare @execSql varchar(1000), @databaseName varchar(100) set @databaseName = 'DalraBex_Att' set @execSql = '' select  @execSql = @execSql + 'kill ' + convert(char(10), spid) + ' ' from    master.dbo.sysprocesses where   db_name(dbid) = @databaseName  and  DBID <> 0 and spid <> @@spid exec(@execSql) alter database DalraBex_Att set single_user with rollback immediate;restore database DalraBex_Att FROM DISK = @FilePath with replace;alter database DalraBex_Att set multi_user with rollback immediate;"
                        ExecuteSQL(dsSql, G_ConString)
                    End If
                    ' The restore runs through a BCLDevice built on G_ConString with the SQL type.
                    ' The Using block disposes it once the call returns or throws.
                    Using ClsBk As New BCLDevice(G_ConString, 0, "SQL")
                        ' Single quotes in the path are doubled so the path stays one literal. For
                        ' example, D:\Staff's\DalraBex_Att.bak is sent as
                        ' 'D:\Staff''s\DalraBex_Att.bak'.
                        dsSql = "exec Kill_ConDb" & " '" & fBakckupOldDb.Replace("'", "''") & "' "
                        ' This command string is passed to DeleteBackup along with the SQL type.
                        ClsBk.DeleteBackup(dsSql, "SQL")
                    End Using
                    ' G_strDatabaseNm is set back only on this success path. On an exception it
                    ' stays master until the Finally runs.
                    G_strDatabaseNm = "DalraBex_Att"
                    Me.Cursor = Cursors.Default
                    df.Dispose()
                    MessageBox.Show("DataBase Restored Successfully...!", "Restart Application", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' After the restore replaces the database, the application exits so it
                    ' restarts against the restored data.
                    Application.Exit()
                Else
                    Me.Cursor = Cursors.Default
                    If df IsNot Nothing Then df.Dispose()
                    ' df is still Nothing here because the progress form is created only after the
                    ' user confirms, which is why it is checked first.
                    MessageBox.Show("Could not Restore Database...!", "Canceled by User")
                End If
            Else
                MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If df IsNot Nothing Then df.Dispose()
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' LeaveMasterDatabase runs on every exit, whether the restore succeeded, was
            ' cancelled, could not connect or threw.
            LeaveMasterDatabase()
        End Try

    End Sub
    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Try
            Dim Fobj As System.Windows.Forms.FolderBrowserDialog
            Dim result As DialogResult
            ' Restores are refused in client mode, as backups are.
            If G_strAppMode.ToUpper = "CLIENT" Then
                MessageBox.Show("Could Not Restore Database When Application Mode is Client.", "DalraBex Database Restore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            Fobj = New FolderBrowserDialog
            result = Fobj.ShowDialog
            If result = DialogResult.OK Then
                ' The chosen folder is stored in the shared field that Restore_SQL_Database reads.
                strBackupPath = Fobj.SelectedPath
                If strBackupPath.Length = 0 Then
                    MessageBox.Show("Could not Restore Database...!,Please select Path", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' Only the file that matches the current database type must exist. For example, an
                ' ACCESS setup with only a .bak in the folder passes the first test and fails the
                ' second.
                If System.IO.File.Exists(strBackupPath & "\DalraBex_Att.bak") = False And strDbtype.ToUpper = "SQL" Then
                    MessageBox.Show("Could not Restore Database...!,(DalraBex_Att.bak) file not found at selected location", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                If System.IO.File.Exists(strBackupPath & "\DalraBex_Att.mdb") = False And strDbtype.ToUpper = "ACCESS" Then
                    MessageBox.Show("Could not Restore Database...!,(DalraBex_Att.mdb) file not found at selected location", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            ElseIf result = DialogResult.Cancel Then
                Exit Sub
            End If
            ' strDbtype is compared uppercased. A type other than SQL or ACCESS does nothing.
            If strDbtype.ToUpper = "SQL" Then
                Restore_SQL_Database()
            ElseIf strDbtype.ToUpper = "ACCESS" Then
                Try
                    Dim frmMsg As DialogResult
                    Dim backup As String
                    Dim fStr As String
                    ' The user is asked before anything is checked or copied. Answering No ends
                    ' the handler silently.
                    frmMsg = MessageBox.Show("Do you want to Restore the Database ?", "Do you?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    ' The source is DalraBex_Att.mdb in the chosen folder. The target is the same
                    ' file name in G_strDbPath.
                    backup = strBackupPath & "\DalraBex_Att.mdb"
                    fStr = G_strDbPath
                    fStr &= "\DalraBex_Att.mdb"
                    If frmMsg = DialogResult.Yes Then
                        If System.IO.File.Exists(fStr) Then
                            ' This second confirmation appears only when a live DalraBex_Att.mdb
                            ' already exists in G_strDbPath.
                            Dim Msgboxs As DialogResult = MessageBox.Show("This File is already exist. Do you want to replace the Database?", "Do you?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If Msgboxs = DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                        ' If the database folder is missing, it is created so that the
                        ' access-control change and the copy have a directory to work on.
                        If My.Computer.FileSystem.DirectoryExists(G_strDbPath) = False Then
                            My.Computer.FileSystem.CreateDirectory(G_strDbPath)
                        End If
                        ' The folder's ACL is read and given an Allow FullControl rule for the
                        ' well-known World SID. It is then written back before the copy.
                        Dim dirSecurity As DirectorySecurity = Directory.GetAccessControl(G_strDbPath)
                        Dim fullControl As SecurityIdentifier = New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing)
                        dirSecurity.AddAccessRule(New FileSystemAccessRule(fullControl, FileSystemRights.FullControl, InheritanceFlags.None, PropagationFlags.InheritOnly, AccessControlType.Allow))
                        Directory.SetAccessControl(G_strDbPath, dirSecurity)
                        df = New MyProgress
                        df.show_data("Please Wait ...Processing")
                        Me.Cursor = Cursors.Hand
                        ' The third argument lets File.Copy overwrite the existing live .mdb with
                        ' the backup copy.
                        File.Copy(backup, fStr, True)
                        df.Dispose()
                        MessageBox.Show("Database Restored Successfully...!", "Restart Application", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' The application exits after the copy so the restored file is opened on
                        ' the next start.
                        Application.Exit()
                    End If
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    If df IsNot Nothing Then df.Dispose()
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            If df IsNot Nothing Then df.Dispose()
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub btnDbConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDbConfig.Click
        ' frmDdConfig is built with True and shown modally. The home panel handler runs only after
        ' the dialog closes.
        Dim fDbConfig As New frmDdConfig(True)
        fDbConfig.ShowDialog()
        myStartupForm.pnlHome_Click(sender, e)
    End Sub

    Private Sub btnAppConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAppConfig.Click
        Dim fAppConfig As New frmAppSettings(strDbtype)
        ' MyFunction is subscribed before ShowDialog, so MyEvent values raised while the settings
        ' form is open update pnl_Scheduler right away.
        AddHandler fAppConfig.MyEvent, AddressOf MyFunction
        fAppConfig.ShowDialog()
    End Sub

    Private Sub MyFunction(ByVal strValue As Object)
        ' The value is compared as text without regard to case. Only YES shows the scheduler
        ' panel, and anything else hides it. A Nothing value would throw at ToString.
        If strValue.ToString.ToUpper = "YES" Then
            pnl_Scheduler.Visible = True
        Else
            pnl_Scheduler.Visible = False
        End If
    End Sub

    Private Sub cbxAppConfig_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxAppConfig.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim ctrl_CheckedPanel As Control = CType(sender, Control).Parent
        Dim ctrlCheced As CheckBox = CType(sender, CheckBox)
        If ctrlCheced.Checked Then
            ' DB Utility owns the fourteenth flag slot.
            Uncheked_Control(False, False, False, False, False, False, False, False, False, False, False, False, False, True, False)
            ctrl_CheckedPanel.AutoSize = True
            ctrlCheced.Text = "DB Utility(-)"
        Else
            ctrl_CheckedPanel.AutoSize = False
            ctrl_CheckedPanel.Height = cbxAppConfig.Height + 6
            ctrlCheced.Text = "DB Utility(+)"
        End If
    End Sub

    ''' <summary>
    ''' Team management goes through Common_TeamManagement_Call instead of Common_Master_Call. It
    ''' uses the same dispose-first order.
    ''' </summary>
    Private Sub btn_TeamMgmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TeamMgmt.Click
        Me.Dispose()
        strBtnName = btn_TeamMgmt.Text.Trim
        myStartupForm.Common_TeamManagement_Call("TEAM", "Team Management Information", "Team Management")
        myStartupForm.VideoHelp_Tag("TEAM")
    End Sub

    Private Sub btn_Approver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Approver.Click
        Me.Dispose()
        strBtnName = btn_Approver.Text.Trim
        myStartupForm.Common_Master_Call("APPROVER", "Approver Master Information", "Approver Master")
        myStartupForm.VideoHelp_Tag("APPROVER")
    End Sub

    ''' <summary>
    ''' btn_EmailConfig passes key TEMPLATE and sets no video tag. btn_SMSConfig below passes
    ''' EMAILCONFIQ and does set one.
    ''' </summary>
    Private Sub btn_EmailConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EmailConfig.Click
        Me.Dispose()
        strBtnName = btn_EmailConfig.Text.Trim
        myStartupForm.Common_Master_Call("TEMPLATE", "Email/SMS Configuration Setting", "Email Configuration Setting")
    End Sub

    Private Sub btn_SMSConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SMSConfig.Click
        Me.Dispose()
        strBtnName = btn_SMSConfig.Text.Trim
        myStartupForm.Common_Master_Call("EMAILCONFIQ", "Email Setup Setting", "Email Setup Setting")
        myStartupForm.VideoHelp_Tag("EMAILCONFIQ")
    End Sub

    ''' <summary>
    ''' SMSAPI navigation makes no VideoHelp_Tag call.
    ''' </summary>
    Private Sub btn_SMSApi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SMSApi.Click
        Me.Dispose()
        strBtnName = btn_SMSApi.Text.Trim
        myStartupForm.Common_Master_Call("SMSAPI", "SMS API Setting", "SMS API Setting")
    End Sub

    Private Sub btn_RepTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RepTemplate.Click
        Me.Dispose()
        strBtnName = btn_RepTemplate.Text.Trim
        myStartupForm.Common_Master_Call("REPORTTEMPLATE", "Report Template Setup", "Report Template Setup")
        myStartupForm.VideoHelp_Tag("REPORTTEMPLATE")
    End Sub

    Private Sub btn_CustomReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CustomReport.Click
        Dim fCustRpt As New frm_CustomReport_Caller(strDbtype)
        fCustRpt.ShowDialog()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first. The Handles clauses bind to controls that exist only
    ''' after it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btn_EmpDatailsBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EmpDatailsBranch.Click
        Dim frmviw As frmGraphViewer
        Dim fromData As String
        ' Both queries count employees per branch through an inner join, so branches with no
        ' employees do not appear. The Access version trims the branch name in the output.
        If strDbtype.ToUpper = "ACCESS" Then
            fromData = "select trim(b.name) as ObjName, count(a.employee_id) as ObjCnt from employees a inner join branch_master b on a.branch_id=b.id group by b.name"
        Else
            fromData = "select b.name as ObjName, count(a.employee_id) as ObjCnt from employees a inner join branch_master b on a.branch_id=b.id group by b.name"
        End If
        ' The SQL text itself is passed to frmGraphViewer, with both flags False.
        frmviw = New frmGraphViewer(fromData, "Branch Wise Employee Details", False, False, strDbtype)
        frmviw.ShowDialog()
    End Sub

    Private Sub btn_TodayPresent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TodayPresent.Click
        Dim frmviw As frmGraphViewer
        Dim ReportTyp As String = "TODAY_PRESENT"
        ' This graph button and the next two pass a report-type key with both flags True. The
        ' button's own caption becomes the viewer title.
        frmviw = New frmGraphViewer(ReportTyp, btn_TodayPresent.Text, True, True, strDbtype)
        frmviw.ShowDialog()
    End Sub

    Private Sub btn_EmpStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EmpStatus.Click
        Dim frmviw As frmGraphViewer
        Dim ReportTyp As String = "WORKING_STATUS"
        frmviw = New frmGraphViewer(ReportTyp, btn_EmpStatus.Text, True, True, strDbtype)
        frmviw.ShowDialog()
    End Sub

    Private Sub btn_EmpDailyTempStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EmpDailyTempStatus.Click
        Dim frmviw As frmGraphViewer
        Dim ReportTyp As String = "TEMPERATURE_STATUS"
        frmviw = New frmGraphViewer(ReportTyp, btn_EmpDailyTempStatus.Text, True, True, strDbtype)
        frmviw.ShowDialog()
    End Sub


    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Fill_Chart is called with True to redraw the chart on demand.
        Me.Fill_Chart(True)
    End Sub

    Private Sub btnImportStandAlone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStandAlone.Click
        Dim frmStandAlon1 As New frmStandAlon(strDbtype)
        frmStandAlon1.ShowDialog()
    End Sub

    Private Sub btn_CBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CBT.Click
        Dim frmCE_Dmo As New frmVideo
        ' Unlike the other modal forms here, the video form keeps its own taskbar entry.
        frmCE_Dmo.ShowInTaskbar = True
        frmCE_Dmo.ShowDialog()
    End Sub

    Private Sub btn_AccessSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AccessSQL.Click
        Dim frmAccessToSql As New frmMigrateAccessToSql(strDbtype)
        frmAccessToSql.ShowInTaskbar = False
        frmAccessToSql.ShowDialog()
    End Sub

    Private Sub chk_Utility2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Utility2.CheckedChanged
        If Not Me.Created Then Exit Sub
        Dim ctrl_CheckedPanel As Control = CType(sender, Control).Parent
        Dim ctrlCheced As CheckBox = CType(sender, CheckBox)
        If ctrlCheced.Checked Then
            ' Utility 2 owns the fifteenth and last flag slot.
            Uncheked_Control(False, False, False, False, False, False, False, False, False, False, False, False, False, False, True)
            ctrl_CheckedPanel.AutoSize = True
            ctrlCheced.Text = "Utility 2(-)"
        Else
            ctrl_CheckedPanel.AutoSize = False
            ctrl_CheckedPanel.Height = chk_Utility2.Height + 6
            ctrlCheced.Text = "Utility 2(+)"
        End If
    End Sub

    Private Sub btn_ImportLeave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImportLeave.Click
        Dim fImportLeave As New frmImportEmpLeaveEntry(strDbtype)
        fImportLeave.ShowInTaskbar = False
        fImportLeave.ShowDialog()
    End Sub

    Private Sub btn_SchedulerRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SchedulerRep.Click
        ' The scheduler report caller opens with the DAILY key and its title.
        Dim fCardTransRep As New frm_SchedulerRepCaller("DAILY", "Daily Attendance Report", 0, strDbtype)
        fCardTransRep.ShowDialog()
    End Sub
    Private Sub btn_DeviceStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DeviceStatus.Click
        Dim fCardTransRep As New frm_DeviceListCaller("DEVICE", "Device Report", 0, strDbtype)
        fCardTransRep.ShowDialog()
    End Sub

    Private Sub btn_UpdateLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_UpdateLic.Click
        ' The licence update form and the dialogs that follow all get strDbtype and are shown
        ' modally.
        Dim fUpdateLic As New frmUpdateLic(strDbtype)
        fUpdateLic.ShowDialog()
    End Sub

    Private Sub btnPopupConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPopupConfig.Click
        Dim fPopupSetupReport As New frmPopSetup(strDbtype)
        fPopupSetupReport.ShowDialog()
    End Sub

    Private Sub btnImporttxtNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImporttxtNew.Click
        Dim frmImportTxtNew As New frmImportTxtNew(strDbtype)
        frmImportTxtNew.ShowDialog()
    End Sub


End Class
