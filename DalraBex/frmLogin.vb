''' <summary>
''' Login form that checks the typed user name and password, then opens the application's home
''' screen, and also offers backup and restore of the DalraBex_Att database. The database kind
''' ("SQL", "ACCESS" or "ORACLE") comes from the global flags: SQL Server wins over Access, and
''' Oracle is the fallback. A successful login closes the form, may show the wizard, then puts a
''' home control into the startup form's main panel and starts the TCP server/client. For SQL
''' Server, backup and restore point the global database name at master, act there, then switch
''' back; the other kinds call the exp and imp tools instead.
''' </summary>
Public Class frmLogin

    Dim objDataSet As DataSet
    Dim objUserDataSet As DataSet
    Dim objUser As BCLWeldaRo.BCLUser
    ''' <summary>
    ''' Holds the folder picked in the latest backup or restore dialog, or an empty string when that
    ''' dialog was cancelled.
    ''' </summary>
    Private strBackupPath As String
    Dim output As String = Nothing
    ''' <summary>
    ''' One of "SQL", "ACCESS" or "ORACLE", set on load and set again on each login click from the
    ''' same global flags.
    ''' </summary>
    Private strDbtype As String

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            If blnSqlServer = True Then
                strDbtype = "SQL"
            ElseIf blnAccess = True Then
                strDbtype = "ACCESS"
            Else
                strDbtype = "ORACLE"
            End If

            Using objUser = New BCLWeldaRo.BCLUser(G_ConString, strDbtype)
                ' The trimmed password goes through EncDec.EncryptData before CanLogIn sees it.
                ' Only a return of -1 counts as success; any other value shows the failure message
                ' and returns focus to the user name box.
                If objUser.CanLogIn(txtUserName.Text.Trim(), EncDec.EncryptData(txtPassword.Text.Trim()), intGlobalUserID, strDbtype, strGlobalUsertype) = -1 Then
                    ' Read the user name before Me.Close below. Nothing after the close should
                    ' touch this form's controls.
                    strLoginUser_Name = txtUserName.Text.Trim
                    Me.Close()
                    Dim userhome As UserControl_Home
                    ' The wizard is modal, so the home control below appears only after the wizard
                    ' closes.
                    If blnWizardOn = True Then
                        Dim frm As frmWizard
                        frm = New frmWizard(strDbtype)
                        frm.ShowDialog()
                    End If
                    userhome = New UserControl_Home
                    ' Clearing before adding leaves the home control as the only content of the
                    ' main panel.
                    myStartupForm.pnlMain.Controls.Clear()
                    myStartupForm.pnlMain.Controls.Add(userhome)
                    ' Starts last, after the home screen is in place; its exceptions are handled
                    ' inside StartPelvivelServer rather than by this handler's Catch.
                    Call StartPelvivelServer()
                Else

                    MessageBox.Show("Invalid User or password!", "Login Fail", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtUserName.Focus()
                End If
            End Using
        Catch ex As Exception
            ' Reached when creating BCLUser or calling CanLogIn throws, as well as on any later
            ' step.
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub LoginForm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnSqlServer = True Then
            strDbtype = "SQL"
        ElseIf blnAccess = True Then
            strDbtype = "ACCESS"
        Else
            strDbtype = "ORACLE"
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancel closes the form and disposes it, with no login attempt.
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub lbl_Setting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim frmDd As New frmDdConfig(False)
        frmDd.ShowDialog()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim strTempBackupPath As String
            Dim BackupString As String
            Dim strSourcePath As String
            Dim FBD As New FolderBrowserDialog
            If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then
                strBackupPath = FBD.SelectedPath
            Else
                strBackupPath = ""
            End If
            BackupString = ""
            Dim strFileName As String = "DalraBex_Att"
            ' The file goes to "<chosen folder>\dd-MMM-yyyy\DalraBex_Att.bak". The month name
            ' follows the current culture.
            strTempBackupPath = strBackupPath & "\" & DateTime.Today.ToString("dd-MMM-yyyy")
            strSourcePath = strTempBackupPath & "\" & strFileName + ".bak"

            ' The paths are built before this check, but with no folder chosen the method leaves
            ' before they are used.
            If strBackupPath = String.Empty Then
                MessageBox.Show("Please Select Folder to Save BackUp....!", "Backup Path not Specified.")
                Exit Sub
            End If

            If strDbtype.Trim.ToUpper = "SQL" Then
                ' An existing dated folder is deleted with all its contents, so a second backup on
                ' the same day replaces the first one.
                If My.Computer.FileSystem.DirectoryExists(strTempBackupPath) Then
                    My.Computer.FileSystem.DeleteDirectory(strTempBackupPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                If My.Computer.FileSystem.DirectoryExists(strTempBackupPath) = False Then
                    My.Computer.FileSystem.CreateDirectory(strTempBackupPath)
                End If
                ' The Finally below calls LeaveMasterDatabase whether the backup succeeds, throws
                ' or cannot connect.
                G_strDatabaseNm = "master"
                Try
                If CheckSqlDatabaseConnection() = True Then

                    ' Log truncation and shrinking run before the full backup; if either throws,
                    ' the backup is skipped, the Finally runs, and the outer Catch shows the
                    ' message.
                    ExecuteSQL("backup log " & strFileName & " with truncate_only", G_ConString)
                    ExecuteSQL("DBCC SHRINKDATABASE (" & strFileName & ")", G_ConString)

                    ' Single quotes in the path are doubled so it stays inside the T-SQL string
                    ' literal. WITH FORMAT writes a fresh media header to the file.
                    BackupString = "BACKUP DATABASE " & strFileName & " TO DISK = '" & strSourcePath.Replace("'", "''") & "' WITH FORMAT," & _
                            "NAME = 'Full Backup of  " & strFileName & "'"

                    ExecuteSQL(BackupString, G_ConString)

                    ' Points the global name back at DalraBex_Att and reconnects before reporting
                    ' success.
                    G_strDatabaseNm = "DalraBex_Att"
                    CheckSqlDatabaseConnection()
                    Call MessageBox.Show("Database Backup Completed Successfully.", "File Saved to Path", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Finally
                    LeaveMasterDatabase()
                End Try

            Else
                ' The dump goes straight into the chosen folder, with no dated subfolder, which is
                ' where restore looks for it.
                Dim strDumpPath As String = strBackupPath & "\" & strFileName & ".dmp"
                Using prcExp As System.Diagnostics.Process = System.Diagnostics.Process.Start("exp", G_strDbUserNm.Trim & "/" & G_strDbPassword & "@" & _
                  G_strServerNm & " buffer=4096 grants=Y file=""" & strDumpPath & """")
                    ' Blocks until exp exits; only exit code 0 is reported as success.
                    prcExp.WaitForExit()
                    If prcExp.ExitCode = 0 Then
                        Call MessageBox.Show("Database Backup Completed Successfully.", "File Saved to Path", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Database Backup Failed.", "Backup", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End Using

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub

    Private Sub lklRestore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim FBD As New FolderBrowserDialog

            If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then
                strBackupPath = FBD.SelectedPath
            Else
                strBackupPath = ""
                ' Exit Sub inside the Try still runs the Finally, so LeaveMasterDatabase is called
                ' on cancel as well.
                Exit Sub
            End If
            If strDbtype.ToUpper = "SQL" Then
                Dim strSourcePath As String

                ' Restore looks for DalraBex_Att.bak directly in the chosen folder. Backup writes it
                ' into a dated subfolder, so that dated folder is the one to pick.
                strSourcePath = strBackupPath & "\" & "DalraBex_Att.bak"
                G_strDatabaseNm = "master"
                If CheckSqlDatabaseConnection() = True Then

                    Dim ANSWER As DialogResult = MessageBox.Show("Do you want replace dataBase..!", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If ANSWER = Windows.Forms.DialogResult.Yes Then
                        Dim dataRestore As New DataSet
                        Dim strSql As String
                        strSql = "SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[Kill_ConDb]') AND type in (N'P', N'PC')"
                        dataRestore = GetdataSet(strSql, G_ConString, "SQL")
                        ' Count - 1 < 0 means sys.objects returned no row, so Kill_ConDb is
                        ' created only the first time it is missing and reused afterwards.
                        If dataRestore.Tables(0).Rows.Count - 1 < 0 Then
                            ' The procedure kills other sessions on DalraBex_Att, switches it to
                            ' single user, restores with replace, then returns it to multi user.
                            strSql = "Create procedure Kill_ConDb (@FilePath" & vbTab & "varchar(800)) as declare @execSql varchar(1000), @databaseName varchar(100) set @databaseName = 'DalraBex_Att' set @execSql = '' select  @execSql = @execSql + 'kill ' + convert(char(10), spid) + ' ' from    master.dbo.sysprocesses where   db_name(dbid) = @databaseName  and  DBID <> 0 and spid <> @@spid exec(@execSql) alter database DalraBex_Att set single_user with rollback immediate;restore database DalraBex_Att FROM DISK = @FilePath with replace;alter database DalraBex_Att set multi_user with rollback immediate;"
                            ExecuteSQL(strSql, G_ConString)
                        End If
                        Dim strQuery As String = "restore database DalraBex_Att FROM DISK = '" & strSourcePath & "'with replace"
                        Using objDevice As New BCLWeldaRo.BCLDevice(G_ConString, 0, "SQL")
                            ' The restore itself runs through Kill_ConDb, with the path passed as
                            ' a quoted literal whose single quotes are doubled.
                            Dim sqlcmd As String = "exec Kill_ConDb '" & strSourcePath.Replace("'", "''") & "' "
                            objDevice.DeleteBackup(sqlcmd, "SQL")
                        End Using

                        ' After the restore the global name returns to DalraBex_Att and the
                        ' connection is checked again before the success message.
                        G_strDatabaseNm = "DalraBex_Att"
                        CheckSqlDatabaseConnection()
                        Call MessageBox.Show("DataBase Restored Successfully...!", "Done", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Could not Restore Database...!", "Canceled by User")
                    End If
                Else
                    MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                If CheckOracleConnection() = True Then
                    Dim ANSWER As DialogResult = MessageBox.Show("Do you want replace dataBase..!", "Please Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If ANSWER = Windows.Forms.DialogResult.Yes Then
                        ' Shell starts imp without waiting for it, so the handler finishes while
                        ' the import may still be running, and no result is checked.
                        Shell("imp " & G_strDbUserNm.Trim & "/" & G_strDbPassword & "@" & _
                        G_strServerNm & " buffer=4096 grants=Y file=""" & strBackupPath & "\DalraBex_Att.dmp""", AppWinStyle.NormalFocus)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        Finally
            ' Runs on every path out of the Try, including the Oracle branch and a declined
            ' confirmation.
            LeaveMasterDatabase()
        End Try

    End Sub

    Private Sub chk_Utility_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Wraps StartTcpServerClient so its failures show their own message box and do not undo the
    ''' completed login.
    ''' </summary>
    Private Sub StartPelvivelServer()
        Try
            Call StartTcpServerClient()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error_StartWiteayServer", MessageBoxButtons.OKCancel)
        End Try

    End Sub

End Class
