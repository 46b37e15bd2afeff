' Runs the main form's startup: it requires an administrator account, loads the database
' connection settings from start_up.ini (or opens the configuration dialog when that file is
' missing), and checks the license before anyone may log in. License state is kept in three places
' as '^'-separated strings: Lic.ini beside the executable, a copy in the Windows system folder at
' strWindowPath, and row id 1 of company_rules. When one of them is upgraded or expires, the
' others are rewritten to match. With Lic.ini present, the stored hardware details are compared
' with live WMI readings; without it, the system-folder copy and the database row drive a trial
' decision table through Save_DemoLic and Recreate_DemoLic. Only after that does the form apply
' pending releases, check the version, show the login dialog and reveal its panels, with some
' extra panels enabled for particular serial numbers.
Imports System.IO
Imports System.Globalization
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Management
Imports System.Net.NetworkInformation
Imports Microsoft.Office.Interop
Imports System.Threading.Thread
Imports BCLWeldaRo
Imports System.ServiceProcess.ServiceBase

Partial Public Class TimeMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form Load handler that runs the whole startup sequence in order. The shared flags it sets
    ''' early (blnAccess, blnSqlServer, blnOracle, G_strAppMode) choose the SQL text, column names
    ''' and branches used further down. The license values it sets later (dtValid, strSerial,
    ''' strActStatus, blnValidLic, blnActiveLic) drive the release step, the login gate and the
    ''' days-left label at the end. Inner Try blocks handle license and hardware errors locally;
    ''' anything else falls to ShowErrorMessage at the bottom.
    ''' </summary>
    Private Sub Admin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Stays True for the whole startup and is cleared only after the login dialog and
            ' label setup near the end, so other code can tell startup is still in progress.
            blnLoad = True
            G_AplPath = Application.StartupPath
            strAppTitle = My.Application.Info.Title
            ' Both license copy paths sit in the Windows system folder. Writing there normally
            ' needs elevated rights, which matches the administrator check that follows before any
            ' file is written.
            strWindowPath = Environment.GetFolderPath(Environment.SpecialFolder.System) & "\" & strLicWinFilNm
            strWindowPrevPath = Environment.GetFolderPath(Environment.SpecialFolder.System) & "\" & strLicWinPrevFilNm

            ' IsInRole(Administrator) reports the token actually in use, so under UAC an
            ' administrator account running without elevation gets False and is refused here.
            Dim User As Security.Principal.WindowsIdentity = Security.Principal.WindowsIdentity.GetCurrent
            Dim Prl As New Security.Principal.WindowsPrincipal(User)
            Dim Authorized As Boolean = Prl.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator)

            If Not Authorized Then
                MessageBox.Show("You must have administrative rights to use DalraBex! DalraBex will now exit.", "Error: no administative rights", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The form is disposed and Application.Exit is requested, but Application.Exit
                ' returns to the caller, so Exit Sub is what actually stops the rest of the load
                ' from running.
                Me.Dispose()
                Application.Exit()
                Exit Sub
            End If

            ' Every main button starts enabled. The login panel stays hidden until the license
            ' checks and the login dialog finish, and is shown again further down.
            Enable_MainButton(True, True, True, True, True, True, True)
            pnl_Login.Visible = False

            ''''''''''''''''''''''''''''
            ''Check Application Exist in Defined Path
            ''''''''''''''''''''''''''''

            Dim strAplPath As String = Application.StartupPath & "\"

            ' First run: without start_up.ini the top bar is hidden, the quick-link view is shown
            ' and frmDdConfig (built with False) opens modally. After it closes, execution goes
            ' straight to the connection check below without parsing start_up.ini in this method.
            If System.IO.File.Exists(G_AplPath & "\start_up.ini") = False Then
                btn_ShowHide.Visible = False
                pnlTop.Visible = False
                ShowQuick_Link()
                Dim frmDdConfig As New frmDdConfig(False)

                frmDdConfig.ShowDialog()

            Else
                ' start_up.ini holds '^'-separated fields. An Access file starts with ACCESS,
                ' followed by the database path and the app mode (three fields, indices 0 to 2).
                ' Split always returns at least one element, so the Length > 0 guard passes even
                ' for an empty string; a file with too few fields fails at an index access
                ' instead, and that exception reaches ShowErrorMessage.
                strSplitData = IOFunction.ReadDecriptFile(G_AplPath & "\start_up.ini").ToString.Split("^")
                If strSplitData.Length > 0 Then
                    ' First pass only picks the engine. ACCESS in field 0 wins first, then ORACLE
                    ' in field 5, and anything else is treated as SQL Server. For Access the path
                    ' and app mode are read here, because the second pass has nothing more to add
                    ' for that engine.
                    If strSplitData(0) = "ACCESS" Then
                        blnAccess = True
                        blnSqlServer = False
                        blnOracle = False
                        strDbtype = "ACCESS"
                        G_strDbServer = "ACCESS"
                        G_strDbPath = strSplitData(1)
                        G_strAppMode = strSplitData(2).ToString
                    ElseIf strSplitData(5) = "ORACLE" Then
                        blnSqlServer = False
                        blnOracle = True
                        strDbtype = "ORACLE"
                    Else
                        blnOracle = False
                        blnSqlServer = True
                        blnAccess = False
                        strDbtype = "SQL"
                    End If
                End If

                ' Second pass fills the connection globals for the chosen engine. SQL Server and
                ' Oracle always use the database name DalraBex_Att.
                If blnAccess = True Then
                    ' For Access, the second pass only restates strDbtype; the path and mode were
                    ' already stored in the first pass.
                    strDbtype = "ACCESS"


                ElseIf blnSqlServer = True Then
                    strDbtype = "SQL"
                    If strSplitData.Length > 0 Then
                        ' The inline numbering starts at 1 and skips a number, but the real
                        ' indices are 0 to 6. Field 0 goes to G_strDbServer, so a SQL Server file
                        ' is recognised only by not matching ACCESS or ORACLE, and field 6 is the
                        ' app mode (Server or Client, as tested later).
                        G_strDbServer = strSplitData(0).ToString
                        G_strAuthMode = strSplitData(1).ToString   '1) Auth Mode
                        G_strInstanceNm = strSplitData(2).ToString  '3) Instance Name
                        G_strServerNm = strSplitData(3).ToString   '4) server name
                        G_strDbUserNm = strSplitData(4).ToString   '5) uid
                        G_strDbPassword = strSplitData(5).ToString  '6) Password
                        G_strAppMode = strSplitData(6).ToString
                        G_strDatabaseNm = "DalraBex_Att"
                    End If
                Else
                    strDbtype = "ORACLE"
                    If strSplitData.Length > 0 Then
                        ' The Oracle layout puts the server name first and the engine marker at
                        ' index 5. G_strDbServer therefore receives exactly the ORACLE text the
                        ' first pass tested for, and index 3 holds the port.
                        G_strServerNm = strSplitData(0).ToString   '4) server name
                        G_strDbUserNm = strSplitData(1).ToString   '5) uid
                        G_strDbPassword = strSplitData(2).ToString  '6) Password
                        strOracle_Port = strSplitData(3).ToString
                        G_strInstanceNm = strSplitData(4).ToString  '3) Instance Name
                        G_strDbServer = strSplitData(5).ToString
                        G_strAppMode = strSplitData(6).ToString
                        G_strDatabaseNm = "DalraBex_Att"
                    End If
                End If

            End If
            ''''''''''''''''''''''''''
            ' Check Connection for access as well as SQL Server
            ''''''''''''''''''''''''''
            If CheckSqlDatabaseConnection() Then
                ' strDbtype is recomputed from the engine flags here, and again after the license
                ' block, so the code that follows each point sees the engine chosen from
                ' start_up.ini whatever the steps in between left in the variable.
                If blnSqlServer = True Then
                    strDbtype = "SQL"
                ElseIf blnAccess = True Then
                    strDbtype = "ACCESS"

                Else
                    strDbtype = "ORACLE"
                End If

                ' The whole license phase runs inside this Try. Its handler at the end treats a
                ' subscript-out-of-range error or a "Bad Data." message as invalid license
                ' activity; any other error is shown and the load continues.
                Try
                    ''''''''''''''''''''''''''
                    ' License Activation Process
                    ''''''''''''''''''''''''''
                    strLicpath = G_AplPath
                    ' Lic.ini present means a registered (or once-registered) install and leads to
                    ' the field-by-field checks and the hardware comparison. Without it, the Else
                    ' branch much further down runs the trial logic from the system-folder copy
                    ' and the database row.
                    If System.IO.File.Exists(strLicpath & "\Lic.ini") = True Then

                        ' Lic.ini layout: fields 0 to 2 are dates in MM/dd/yyyy HH:mm:ss, 3 to 25
                        ' are edition, serial, key, organisation, machine and contact details, 26
                        ' is activation status (A or D), 27 is validity status (V or I), and 28
                        ' and 29 are integer limits. A file with 30 fields is the oldest layout,
                        ' 31 adds the connection mode and 32 adds the database type.
                        strSplitData = IOFunction.ReadDecriptFile(strLicpath & "\Lic.ini").ToString.Split("^")

                        ''''''''''''''''''''''''''
                        ' Settings into form on form data load
                        ''''''''''''''''''''''''''
                        If strSplitData.Length > 0 Then

                            ' stringToDate is given the same exact pattern that every write below
                            ' produces with the invariant culture, so the round trip does not
                            ' depend on the machine's regional settings.
                            dtActivation = stringToDate(strSplitData(0), "MM/dd/yyyy HH:mm:ss")
                            dtValid = stringToDate(strSplitData(1), "MM/dd/yyyy HH:mm:ss")
                            stSurrDt = stringToDate(strSplitData(2), "MM/dd/yyyy HH:mm:ss")
                            strEdition = Convert.ToString(strSplitData(3))
                            strSerial = Convert.ToString(strSplitData(4))
                            strKey = Convert.ToString(strSplitData(5))
                            strOrg = Convert.ToString(strSplitData(6))
                            strOrgEmail = Convert.ToString(strSplitData(7))
                            strOrgPhone = Convert.ToString(strSplitData(8))
                            strOrgAdd1 = Convert.ToString(strSplitData(9))
                            strOrgAdd2 = Convert.ToString(strSplitData(10))
                            strOrgCountry = Convert.ToString(strSplitData(11))
                            strOrgState = Convert.ToString(strSplitData(12))
                            strOrgCity = Convert.ToString(strSplitData(13))
                            strOrgPin = Convert.ToString(strSplitData(14))
                            strSysName = Convert.ToString(strSplitData(15))
                            strOSName = Convert.ToString(strSplitData(16))
                            strOSVersion = Convert.ToString(strSplitData(17))
                            strProcessorSerial = Convert.ToString(strSplitData(18))
                            strMACSerial = Convert.ToString(strSplitData(19))
                            strMBSerial = Convert.ToString(strSplitData(20))
                            strHDSerial = Convert.ToString(strSplitData(21))
                            strTotMemory = Convert.ToString(strSplitData(22))
                            strContName = Convert.ToString(strSplitData(23))
                            strContEmail = Convert.ToString(strSplitData(24))
                            strContMobile = Convert.ToString(strSplitData(25))
                            strActStatus = Convert.ToString(strSplitData(26))
                            strValidStatus = Convert.ToString(strSplitData(27))
                            ' Integer.Parse throws on a blank or non-numeric limit. That exception
                            ' lands in the license Catch, which only shows the message, so the
                            ' load goes on with the values parsed so far.
                            intValid_Machine = Integer.Parse(strSplitData(28))
                            intValid_Emp = Integer.Parse(strSplitData(29))

                            ' Exactly 30 fields is the oldest Lic.ini layout. It is upgraded by
                            ' defaulting the mode to Server and rebuilding the string with that
                            ' mode as field 31, and the system-folder copy and database row are
                            ' then written to match.
                            If strSplitData.Length = 30 Then
                                strConModeStatus = "Server"
                                strLic = dtActivation.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                       dtValid.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                       stSurrDt.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                       strEdition & "^" & _
                                       strSerial & "^" & _
                                       strKey & "^" & _
                                       strOrg & "^" & _
                                       strOrgEmail & "^" & _
                                       strOrgPhone & "^" & _
                                       strOrgAdd1 & "^" & _
                                       strOrgAdd2 & "^" & _
                                       strOrgCountry & "^" & _
                                       strOrgState & "^" & _
                                       strOrgCity & "^" & _
                                       strOrgPin & "^" & _
                                       strSysName & "^" & _
                                       strOSName & "^" & _
                                       strOSVersion & "^" & _
                                       strProcessorSerial & "^" & _
                                       strMACSerial & "^" & _
                                       strMBSerial & "^" & _
                                       strHDSerial & "^" & _
                                       strTotMemory & "^" & _
                                       strContName & "^" & _
                                       strContEmail & "^" & _
                                       strContMobile & "^" & _
                                       strActStatus & "^" & _
                                       strValidStatus & "^" & _
                                       intValid_Machine.ToString & "^" & _
                                       intValid_Emp.ToString & "^" & _
                                       strConModeStatus

                                strLicpath = G_AplPath

                                Try
                                    ' The seven-field verification string is activation^valid
                                    ' date^validity^machines^employees^serial^mode, for example
                                    ' A^<date>^V^2^50^<serial>^Server. It has the same shape as
                                    ' strLicVerify built further down, so the later plain string
                                    ' equality checks can compare the three copies.
                                    Dim strWinVerify As String = strActStatus & "^" & _
                                                   dtValid.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                                   strValidStatus & "^" & _
                                                   intValid_Machine.ToString & "^" & _
                                                   intValid_Emp.ToString & "^" & _
                                                   strSerial.ToString & "^" & _
                                                   strConModeStatus.ToString

                                    ' If a system-folder copy already exists during this upgrade,
                                    ' it is deleted and the method returns without rewriting
                                    ' Lic.ini. Because the copy is now gone, the next launch
                                    ' passes this check and completes the upgrade.
                                    If System.IO.File.Exists(strWindowPath) = True Then
                                        System.IO.File.Delete(strWindowPath)
                                        Me.Dispose()
                                        Exit Sub
                                    End If

                                    ' A failed save only shows a message here; the database row
                                    ' and Lic.ini are still written below.
                                    If IOFunction.SaveEncriptFile(strWindowPath, strWinVerify) = False Then
                                        MessageBox.Show("License file could not be generated, Access denied...", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End If

                                    ' The mode was set to Server just above, so the encrypted
                                    ' verification string is always stored in company_rules row 1
                                    ' at this point. Access uses the value_data column and the
                                    ' other engines use value, and the UPDATE text is handed to
                                    ' BCLDevice.DeleteBackup for execution.
                                    If strConModeStatus = "Server" Then
                                        Using BCLExb As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDbtype)
                                            If blnAccess = True Then
                                                BCLExb.DeleteBackup("Update company_rules set value_data='" & EncDec.EncryptData(strWinVerify) & "' where id=1", strDbtype)
                                            Else
                                                BCLExb.DeleteBackup("Update company_rules set value='" & EncDec.EncryptData(strWinVerify) & "' where id=1", strDbtype)
                                            End If

                                        End Using
                                    End If

                                    ' Lic.ini is deleted and rewritten as 31 fields with the mode
                                    ' appended. On the next launch that 31-field file is extended
                                    ' again with the database type by the block below.
                                    If IO.File.Exists(strLicpath & "\Lic.ini") = True Then
                                        System.IO.File.Delete(strLicpath & "\Lic.ini")
                                    End If
                                    IOFunction.SaveEncriptFile(strLicpath & "\Lic.ini", strLic)

                                Catch ex As Exception
                                    MessageBox.Show(ex.Message.ToString)
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                End Try
                            Else
                                ' Files with 31 or more fields already carry the mode at index 30:
                                ' Server or Client.
                                strConModeStatus = Convert.ToString(strSplitData(30))
                            End If

                            ' Exactly 31 fields: the current engine from strDbtype is stamped into
                            ' the license as field 32 and Lic.ini is rewritten. This records which
                            ' engine the license was first used with.
                            If strSplitData.Length = 31 Then
                                strLicDbType = strDbtype

                                strLic = dtActivation.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                       dtValid.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                       stSurrDt.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                       strEdition & "^" & _
                                       strSerial & "^" & _
                                       strKey & "^" & _
                                       strOrg & "^" & _
                                       strOrgEmail & "^" & _
                                       strOrgPhone & "^" & _
                                       strOrgAdd1 & "^" & _
                                       strOrgAdd2 & "^" & _
                                       strOrgCountry & "^" & _
                                       strOrgState & "^" & _
                                       strOrgCity & "^" & _
                                       strOrgPin & "^" & _
                                       strSysName & "^" & _
                                       strOSName & "^" & _
                                       strOSVersion & "^" & _
                                       strProcessorSerial & "^" & _
                                       strMACSerial & "^" & _
                                       strMBSerial & "^" & _
                                       strHDSerial & "^" & _
                                       strTotMemory & "^" & _
                                       strContName & "^" & _
                                       strContEmail & "^" & _
                                       strContMobile & "^" & _
                                       strActStatus & "^" & _
                                       strValidStatus & "^" & _
                                       intValid_Machine.ToString & "^" & _
                                       intValid_Emp.ToString & "^" & _
                                       strConModeStatus & "^" & _
                                       strLicDbType

                                strLicpath = G_AplPath
                                Try
                                    If IO.File.Exists(strLicpath & "\Lic.ini") = True Then
                                        System.IO.File.Delete(strLicpath & "\Lic.ini")
                                    End If
                                    IOFunction.SaveEncriptFile(strLicpath & "\Lic.ini", strLic)
                                Catch ex As Exception
                                    MessageBox.Show(ex.Message.ToString)
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                End Try
                            Else
                                ' A 32-field file already carries the database type at index 31.
                                strLicDbType = Convert.ToString(strSplitData(31))
                            End If

                            ''''''''''''''''''''''''''
                            ' Settings into form on form data load from windows
                            ''''''''''''''''''''''''''
                            Dim strWinDetail As String
                            ' strWinDetail is the decrypted system-folder copy, or an empty string
                            ' when that copy is missing. An empty value selects the repair
                            ' branches further down.
                            If System.IO.File.Exists(strWindowPath) = True Then
                                strWinDetail = IOFunction.ReadDecriptFile(strWindowPath)
                            Else
                                strWinDetail = ""
                            End If

                            ' Row id 1 of company_rules holds the server's encrypted verification
                            ' string. Only the column name differs: value_data for Access and
                            ' value for SQL Server and Oracle.
                            Dim demo_lic As New DataSet
                            If blnAccess = True Then
                                demo_lic = ModSql.GetdataSet("select value_data from company_rules where id=1", G_ConString, "ACCESS")
                            ElseIf blnSqlServer = True Then
                                demo_lic = ModSql.GetdataSet("select value from company_rules where id=1", G_ConString, "SQL")
                            Else
                                demo_lic = ModSql.GetdataSet("select value from company_rules where id=1", G_ConString, "ORACLE")
                            End If

                            Dim strDbDetail As String
                            ' No row, or an empty value, both become an empty string. A non-empty
                            ' value goes through EncDec.DecryptString, and any exception it throws
                            ' is left to the license Catch at the end.
                            If demo_lic.Tables(0).Rows.Count > 0 Then
                                strDbDetail = demo_lic.Tables(0).Rows(0)(0).ToString
                                If strDbDetail <> String.Empty Then
                                    strDbDetail = EncDec.DecryptString(strDbDetail)
                                Else
                                    strDbDetail = ""

                                End If
                            Else
                                strDbDetail = ""
                            End If

                            ' Rebuilds the seven-field verification string from Lic.ini, in the
                            ' same order as strWinVerify. The integer limits are joined with & and
                            ' turned into text implicitly, so for example 2 and 50 give
                            ' "...^2^50^...".
                            Dim strLicVerify As String = strActStatus & "^" & _
                                                    dtValid.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                                    strValidStatus & "^" & _
                                                    intValid_Machine & "^" & _
                                                    intValid_Emp & "^" & _
                                                    strSerial & "^" & _
                                                    strConModeStatus

                            ' LoadMaxRelease is called here, in the middle of the license checks,
                            ' and again before the release step and before the version comparison.
                            LoadMaxRelease()

                            ' A client compares its license only with the system-folder copy, then
                            ' checks its limits against the server's database row. The last 17
                            ' characters are cut from all three strings first, so a 60-character
                            ' string is compared as its first 43. An empty string (for example a
                            ' missing copy) makes Substring throw, and the license Catch reports
                            ' that error.
                            If strConModeStatus = "Client" Then
                                strLicVerify = strLicVerify.Substring(0, strLicVerify.Length - 17)
                                strDbDetail = strDbDetail.Substring(0, strDbDetail.Length - 17)
                                strWinDetail = strWinDetail.Substring(0, strWinDetail.Length - 17)
                                ' If the trimmed system-folder copy is empty, neither the equality
                                ' test nor the server comparison runs, and the client goes on to
                                ' the validity checks.
                                If strLicVerify.Length > 0 And strWinDetail.Length > 0 Then
                                    If strLicVerify <> strWinDetail Then
                                        MessageBox.Show("License validation failed...! Try Again.", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        ' Debug.txt beside the executable turns on diagnostics.
                                        ' The compared strings are saved to Compare.ini through
                                        ' SaveEncriptFile, and any existing Compare.ini is deleted
                                        ' first so only the latest comparison is kept.
                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                            strCompare = "strLicVerify <> strWinVerify   Compare-->  " & strLicVerify & "<>" & strWinDetail
                                            If IO.File.Exists(strLicpath & "\Compare.ini") = True Then
                                                System.IO.File.Delete(strLicpath & "\Compare.ini")
                                            End If
                                            IOFunction.SaveEncriptFile(strLicpath & "\Compare.ini", strCompare)
                                        End If
                                        Dim frmRegistration As New frmRegistration(strDbtype)
                                        frmRegistration.ShowDialog()
                                        Me.Dispose()
                                        Application.Exit()
                                        Exit Sub
                                    Else
                                        ' After a match, the server string comes from the database
                                        ' row and the client string from Lic.ini. In both, index 0
                                        ' is the activation status, 3 the machine limit and 4 the
                                        ' employee limit.
                                        strSplitServerData = strDbDetail.Split("^")
                                        strSplitClientData = strLicVerify.Split("^")
                                        ' A deactivated server license ends the app without
                                        ' opening registration, because the fix has to happen on
                                        ' the server. A deactivated client license opens
                                        ' frmRegistration locally before exiting.
                                        If strSplitServerData(0).ToUpper = "D" Then
                                            MessageBox.Show("License at server is De-activated. Please activate server license and try again", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Application.Exit()
                                            Exit Sub
                                        ElseIf strSplitClientData(0).ToUpper = "D" Then
                                            MessageBox.Show("Client license is De-activated. Please activate and try again.", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Dim frmRegistration As New frmRegistration(strDbtype)
                                            frmRegistration.ShowDialog()
                                            Me.Dispose()
                                            Application.Exit()
                                            Exit Sub
                                        End If

                                        ' The client's machine and employee limits must equal the
                                        ' server's, compared after Trim. The employee check is
                                        ' skipped for one fixed serial, so for that serial only
                                        ' the machine limit has to agree.
                                        If strSplitServerData(3).Trim <> strSplitClientData(3).Trim Then
                                            MessageBox.Show("Use of valid device mismatch for Server and Client license", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Application.Exit()
                                            Exit Sub
                                        End If
                                        If strSplitServerData(4).Trim <> strSplitClientData(4).Trim And strSerial <> "S71447117" Then
                                            MessageBox.Show("Use of valid employee mismatch for Server and Client license", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Application.Exit()
                                            Exit Sub
                                        End If
                                    End If
                                End If

                            ElseIf strLicVerify.Length > 0 And strDbDetail.Length > 0 Then
                                ' In Server mode, or any mode other than Client, with both the
                                ' license and the database row present, the license must equal
                                ' both the row and the system-folder copy. If either differs, the
                                ' user is sent to registration and the app exits.
                                If strLicVerify <> strDbDetail Or strLicVerify <> strWinDetail Then
                                    MessageBox.Show("License validation failed...! Try Again.", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                        strCompare = "strLicVerify <> strDbVerify Or strLicVerify <> strWinVerify   Compare-->  " & strLicVerify & "<>" & strDbDetail & "  OR  " & strLicVerify & "<>" & strWinDetail
                                        If IO.File.Exists(strLicpath & "\Compare.ini") = True Then
                                            System.IO.File.Delete(strLicpath & "\Compare.ini")
                                        End If
                                        IOFunction.SaveEncriptFile(strLicpath & "\Compare.ini", strCompare)
                                    End If
                                    Dim frmRegistration As New frmRegistration(strDbtype)
                                    frmRegistration.ShowDialog()
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                End If
                            End If

                            ' Server decision table: all three copies equal means nothing to do.
                            ' If two copies agree and the third is empty, the missing one is
                            ' rewritten from the license. Any other combination is rejected.
                            If strConModeStatus = "Server" Then
                                If strLicVerify = strDbDetail And strLicVerify = strWinDetail Then
                                    ''''''''''''''''''''''''''
                                    ' Validation for database license same as license file made on activate form
                                    ''''''''''''''''''''''''''


                                ElseIf strLicVerify = strDbDetail And strWinDetail = "" Then
                                    ' The system-folder copy is recreated from the license when it
                                    ' is missing but the database agrees. If that write fails,
                                    ' registration opens and the app exits.
                                    If IOFunction.SaveEncriptFile(strWindowPath, strLicVerify) = False Then
                                        MessageBox.Show("License file could not be generated, Access denied...", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                        End If
                                        Dim frmRegistration As New frmRegistration(strDbtype)
                                        frmRegistration.ShowDialog()
                                        Me.Dispose()
                                        Application.Exit()
                                        Exit Sub
                                    End If

                                ElseIf strLicVerify = strWinDetail And strDbDetail = "" Then
                                    If strConModeStatus = "Server" Then
                                        ' The database row is empty while the license and the
                                        ' system-folder copy agree, so the encrypted verification
                                        ' string is written back to company_rules row 1 using the
                                        ' same column choice as above.
                                        Using BCLExb As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDbtype)
                                            If blnAccess = True Then
                                                BCLExb.DeleteBackup("Update company_rules set value_data='" & EncDec.EncryptData(strLicVerify) & "' where id=1", strDbtype)
                                            Else
                                                BCLExb.DeleteBackup("Update company_rules set value='" & EncDec.EncryptData(strLicVerify) & "' where id=1", strDbtype)
                                            End If

                                        End Using
                                    End If
                                Else
                                    ' Reached when the copies disagree with no empty copy to
                                    ' explain it, for example a database row that differs from a
                                    ' non-empty system-folder copy.
                                    MessageBox.Show("Sorry invalid licence activity...! Try Again.", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                    End If
                                    Dim frmRegistration As New frmRegistration(strDbtype)
                                    frmRegistration.ShowDialog()
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                End If
                            End If


                            If strValidStatus = "V" Then
                                If dtValid < Date.Now Then  'Compare license validation date with database server date
                                    blnValidLic = False
                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                    End If

                                    '''''''''''''''''''''''''''''
                                    ''' Settings into license file if it is valid but time is expired
                                    '''''''''''''''''''''''

                                    dtActivation = stringToDate(strSplitData(0), "MM/dd/yyyy HH:mm:ss")
                                    ' Re-reads every field from strSplitData so the rewritten
                                    ' Lic.ini keeps all the original values except the validity
                                    ' status. Reading index 30 needs a file with at least 31
                                    ' fields.
                                    dtValid = stringToDate(strSplitData(1), "MM/dd/yyyy HH:mm:ss")
                                    stSurrDt = stringToDate(strSplitData(2), "MM/dd/yyyy HH:mm:ss")
                                    strEdition = Convert.ToString(strSplitData(3))
                                    strSerial = Convert.ToString(strSplitData(4))
                                    strKey = Convert.ToString(strSplitData(5))
                                    strOrg = Convert.ToString(strSplitData(6))
                                    strOrgEmail = Convert.ToString(strSplitData(7))
                                    strOrgPhone = Convert.ToString(strSplitData(8))
                                    strOrgAdd1 = Convert.ToString(strSplitData(9))
                                    strOrgAdd2 = Convert.ToString(strSplitData(10))
                                    strOrgCountry = Convert.ToString(strSplitData(11))
                                    strOrgState = Convert.ToString(strSplitData(12))
                                    strOrgCity = Convert.ToString(strSplitData(13))
                                    strOrgPin = Convert.ToString(strSplitData(14))
                                    strSysName = Convert.ToString(strSplitData(15))
                                    strOSName = Convert.ToString(strSplitData(16))
                                    strOSVersion = Convert.ToString(strSplitData(17))
                                    strProcessorSerial = Convert.ToString(strSplitData(18))
                                    strMACSerial = Convert.ToString(strSplitData(19))
                                    strMBSerial = Convert.ToString(strSplitData(20))
                                    strHDSerial = Convert.ToString(strSplitData(21))
                                    strTotMemory = Convert.ToString(strSplitData(22))
                                    strContName = Convert.ToString(strSplitData(23))
                                    strContEmail = Convert.ToString(strSplitData(24))
                                    strContMobile = Convert.ToString(strSplitData(25))
                                    strActStatus = Convert.ToString(strSplitData(26))
                                    strValidStatus = "I"   'convert V to I
                                    intValid_Machine = Integer.Parse(strSplitData(28))
                                    intValid_Emp = Integer.Parse(strSplitData(29))
                                    strConModeStatus = Convert.ToString(strSplitData(30))

                                    ' The rebuilt string has 31 fields with no database type. On
                                    ' the next launch the 31-field branch above appends strDbtype
                                    ' again, so Lic.ini returns to 32 fields.
                                    strLic = dtActivation.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                       dtValid.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                       stSurrDt.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                       strEdition & "^" & _
                                       strSerial & "^" & _
                                       strKey & "^" & _
                                       strOrg & "^" & _
                                       strOrgEmail & "^" & _
                                       strOrgPhone & "^" & _
                                       strOrgAdd1 & "^" & _
                                       strOrgAdd2 & "^" & _
                                       strOrgCountry & "^" & _
                                       strOrgState & "^" & _
                                       strOrgCity & "^" & _
                                       strOrgPin & "^" & _
                                       strSysName & "^" & _
                                       strOSName & "^" & _
                                       strOSVersion & "^" & _
                                       strProcessorSerial & "^" & _
                                       strMACSerial & "^" & _
                                       strMBSerial & "^" & _
                                       strHDSerial & "^" & _
                                       strTotMemory & "^" & _
                                       strContName & "^" & _
                                       strContEmail & "^" & _
                                       strContMobile & "^" & _
                                       strActStatus & "^" & _
                                       strValidStatus & "^" & _
                                       intValid_Machine.ToString & "^" & _
                                       intValid_Emp.ToString & "^" & _
                                       strConModeStatus

                                    strLicpath = G_AplPath

                                    Try
                                        Dim strWinVerify As String = strActStatus & "^" & _
                                                              dtValid.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "^" & _
                                                              strValidStatus & "^" & _
                                                              intValid_Machine.ToString & "^" & _
                                                              intValid_Emp.ToString & "^" & _
                                                              strSerial.ToString & "^" & _
                                                              strConModeStatus.ToString

                                        ' The system-folder copy is deleted and saved again with
                                        ' status I, so on the next start it matches the downgraded
                                        ' Lic.ini in the equality checks.
                                        If System.IO.File.Exists(strWindowPath) = True Then
                                            System.IO.File.Delete(strWindowPath)
                                        End If

                                        ' If the copy cannot be saved, registration opens and the
                                        ' method returns; unlike the other failure paths,
                                        ' Application.Exit is not called here.
                                        If IOFunction.SaveEncriptFile(strWindowPath, strWinVerify) = False Then
                                            MessageBox.Show("License file could not be generated, Access denied...", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                            If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                            End If
                                            Dim frmRegistration As New frmRegistration(strDbtype)
                                            frmRegistration.ShowDialog()
                                            Me.Dispose()
                                            Exit Sub
                                        End If

                                        If strConModeStatus = "Server" Then
                                            Using BCLExb As New BCLWeldaRo.BCLDevice(G_ConString, 0, strDbtype)
                                                If blnAccess = True Then
                                                    BCLExb.DeleteBackup("Update company_rules set value_data='" & EncDec.EncryptData(strWinVerify) & "' where id=1", strDbtype)
                                                Else
                                                    BCLExb.DeleteBackup("Update company_rules set value='" & EncDec.EncryptData(strWinVerify) & "' where id=1", strDbtype)
                                                End If
                                            End Using
                                        End If

                                        If IO.File.Exists(strLicpath & "\Lic.ini") = True Then
                                            System.IO.File.Delete(strLicpath & "\Lic.ini")
                                        End If
                                        IOFunction.SaveEncriptFile(strLicpath & "\Lic.ini", strLic)
                                        ' blnValidLic stays False after the downgrade. It later
                                        ' limits which releases are applied and whether a trial
                                        ' install is sent to registration.
                                        blnValidLic = False
                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                        End If

                                    Catch ex As Exception
                                        MessageBox.Show(ex.Message.ToString)
                                        Me.Dispose()
                                        Application.Exit()
                                        Exit Sub
                                    End Try

                                Else
                                    ' Not yet past dtValid: the license counts as valid for the
                                    ' release step and the trial gate.
                                    blnValidLic = True
                                End If
                            Else
                                ' Any validity status other than V (for example I) is treated as
                                ' invalid without rewriting any of the copies.
                                blnValidLic = False
                                If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                End If
                            End If

                            ' Reads live hardware values through WMI. Each query loop keeps the
                            ' last instance it sees, except the disk query, which stops at the
                            ' first drive. Empty properties become NONE so they compare as text,
                            ' but a query that returns no instances leaves its variable unset.
                            Try
                                Dim strOSName1, strOSVersion1, strSysSerial1, strCPUSerial1, strMACaddress1, strMbSerial1, strHDSerial1, strMemory1 As String
                                Dim progress As ManagementObjectSearcher
                                progress = New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
                                Dim infoc As ManagementObject
                                For Each infoc In progress.Get()
                                    ' Win32_OperatingSystem's Name property contains the edition
                                    ' name together with the Windows folder and boot partition, so
                                    ' the stored OS name changes if any of those change.
                                    If Convert.ToString(infoc("name")) = String.Empty Then
                                        strOSName1 = "NONE"
                                    Else
                                        strOSName1 = Convert.ToString(infoc("name"))
                                    End If
                                    If Convert.ToString(infoc("version")) = String.Empty Then
                                        strOSVersion1 = "NONE"
                                    Else
                                        strOSVersion1 = Convert.ToString(infoc("version"))
                                    End If
                                    ' csname is the computer name. It is compared with strSysName
                                    ' and, for most serials, is the only value that decides a
                                    ' mismatch.
                                    If Convert.ToString(infoc("csname")) = String.Empty Then
                                        strSysSerial1 = "NONE"
                                    Else
                                        strSysSerial1 = Convert.ToString(infoc("csname"))
                                    End If
                                Next

                                progress = New ManagementObjectSearcher("select * from Win32_Processor")
                                Dim info As ManagementObject
                                For Each info In progress.Get()
                                    If Convert.ToString(info("ProcessorId")) = String.Empty Then
                                        strCPUSerial1 = "NONE"
                                    Else
                                        strCPUSerial1 = Convert.ToString(info("ProcessorId"))
                                    End If
                                Next


                                ' GetMACAddress is called once for the empty test and again for
                                ' the value. The MAC text is collected here but does not take part
                                ' in any of the comparisons below.
                                If Convert.ToString(GetMACAddress()) = String.Empty Then
                                    strMACaddress1 = "NONE"
                                Else
                                    strMACaddress1 = Convert.ToString(GetMACAddress())
                                End If

                                progress = New ManagementObjectSearcher("select * from Win32_BaseBoard")
                                Dim infomb As ManagementObject
                                For Each infomb In progress.Get()
                                    ' Only the empty test trims the baseboard serial; the stored
                                    ' value keeps any surrounding spaces, and the detailed
                                    ' comparison further down trims both sides.
                                    If Convert.ToString(infomb("SerialNumber")).Trim() = String.Empty Then
                                        strMbSerial1 = "NONE"
                                    Else
                                        strMbSerial1 = Convert.ToString(infomb("SerialNumber"))
                                    End If
                                Next

                                Dim searcherhd As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
                                Dim infohd As ManagementObject
                                For Each infohd In searcherhd.Get()
                                    If Convert.ToString(infohd("SerialNumber")) = String.Empty Then
                                        strHDSerial1 = "NONE"
                                    Else
                                        strHDSerial1 = Convert.ToString(infohd("SerialNumber"))
                                    End If
                                    ' Exit For keeps the first disk returned by Win32_DiskDrive,
                                    ' so adding a drive does not change the value as long as the
                                    ' enumeration order stays the same.
                                    Exit For
                                Next

                                Dim searchermm As New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")
                                Dim infomm As ManagementObject
                                For Each infomm In searchermm.Get()
                                    'totalphysicalmemory
                                    If Convert.ToString(infomm("totalphysicalmemory")) = String.Empty Then
                                        ' TotalPhysicalMemory is a byte count compared as text, so
                                        ' any change in installed memory, even a small one, counts
                                        ' as a mismatch.
                                        strMemory1 = "NONE"
                                    Else
                                        strMemory1 = Convert.ToString(infomm("totalphysicalmemory"))
                                    End If

                                Next

                                ' For this fixed serial, the strict check applies: OS name,
                                ' computer name, processor id, disk serial and memory must all
                                ' match exactly, without trimming. The baseboard serial and OS
                                ' version are written to the diagnostics but not compared.
                                If strSerial.ToUpper = "F11974056" Then

                                    ''''''''''''''''''''''''''
                                    ' System Information Verification
                                    ''''''''''''''''''''''''''
                                    If strOSName1 <> strOSName Or strSysSerial1 <> strSysName Or strCPUSerial1 <> strProcessorSerial Or strHDSerial1 <> strHDSerial Or strMemory1 <> strTotMemory Then

                                        MessageBox.Show("System information mismatched...!", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                            strCompare = "New<>Old   Compare-->  " & strOSName1 & "<>" & strOSName & "  OR  " & strSysSerial1 & "<>" & strSysName & "  OR  " & strCPUSerial1 & "<>" & strProcessorSerial & "  OR  " & strMbSerial1 & "<>" & strMBSerial & "  OR  " & strHDSerial1 & "<>" & strHDSerial & "  OR  " & strMemory1 & "<>" & strTotMemory
                                            If IO.File.Exists(strLicpath & "\Compare.ini") = True Then
                                                System.IO.File.Delete(strLicpath & "\Compare.ini")
                                            End If
                                            IOFunction.SaveEncriptFile(strLicpath & "\Compare.ini", strCompare)

                                        End If
                                        blnActiveLic = False
                                        Dim frmRegistration As New frmRegistration(strDbtype)
                                        frmRegistration.ShowDialog()
                                        Me.Dispose()
                                        Application.Exit()
                                        ' Application.Exit returns to this method, so Exit Try is
                                        ' what stops the rest of the hardware block. Execution
                                        ' then resumes after the hardware Try, and Admin_Load
                                        ' continues to the steps after the license phase.
                                        Exit Try
                                    End If

                                    ' A D (deactivated) status opens registration and requests
                                    ' exit. With no Exit Try here, control falls out of the If and
                                    ' continues after the block.
                                    If strActStatus = "D" Then
                                        blnActiveLic = False
                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                        End If
                                        Dim frmRegistration As New frmRegistration(strDbtype)
                                        frmRegistration.ShowDialog()
                                        Me.Dispose()
                                        Application.Exit()
                                    Else
                                        blnActiveLic = True
                                    End If

                                ElseIf strSerial.ToUpper = "F31968553" Or strSerial = "S71447117" Then
                                    ''''''''''''''''''''''''''
                                    ' System Information Verification
                                    ''''''''''''''''''''''''''
                                    If strOSName1 <> strOSName Or strSysSerial1 <> strSysName Or strCPUSerial1 <> strProcessorSerial Or strHDSerial1 <> strHDSerial Or strMemory1 <> strTotMemory Then
                                        ' Same strict comparison for two more serials. The second
                                        ' serial is compared without ToUpper, so its case must
                                        ' match exactly.
                                        MessageBox.Show("System information mismatched...!", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                            strCompare = "New<>Old   Compare-->  " & strOSName1 & "<>" & strOSName & "  OR  " & strSysSerial1 & "<>" & strSysName & "  OR  " & strCPUSerial1 & "<>" & strProcessorSerial & "  OR  " & strMbSerial1 & "<>" & strMBSerial & "  OR  " & strHDSerial1 & "<>" & strHDSerial & "  OR  " & strMemory1 & "<>" & strTotMemory
                                            If IO.File.Exists(strLicpath & "\Compare.ini") = True Then
                                                System.IO.File.Delete(strLicpath & "\Compare.ini")
                                            End If
                                            IOFunction.SaveEncriptFile(strLicpath & "\Compare.ini", strCompare)
                                        End If
                                        blnActiveLic = False
                                        Dim frmRegistration As New frmRegistration(strDbtype)
                                        frmRegistration.ShowDialog()
                                        Me.Dispose()
                                        Application.Exit()
                                        Exit Try
                                    End If

                                    If strActStatus = "D" Then
                                        blnActiveLic = False
                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                        End If
                                        Dim frmRegistration As New frmRegistration(strDbtype)
                                        frmRegistration.ShowDialog()
                                        Me.Dispose()
                                        Application.Exit()
                                    Else
                                        blnActiveLic = True
                                    End If

                                Else


                                    ''''''''''''''''''''''''''
                                    ' System Information Verification
                                    ''''''''''''''''''''''''''
                                    Dim blnSysInAccurate As Boolean = False

                                    ' Every other serial is judged only on the computer name,
                                    ' compared after Trim. For example, a new processor in the
                                    ' same named machine still passes, and the per-field messages
                                    ' below appear only when the name differs.
                                    blnSysInAccurate = strSysSerial1.Trim <> strSysName.Trim

                                    If blnSysInAccurate = True Then
                                        MessageBox.Show("System information mismatched...!", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)

                                        ' Once the name differs, each other trimmed field that
                                        ' also differs gets its own message box with the live
                                        ' value shown above the licensed value, which tells the
                                        ' user exactly what changed.
                                        If strOSName1.Trim <> strOSName.Trim Then
                                            MessageBox.Show("OS name Mismatch :" & vbNewLine & "System : " & strOSName1.Trim & vbNewLine & "<>" & vbNewLine & "Lic : " & strOSName.Trim, "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        End If

                                        If strSysSerial1.Trim <> strSysName.Trim Then
                                            MessageBox.Show("Sys Name Mismatch :" & vbNewLine & "System : " & strSysSerial1.Trim & vbNewLine & "<>" & vbNewLine & "Lic : " & strSysName.Trim, "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        End If

                                        If strCPUSerial1.Trim <> strProcessorSerial.Trim Then
                                            MessageBox.Show("ProcessorSerial Mismatch :" & vbNewLine & "System : " & strCPUSerial1.Trim & vbNewLine & "<>" & vbNewLine & "Lic : " & strProcessorSerial.Trim, "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        End If

                                        If strMbSerial1.Trim <> strMBSerial.Trim Then
                                            MessageBox.Show("MBSerial Mismatch :" & vbNewLine & "System : " & strMbSerial1.Trim & vbNewLine & "<>" & vbNewLine & "Lic : " & strMBSerial.Trim, "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        End If

                                        If strHDSerial1.Trim <> strHDSerial.Trim Then
                                            MessageBox.Show("HDSerial Mismatch :" & vbNewLine & "System : " & strHDSerial1.Trim & vbNewLine & "<>" & vbNewLine & "Lic : " & strHDSerial.Trim, "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        End If

                                        If strMemory1.Trim <> strTotMemory.Trim Then
                                            MessageBox.Show("TotMemory Mismatch :" & vbNewLine & "System : " & strMemory1.Trim & vbNewLine & "<>" & vbNewLine & "Lic : " & strTotMemory.Trim, "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        End If
                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then
                                            strCompare = "New<>Old   Compare-->  " & strOSName1 & "<>" & strOSName & "  OR  " & strSysSerial1 & "<>" & strSysName & "  OR  " & strCPUSerial1 & "<>" & strProcessorSerial & "  OR  " & strMbSerial1 & "<>" & strMBSerial & "  OR  " & strHDSerial1 & "<>" & strHDSerial & "  OR  " & strMemory1 & "<>" & strTotMemory
                                            If IO.File.Exists(strLicpath & "\Compare.ini") = True Then
                                                System.IO.File.Delete(strLicpath & "\Compare.ini")
                                            End If
                                            IOFunction.SaveEncriptFile(strLicpath & "\Compare.ini", strCompare)
                                        End If

                                        ' A hardware mismatch marks the license inactive, opens
                                        ' registration and requests exit. The deactivation check
                                        ' in the ElseIf is skipped in that case.
                                        blnActiveLic = False
                                        Dim frmRegistration As New frmRegistration(strDbtype)
                                        frmRegistration.ShowDialog()
                                        Me.Dispose()
                                        Application.Exit()

                                    ElseIf strActStatus = "D" Then
                                        blnActiveLic = False
                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                        End If
                                        Dim frmRegistration As New frmRegistration(strDbtype)
                                        frmRegistration.ShowDialog()
                                        Me.Dispose()
                                        Application.Exit()
                                    Else
                                        blnActiveLic = True
                                    End If


                                End If


                            Catch ex As Exception
                                ' A WMI or comparison error only shows its message. Load then
                                ' continues with blnActiveLic as it was before this block.
                                MessageBox.Show(ex.Message.ToString)
                            End Try


                        End If

                    Else

                        ' Trial path with no Lic.ini: the system-folder copy, if present, gives
                        ' activation^date^validity^machines^employees and, in newer copies, also
                        ' the serial and the mode.
                        If System.IO.File.Exists(strWindowPath) = True Then


                            Dim strWinDetail As String = IOFunction.ReadDecriptFile(strWindowPath)
                            Dim strWinData As String() = strWinDetail.Split("^")

                            If strWinData.Length > 0 Then
                                strWinActStatus = strWinData(0)
                                strWinValidStatus = strWinData(2)
                                ' The limits are assigned from strings and converted to Integer
                                ' implicitly, so a non-numeric field throws and is handled by the
                                ' license Catch.
                                intValid_Machine = strWinData(3)
                                intValid_Emp = strWinData(4)
                                dtValid = stringToDate(strWinData(1), "MM/dd/yyyy HH:mm:ss")

                                ' A five-field copy is the old trial format. Serial Trial and mode
                                ' Server are filled in and Recreate_DemoLic rewrites the copy in
                                ' the newer layout; if that fails, the app exits.
                                If strWinData.Length = 5 Then
                                    strSerial = "Trial"
                                    strWinConModeStatus = "Server"
                                    If Recreate_DemoLic(dtValid, strWinActStatus, strWinValidStatus, strSerial, strWinConModeStatus) = False Then
                                        MessageBox.Show("Sorry License Upgradation is failed.", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Application.Exit()
                                        Exit Sub
                                    End If

                                Else
                                    strSerial = strWinData(5)
                                    strWinConModeStatus = strWinData(6)
                                End If

                                ' An expired trial copy is recreated with validity I. blnActiveLic
                                ' then follows its activation status, True only for A, while
                                ' strWinValidStatus keeps the value read from the copy for the
                                ' decision table below.
                                If dtValid < Date.Now Then
                                    If Recreate_DemoLic(dtValid, strWinActStatus, "I", strSerial, strWinConModeStatus) = False Then
                                        blnActiveLic = False
                                        blnValidLic = False

                                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                        End If
                                        Me.Dispose()
                                        Application.Exit()
                                        Exit Sub
                                    End If
                                    If strWinActStatus = "A" Then
                                        blnActiveLic = True
                                    Else
                                        blnActiveLic = False
                                    End If

                                End If
                            Else
                                ' Empty activation and validity markers mean "no usable
                                ' system-folder copy". The decision tables below test for exactly
                                ' this empty pair.
                                strWinActStatus = ""
                                strWinValidStatus = ""
                            End If

                        Else
                            strWinActStatus = ""
                            strWinValidStatus = ""
                        End If

                        ' The database row is read only when start_up.ini set the app mode to
                        ' Server or Client. For any other mode the database markers keep whatever
                        ' values they held before.
                        If G_strAppMode = "Server" Or G_strAppMode = "Client" Then

                            Dim demo_lic As New DataSet
                            If blnAccess = True Then
                                demo_lic = ModSql.GetdataSet("select value_data from company_rules where id=1", G_ConString, strDbtype)
                            Else
                                demo_lic = ModSql.GetdataSet("select value from company_rules where id=1", G_ConString, strDbtype)
                            End If


                            If demo_lic.Tables(0).Rows.Count > 0 Then
                                Dim strDbDetail As String = demo_lic.Tables(0).Rows(0)(0).ToString
                                If strDbDetail <> String.Empty Then
                                    strDbDetail = EncDec.DecryptString(strDbDetail)
                                    Dim strDbData As String() = strDbDetail.Split("^")
                                    If strDbData.Length > 0 Then
                                        ' Same five- or seven-field layout as the system-folder
                                        ' copy. The limits read here overwrite those taken from
                                        ' the copy.
                                        strDbActStatus = strDbData(0)
                                        strDbValidStatus = strDbData(2)
                                        intValid_Machine = strDbData(3)
                                        intValid_Emp = strDbData(4)

                                        ' Only a Server install takes dtValid from the database
                                        ' row; a Client keeps the date read from its system-folder
                                        ' copy.
                                        If G_strAppMode = "Server" Then
                                            dtValid = stringToDate(strDbData(1), "MM/dd/yyyy HH:mm:ss")
                                        End If

                                        If G_strAppMode = "Server" Then
                                            ' Old five-field row: serial Trial and mode Server are
                                            ' assumed, and Recreate_DemoLic is called with the
                                            ' system-folder activation status together with the
                                            ' database validity status.
                                            If strDbData.Length = 5 Then
                                                strSerial = "Trial"
                                                strDbConModeStatus = "Server"
                                                If Recreate_DemoLic(dtValid, strWinActStatus, strDbValidStatus, strSerial, strDbConModeStatus) = False Then
                                                    MessageBox.Show("Sorry License Upgradation is failed.", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                    Application.Exit()
                                                    Exit Sub
                                                End If

                                            Else
                                                strSerial = strDbData(5)
                                                strDbConModeStatus = strDbData(6)
                                            End If

                                            ' An expired database trial is recreated with I, and
                                            ' blnActiveLic follows the database activation status,
                                            ' True only for A.
                                            If dtValid < Date.Now Then
                                                If Recreate_DemoLic(dtValid, strDbActStatus, "I", strSerial, strDbConModeStatus) = False Then
                                                    blnActiveLic = False
                                                    blnValidLic = False

                                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                                    End If
                                                    Me.Dispose()
                                                    Application.Exit()
                                                    Exit Sub
                                                End If
                                                If strDbActStatus = "A" Then
                                                    blnActiveLic = True
                                                Else
                                                    blnActiveLic = False
                                                End If
                                            End If

                                        End If
                                    Else
                                        ' An empty value in any of these else branches leaves the
                                        ' database markers empty, which the decision tables below
                                        ' read as "no row".
                                        strDbActStatus = ""
                                        strDbValidStatus = ""
                                    End If
                                Else
                                    strDbActStatus = ""
                                    strDbValidStatus = ""
                                End If
                            Else
                                strDbActStatus = ""
                                strDbValidStatus = ""
                            End If

                        End If

                        ' Server trial decision table. With both copies empty, Save_DemoLic starts
                        ' a fresh trial. If one copy is A/V or A/I and the other is empty,
                        ' Recreate_DemoLic rebuilds from the copy that exists. Both copies A/I
                        ' means active but expired. Any other pairing, including both A/V, counts
                        ' as active and valid.
                        If G_strAppMode = "Server" Then
                            'On App is Server
                            If strWinActStatus = "" And strWinValidStatus = "" And strDbActStatus = "" And strDbValidStatus = "" Then
                                If Save_DemoLic() = False Then
                                    blnActiveLic = False
                                    blnValidLic = False

                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                    End If
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                Else
                                    blnActiveLic = True
                                    blnValidLic = True
                                End If

                            ElseIf strWinActStatus = "A" And strWinValidStatus = "V" And strDbActStatus = "" And strDbValidStatus = "" Then
                                If Recreate_DemoLic(dtValid, strWinActStatus, strWinValidStatus, strSerial, strWinConModeStatus) = False Then
                                    blnActiveLic = False
                                    blnValidLic = False

                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                    End If
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                Else
                                    blnActiveLic = True
                                End If
                            ElseIf strWinActStatus = "" And strWinValidStatus = "" And strDbActStatus = "A" And strDbValidStatus = "V" Then
                                If Recreate_DemoLic(dtValid, strDbActStatus, strDbValidStatus, strSerial, strDbConModeStatus) = False Then
                                    blnActiveLic = False
                                    blnValidLic = False

                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                    End If
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                Else
                                    blnActiveLic = True
                                End If

                            ElseIf strWinActStatus = "A" And strWinValidStatus = "I" And strDbActStatus = "" And strDbValidStatus = "" Then
                                If Recreate_DemoLic(dtValid, strWinActStatus, strWinValidStatus, strSerial, strWinConModeStatus) = False Then
                                    blnActiveLic = False
                                    blnValidLic = False

                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                    End If
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                Else
                                    blnActiveLic = True
                                End If

                            ElseIf strWinActStatus = "" And strWinValidStatus = "" And strDbActStatus = "A" And strDbValidStatus = "I" Then
                                If Recreate_DemoLic(dtValid, strDbActStatus, strDbValidStatus, strSerial, strDbConModeStatus) = False Then
                                    blnActiveLic = False
                                    blnValidLic = False

                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                    End If
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                Else
                                    blnActiveLic = True
                                End If

                            ElseIf strWinActStatus = "A" And strWinValidStatus = "I" And strDbActStatus = "A" And strDbValidStatus = "I" Then
                                ' Both copies agree the trial has expired: the install stays
                                ' active so the later gate can send the user to registration.
                                blnActiveLic = True
                                blnValidLic = False
                                If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                End If

                            Else
                                ' Catch-all: combinations not listed above, such as both copies
                                ' A/V or mixed statuses, are treated as active and valid.
                                blnActiveLic = True
                                blnValidLic = True
                            End If

                        ElseIf G_strAppMode = "Client" Then
                            ' A client with no system-folder copy starts a fresh trial through
                            ' Save_DemoLic. Otherwise the client is accepted only when both its
                            ' copy and the database row are A/V; every other combination is
                            ' rejected.
                            If strWinActStatus = "" And strWinValidStatus = "" Then
                                If Save_DemoLic() = False Then
                                    blnActiveLic = False
                                    blnValidLic = False

                                    If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                    End If
                                    Me.Dispose()
                                    Application.Exit()
                                    Exit Sub
                                Else
                                    blnActiveLic = True
                                    blnValidLic = True
                                End If

                            ElseIf strWinActStatus = "A" And strWinValidStatus = "V" And strDbActStatus = "A" And strDbValidStatus = "V" Then
                                blnActiveLic = True
                                blnValidLic = True
                            Else
                                blnActiveLic = False
                                blnValidLic = False
                                If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                                End If
                            End If

                        End If
                    End If
                Catch ex As Exception
                    ' Err.Number 9 is Visual Basic's subscript-out-of-range code, so a license
                    ' string with too few '^' fields ends here, as does a "Bad Data." message.
                    ' Both are reported as invalid license activity.
                    If Err.Number = 9 Or ex.Message.Trim.ToUpper = "Bad Data.".ToUpper Then
                        MessageBox.Show("Invalid License Activity Found. Please try again...!", "Contact support team ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        If System.IO.File.Exists(strAplPath & "Debug.txt") = True Then

                        End If

                        ' Exit is only requested and there is no Exit Sub, so the rest of
                        ' Admin_Load still runs after this handler.
                        Application.Exit()
                    Else
                        MessageBox.Show(ex.Message.ToString)
                    End If


                End Try

                If blnSqlServer = True Then
                    strDbtype = "SQL"
                ElseIf blnAccess = True Then
                    strDbtype = "ACCESS"
                Else
                    strDbtype = "ORACLE"
                End If

                ' The toolbar stays hidden and the quick-link view stays visible while the
                ' remaining startup dialogs run. Both are switched back once login finishes.
                btn_ShowHide.Visible = False
                pnlTop.Visible = False
                ''''''''''''''''''''''''''
                ' Show Quick Link
                ''''''''''''''''''''''''''
                ShowQuick_Link()
                LoadMaxRelease()

                If G_strAppMode = "Server" Then

                    ' Only a Server install applies releases, and only for ids 1 to 24. For
                    ' example, id 24 runs the engine's ModMain routine, while 0 or 25 skips this
                    ' step.
                    If intCurRelease_Id < 25 And intCurRelease_Id > 0 Then
                        If blnValidLic = True Then
                            If strDbtype.ToUpper = "SQL" Then
                                ModMain.Release(intCurRelease_Id)
                            ElseIf strDbtype.ToUpper = "ACCESS" Then
                                ModMain.Release_Access(intCurRelease_Id)
                            Else
                                ModMain.Release_Oracle(intCurRelease_Id)
                            End If

                        ElseIf blnValidLic = False Then
                            ' With an invalid license, a release is still applied when the
                            ' validity date is on or after a fixed cutoff. Otherwise the expiry
                            ' message appears and registration opens with "SQL" whatever the
                            ' engine.
                            If dtValid.Date >= stringToDate("11/29/2018", "MM/dd/yyyy").Date Then
                                If strDbtype.ToUpper = "SQL" Then
                                    ModMain.Release(intCurRelease_Id)
                                ElseIf strDbtype.ToUpper = "ACCESS" Then
                                    ModMain.Release_Access(intCurRelease_Id)
                                Else
                                    ModMain.Release_Oracle(intCurRelease_Id)
                                End If
                            Else
                                MessageBox.Show("Dear customer your DalraBex license subscription period is expired, Please renew your license to avail this release", "DalraBex subscription period expired", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Dim frmRegistration As New frmRegistration("SQL")
                                frmRegistration.ShowDialog()
                                Application.Exit()
                            End If

                        End If
                    End If
                End If
                ' A trial that is invalid, or whose system-folder copy is marked I, goes to
                ' registration and exit instead of login.
                If blnValidLic = False And strSerial = "Trial" Then
                    Dim frmRegistration As New frmRegistration("SQL")
                    frmRegistration.ShowDialog()
                    Application.Exit()
                ElseIf strSerial = "Trial" And strWinValidStatus = "I" Then
                    Dim frmRegistration As New frmRegistration("SQL")
                    frmRegistration.ShowDialog()
                    Application.Exit()
                Else
                    LoadMaxRelease()
                    Dim strVrsn As String = My.Application.Info.Version.ToString.Trim
                    strVrsn = strVrsn.Replace(".0", "")
                    If strVrsn <> strVersion Then
                        MessageBox.Show("DalraBex version is not campatible with current database", "Require", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Application.Exit()
                    Else
                        Dim frmLogin As New frmLogin()
                        frmLogin.ShowDialog()

                    End If
                End If

                ' Unless the login dialog left a positive user id, the app exits.
                If intGlobalUserID <= 0 Then
                    Application.Exit()

                End If
                If blnValidLic = True Then

                Else

                    If blnValidLic = False And strSerial = "Trial" Then
                        Dim frmRegistration As New frmRegistration("SQL")
                        frmRegistration.Dispose()
                    End If
                End If
            Else
                ' Reached when CheckSqlDatabaseConnection returns False: none of the license steps
                ' run and the app asks to be restarted.
                MessageBox.Show("Please restart application....", "Restart DalraBex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                strLicpath = G_AplPath
                Application.Exit()
                Exit Sub
            End If

            dtValidity = dtValid
            ' The displayed serial is the real one only when Lic.ini exists and its activation
            ' status is A; otherwise it shows as Trial.
            If System.IO.File.Exists(strLicpath & "\Lic.ini") = True Then
                If strActStatus.ToUpper = "A" Then
                    strSerialNo = strSerial
                Else
                    strSerialNo = "Trial"
                End If
            Else
                strSerialNo = "Trial"
            End If

            ShowSerialNo()
            ' Whole days from today to the validity date, ignoring the time of day. For example, a
            ' date ten days ahead gives 10, today gives 0, and yesterday gives -1.
            intDaysLeft = DateDiff(DateInterval.Day, Date.Now.Date, dtValidity.Date)
            ' A registered license shows the renew link and countdown only in its last 14 days,
            ' for example at 10 days left; at 15 or more both are hidden.
            If intDaysLeft >= 0 And strSerial <> "Trial" Then
                If intDaysLeft <= 14 Then
                    lnkLblRenew.Visible = True

                    lblDaysLeft.Text = "Expires in " & intDaysLeft.ToString & " Days"
                Else
                    lnkLblRenew.Visible = False
                    lblDaysLeft.Visible = False

                End If
            ElseIf strSerial = "Trial" Then
                ' For a trial the subscription label and renew link are hidden, and the countdown
                ' appears only while the day count is 0 or more.
                lbl_Subscription.Visible = False
                lnkLblRenew.Visible = False
                lblDaysLeft.Visible = False
                If intDaysLeft >= 0 Then
                    lblDaysLeft.Visible = True
                    lblDaysLeft.Text = "Trial Expires in " & intDaysLeft.ToString & " Days"
                End If
            Else
                ' A non-trial license with a negative day count shows Expired together with the
                ' renew link and the subscription label.
                lblDaysLeft.Text = "Expired"
                lblDaysLeft.Visible = True
                lnkLblRenew.Visible = True
                lbl_Subscription.Visible = True
            End If

            ' Login is complete, so the panel shows the signed-in user name and the login time.
            pnl_Login.Visible = True
            Me.Opacity = 100
            lbl_User_Name.Text = strLoginUser_Name
            lbl_User_Name.Refresh()
            lbl_login_Time.Text = Date.Now
            lbl_login_Time.Refresh()


            ' Startup is finished, so blnLoad goes back to False before the normal layout is
            ' restored.
            blnLoad = False

            HideQuickLink()
            btn_ShowHide.Visible = True
            pnlTop.Visible = True
            pnl_Release.Visible = True
            LinkLabel_newRelease.Visible = True

            ' The BWLic background worker is started only after login and the label setup, so its
            ' work runs alongside normal use of the form.
            BWLic.RunWorkerAsync()
            If strDbtype.ToUpper = "SQL" Or strDbtype.ToUpper = "ACCESS" Then
                ' SQL Server and Access get the DROP_EMP_SELECTED command and Oracle gets
                ' DROP_ALL_TEMP_TABLE. Both calls pass an empty string, placeholder 1900 dates and
                ' 0 to DML_Punch.
                Using BCL_Punch As New BCLCommonMaster(G_ConString, "DROP_EMP_SELECTED", strDbtype, 1)
                    BCL_Punch.DML_Punch("", "01/01/1900", "01/01/1900", strDbtype, 0)
                End Using
            Else
                Using BCL_Punch As New BCLCommonMaster(G_ConString, "DROP_ALL_TEMP_TABLE", strDbtype, 1)
                    BCL_Punch.DML_Punch("", "01/01/1900", "01/01/1900", strDbtype, 0)
                End Using
            End If
            ' blnGlobalLicExpired is reset here whatever the license outcome.
            blnGlobalLicExpired = False
            ' One serial shows Unlimited in place of the day count computed above.
            If strSerialNo = "S01443612" Then
                lblDaysLeft.Text = "Unlimited"
            End If
            ' The serial-specific panels below come from fixed lists. The If blocks are
            ' independent, so one serial can turn on several panels, for example both the Oracle
            ' configuration panel and an Espalier button.
            If strSerialNo = "S21981260" Or strSerialNo = "S81351941" Or strSerialNo = "S21454847" Or strSerialNo = "F41757007" Or strSerialNo = "F81759374" Or strSerialNo = "S51564512" Or strSerialNo = "F71840468" Or strSerialNo = "S71628620" Or strSerialNo = "F71863836" Or strSerialNo = "S81352365" Then
                pnl_FTPConfig.Visible = True
                Pnl_ManualFtp.Visible = True
            End If
            If strSerialNo = "S81778279" Or strSerialNo = "F12078297" Or strSerialNo = "S21455573" Or strSerialNo.ToUpper = "S81778174" Or strSerialNo.ToUpper = "S81352245" Or strSerialNo = "S71447261" Then
                pnl_OracleConfig.Visible = True
                Pnl_ManualOracle.Visible = True
            End If
            ' The Oracle configuration panel is reused with a different button caption. A serial
            ' that is also in the previous list keeps both its panels and gets this caption.
            If strSerialNo = "S41562796" Or strSerialNo.ToUpper = "S81352245" Then
                pnl_OracleConfig.Visible = True
                btn_OracleConfig.Text = "Punch for HRMS Manual"
            End If

            ' The Espalier chain is ElseIf, so only the first list containing the serial decides
            ' btn_Spalier's caption; a serial listed twice gets the earlier caption.
            If strSerialNo = "S81351319" Then
                Pnl_Espalier.Visible = True
                btn_Spalier.Text = "Get Data for Cloud"

            ElseIf strSerialNo.ToUpper = "S71446959" Or strSerialNo.ToUpper = "S71447389" Or strSerialNo.ToUpper = "S71447161" Then
                Pnl_Espalier.Visible = True
                btn_Spalier.Text = "Module wise Entry-Exit"
            ElseIf strSerialNo.ToUpper = "S91458134" Or strSerialNo.ToUpper = "S01443524" Then
                Pnl_Espalier.Visible = True
                btn_Spalier.Text = "Delete Transaction"
            ElseIf strSerialNo.ToUpper = "S41562796" Or strSerialNo.ToUpper = "S41542561" Then
                Pnl_Espalier.Visible = True
                btn_Spalier.Text = "Work Hrs. Report"
            ElseIf strSerialNo.ToUpper = "S41541031" Or strSerialNo = "S61565659" Or strSerialNo = "S51540252" Or strSerialNo.ToUpper = "S51672590" Or strSerialNo = "F71650319" Or strSerialNo = "S41632849" Or strSerialNo = "S71628415" Or strSerialNo = "S71536763" Or strSerialNo = "S81536046" Or strSerialNo = "S81569499" Or strSerialNo = "F71651434" Or strSerialNo = "S91458660" Or strSerialNo = "S41541119" Or strSerialNo = "S41562194" Or strSerialNo = "S71536504" Or strSerialNo = "F71654538" Or strSerialNo = "S21454543" Or strSerialNo = "S51539131" Or strSerialNo = "S71566675" Or strSerialNo = "F31861262" Or strSerialNo = "S81568116" Or strSerialNo = "F81744764" Or strSerialNo = "S81352656" Or strSerialNo = "S71536867" Or strSerialNo = "S71537155" Or strSerialNo = "F51842194" Or strSerialNo = "F91743870" Or strSerialNo = "S51631944" Or strSerialNo = "S71627480" Or strSerialNo = "F51841733" Or strSerialNo = "S61565650" Or strSerialNo = "F81746732" Or strSerialNo = "S41562054" Or strSerialNo = "F51862471" Then ' Live Serialkey 
                Pnl_Espalier.Visible = True
                btn_Spalier.Text = "Punch for HRMS Manual"
            ElseIf strSerialNo.ToUpper = "S41563660" Or strSerialNo.ToUpper = "S41541847" Or strSerialNo.ToUpper = "S51563911" Or strSerialNo.ToUpper = "S91778831" Or strSerialNo.ToUpper = "S81352245" Then ' Live Serialkey 
                Pnl_Espalier.Visible = True
                btn_Spalier.Text = "Get Attendance for HRMS"

            End If

        Catch ex As Exception
            ' Any error not handled by the inner Try blocks (for example during start_up.ini
            ' parsing or the final panel setup) is reported through ShowErrorMessage, and the load
            ' stops at that point.
            ShowErrorMessage(ex)
        End Try

    End Sub
End Class
