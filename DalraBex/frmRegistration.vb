' A Windows Forms dialog that works out this machine's system code, shows it encrypted, and loads
' licence settings to decide whether the user may activate or de-activate. Load reads two
' encrypted files. LicServer.ini gives the licence-server connection string. Lic.ini, when
' present, gives the saved licence, which is checked against a stored summary and against live WMI
' hardware values before the form's controls are set up. Load fills shared variables
' (strCurrSysId, strConString, strSerial, strActStatus and others). ValidateExistingActCode relies
' on Load having run first, and the exit button also reads the activation status Load sets.
Imports CustomTextBox
Imports System.IO
Imports System.Management
Imports System.Globalization
Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form


    Private Sub frmRegistration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The trailing backslash matters because the Debug.txt check below appends the file
            ' name directly to this path.
            strAplPath = System.Windows.Forms.Application.StartupPath + "\"
            Dim strGetSystemCode As String = GetSystemCode()
            ' The system code is expected to hold at least two parts separated by "*". Part 0 is
            ' converted to numbers, and part 1 is used as it stands.
            Dim arrgetSysId() As String = strGetSystemCode.Split("*")
            Dim strCode1 As String = ConvertAlphaToNumber(arrgetSysId(0).Replace("*", ""))
            Dim strCode2 As String = ConvertAlphaToNumber("DalraBex")
            Dim strCode3 As String = arrgetSysId(1).ToString
            ' The key has the form converted-part0 "-" part1 "-" converted fixed string. It is
            ' split on "-" again after decryption, so field 0 and field 1 come back at indexes 0
            ' and 1.
            Dim strIntKey As String = (strCode1 & "-" & strCode3 & "-" & strCode2).Trim


            ' Each character of the fixed eight-character string is inserted at indexes 2, 5, 8
            ' and so on. Each insert lengthens the string, so two original characters sit between
            ' inserted ones: "123456" becomes "12D3456", then "12D34a56". The last insert is at
            ' index 23, so the key needs at least 16 characters, or Insert throws.
            Dim i As Integer
            i = 2
            Dim strNewKey As String = strIntKey
            For Each strChar As Char In "DalraBex"
                strNewKey = strNewKey.Insert(i, strChar)
                i += 3
            Next

            ' The encrypted, interleaved key is what the user sees as the System Id.
            Dim strEncryption As String = EncDec.EncryptDataTest(strNewKey)
            txt_SystemId.Text = strEncryption

            Dim strdecr As String
            ' Decrypting straight back and removing every character of the fixed string recovers
            ' the plain key. This only works if the key's own parts contain none of those
            ' characters, since Replace removes all occurrences.
            strdecr = EncDec.DecryptStringTest(strEncryption)

            For Each strChar As Char In "DalraBex"
                strdecr = strdecr.Replace(strChar, "")
            Next

            Dim ArrgetSysIdOld() As String = strdecr.Split("-")
            ' Field 0 selects the id type: "2283" gives UUID, "6852" Processor, "1859" BIOS, and
            ' any other value BOARD.
            Dim strSysRegIdType As String = IIf(ArrgetSysIdOld(0) = "2283", "UUID", IIf(ArrgetSysIdOld(0) = "6852", "Processor", IIf(ArrgetSysIdOld(0) = "1859", "BIOS", "BOARD")))
            ' Field 1 becomes the current system id. ValidateExistingActCode later writes it to
            ' the licence server.
            strCurrSysId = ArrgetSysIdOld(1)
            strCurrSysIdType = strSysRegIdType

            btnAct.Enabled = False

            ' SQL Server wins if more than one flag is set, and Oracle is the fallback when
            ' neither flag is set.
            If blnSqlServer = True Then
                strDatabaseType = "SQL"
            ElseIf blnAccess = True Then
                strDatabaseType = "ACCESS"
            Else
                strDatabaseType = "ORACLE"
            End If

            strLicpath = G_AplPath

            ' Read license server info --- 
            If Not File.Exists(strLicpath & "\LicServer.ini") Then

                MessageBox.Show("sorry could not register with the License server", "configure file is missing", MessageBoxButtons.OK)
                ' The form closes and the rest of setup is skipped. Closed, not disposed, while it loads:
                ' ShowDialog on a form disposed in its Load throws, and the start's callers would then
                ' carry on past the licence gate.
                Me.Close()
                Exit Sub

            End If

            ' The decrypted settings are "^"-separated: server, port, user and password. Fewer
            ' than four fields makes the indexing below throw, and the outer Catch then shows the
            ' error.
            Dim strLicServerInfo As String = IOFunction.ReadDecriptFile(G_AplPath & "\LicServer.ini").ToString
            Dim arrLicServerInfo() As String = strLicServerInfo.Split("^")

            ' Split always returns at least one element, so this test passes even for an empty
            ' file.
            If arrLicServerInfo.Length > 0 Then
                strConString = "Server=" & arrLicServerInfo(0).ToString & "," & arrLicServerInfo(1).ToString & ";Database=Product_Lic;User Id=" & arrLicServerInfo(2).ToString & ";Password=" & arrLicServerInfo(3).ToString & ";"
            End If

            If File.Exists(strLicpath & "\Lic.ini") Then

                '---Get the licence data
                Dim strLicenseInfo As String = IOFunction.ReadDecriptFile(strLicpath & "\Lic.ini").ToString
                ' Fields 0 to 29 are read by index, so a shorter licence throws inside the outer
                ' Try. An optional field 30 holds the connection mode.
                strSplitData = strLicenseInfo.Split("^")

                If strSplitData.Length > 0 Then

                    ' The three dates are parsed with the fixed pattern in which they are stored.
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
                    ' Placing a Debug.txt file beside the executable makes the stored motherboard
                    ' serial appear as a message box, with markers around it so stray spaces can
                    ' be seen.
                    If File.Exists(strAplPath & "Debug.txt") Then
                        MsgBox("Load MB-->" & strMBSerial & "<")

                    End If
                    strHDSerial = Convert.ToString(strSplitData(21))
                    strTotMemory = Convert.ToString(strSplitData(22))

                    strContName = Convert.ToString(strSplitData(23))
                    strContEmail = Convert.ToString(strSplitData(24))
                    strContMobile = Convert.ToString(strSplitData(25))

                    strActStatus = Convert.ToString(strSplitData(26))
                    strValidStatus = Convert.ToString(strSplitData(27))
                    ' Integer.Parse throws on non-numeric machine or employee counts, which ends
                    ' Load through the outer Catch.
                    intValid_Machine = Integer.Parse(strSplitData(28))
                    intValid_Emp = Integer.Parse(strSplitData(29))
                    ' A 30-field licence has no mode field and counts as Server mode.
                    If strSplitData.Length = 30 Then
                        strConModeStatus = "Server"
                    Else
                        strConModeStatus = strSplitData(30)
                    End If

                    txtSerial.Text = strSerial
                    txtOrg.Text = strOrg
                    txtOrgEmail.Text = strOrgEmail
                    txtOrgPhone.Text = strOrgPhone
                    txtOrgAdd1.Text = strOrgAdd1
                    txtOrgAdd2.Text = strOrgAdd2
                    cboOrgCountry.Text = strOrgCountry
                    cboOrgState.Text = strOrgState
                    cboOrgCity.Text = strOrgCity
                    txtOrgPin.Text = strOrgPin

                    txtContPerson.Text = strContName
                    txtContEmail.Text = strContEmail
                    txtContMobile.Text = strContMobile
                    If strConModeStatus = "Server" Then
                        rbtServer.Checked = True
                        rbtClient.Checked = False
                    Else
                        rbtServer.Checked = False
                        rbtClient.Checked = True
                    End If

                    ' The file at strWindowPath holds a seven-field summary of the licence. The
                    ' date is formatted with the invariant culture so the rebuilt text matches
                    ' whatever the user's locale is.
                    If File.Exists(strWindowPath) = True Then
                        Dim strWindowInfo As String = IOFunction.ReadDecriptFile(strWindowPath)
                        Dim strWindowInfoNew As String = strActStatus & "^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" &
                               strSerial.ToString & "^" & strConModeStatus
                        ' On a mismatch Load returns at once. btnAct stays disabled, and the
                        ' help-popup check at the end is skipped.
                        If strWindowInfo <> strWindowInfoNew Then
                            MessageBox.Show("Sorry invalid license information...! Try Again.", "Contact support team.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If

                    End If
                    Try
                        Dim strCurrentOS As String
                        Dim strCurrentOSVersion As String
                        Dim strCurrentPcName As String
                        Dim strCurrProcId As String
                        Dim strCurrMBSerial As String
                        Dim strCurrHDSerial As String
                        Dim strTotPhyMemory As String
                        Dim strCurrMacId As String

                        ' For the OS, processor, board and memory queries the loop keeps the last
                        ' instance returned. An empty property is recorded as "NONE", the same
                        ' marker the stored licence is compared with.
                        Dim searcher1 As New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
                        For Each wmi1 As ManagementObject In searcher1.Get()
                            If Convert.ToString(wmi1("name")) = String.Empty Then
                                strCurrentOS = "NONE"
                            Else
                                strCurrentOS = Convert.ToString(wmi1("name"))
                            End If

                            If Convert.ToString(wmi1("version")) = String.Empty Then
                                strCurrentOSVersion = "NONE"
                            Else
                                strCurrentOSVersion = Convert.ToString(wmi1("version"))
                            End If
                            If Convert.ToString(wmi1("csname")) = String.Empty Then
                                strCurrentPcName = "NONE"
                            Else
                                strCurrentPcName = Convert.ToString(wmi1("csname"))
                            End If
                        Next

                        '-- Get the Processor Id for the Current System
                        Dim searcher As New ManagementObjectSearcher("select * from Win32_Processor")
                        For Each wmi As ManagementObject In searcher.Get()
                            If Convert.ToString(wmi("ProcessorId")) = String.Empty Then
                                strCurrProcId = "NONE"
                            Else
                                strCurrProcId = Convert.ToString(wmi("ProcessorId"))
                            End If
                        Next

                        '---Getting the Current System network adapters address into an array
                        If Convert.ToString(GetMACAddress()) = String.Empty Then
                            strCurrMacId = "NONE"
                        Else
                            strCurrMacId = Convert.ToString(GetMACAddress())
                        End If
                        searcher = New ManagementObjectSearcher("select * from Win32_BaseBoard")
                        For Each wmi As ManagementObject In searcher.Get()
                            ' Only the board serial is trimmed before the empty test, so an
                            ' all-blank serial also counts as "NONE".
                            If Convert.ToString(wmi("SerialNumber")).Trim = String.Empty Then
                                strCurrMBSerial = "NONE"
                            Else
                                strCurrMBSerial = Convert.ToString(wmi("SerialNumber"))
                            End If
                        Next

                        '--------Getting the Pc HardDisk Serial
                        searcher = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
                        ' Only the first disk drive is read; Exit For stops after it.
                        For Each wmi As ManagementObject In searcher.Get()
                            If Convert.ToString(wmi("SerialNumber")) = String.Empty Then
                                strCurrHDSerial = "NONE"
                            Else
                                strCurrHDSerial = Convert.ToString(wmi("SerialNumber"))
                            End If
                            Exit For
                        Next

                        '---Getting the TotalPhysical Memory of the Current System
                        searcher = New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")
                        For Each wmi As ManagementObject In searcher.Get()
                            If Convert.ToString(wmi("totalphysicalmemory")) = String.Empty Then
                                strTotPhyMemory = "NONE"
                            Else
                                strTotPhyMemory = Convert.ToString(wmi("totalphysicalmemory"))
                            End If
                        Next

                        ' The OS name, PC name, processor id, board serial, disk serial and memory
                        ' must all match the licence. A single difference shows the error and
                        ' leaves Load before the controls are set up.
                        If strCurrentOS <> strOSName Or strCurrentPcName <> strSysName Or strCurrProcId <> strProcessorSerial Or _
                            strCurrMBSerial <> strMBSerial Or strCurrHDSerial <> strHDSerial Or strTotPhyMemory <> strTotMemory Then

                            MessageBox.Show("Invalid License Activity. Please try again...!", "Please contact support team", MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub
                        End If

                    Catch ex As Exception
                        MessageBox.Show(ex.Message.ToString())
                    End Try

                    rbtAct.Enabled = False
                    rbtDeact.Enabled = True

                    rbtDeact.Checked = True

                    ' Status "A" puts the form into de-activate mode. All controls are disabled by
                    ' Enable_False, then only the key box and the read-only System Id are
                    ' re-enabled. Any other status prepares a fresh activation with the serial and
                    ' key cleared.
                    If strActStatus = "A" Then
                        btnAct.Text = "&De-Activate"

                        txtKey.Text = String.Empty

                        rbtDeact.Enabled = True
                        rbtDeact.Checked = True
                        rbtAct.Enabled = False
                        rbtAct.Checked = False
                        Enable_False(Me)

                        txtKey.Enabled = True
                        gbConMode.Enabled = False
                        rbtServer.Enabled = False
                        rbtClient.Enabled = False
                        txt_SystemId.Enabled = True
                        txt_SystemId.ReadOnly = True
                    Else
                        btnAct.Text = "&Activate"

                        txtSerial.Text = String.Empty
                        txtKey.Text = String.Empty

                        rbtDeact.Enabled = False
                        rbtDeact.Checked = False
                        rbtAct.Enabled = True
                        rbtAct.Checked = True
                        Enable_true(Me)
                        txtOrg.Enabled = False
                        gbConMode.Enabled = True
                        rbtServer.Enabled = True
                        rbtClient.Enabled = True

                    End If

                End If

            Else

                '--- Check if NOT connected to internet, if not then exit --- 
                If Not IsConnectedToInternet() Then
                    MessageBox.Show("You must be connected to the internet to registration of this software.", "Internet connection not detected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    MessageBox.Show("Please re-establish connection to the Internet and try again, thank you.")
                    Exit Sub
                End If


                Enable_False(Me)
                rbtAct.Enabled = True
                rbtDeact.Enabled = False
                rbtAct.Checked = True

                btnAct.Enabled = False

                txtSerial.Enabled = True
                txtKey.Enabled = True

                gbConMode.Enabled = True
                rbtServer.Enabled = True
                rbtClient.Enabled = True
                txt_SystemId.Enabled = True

                txt_SystemId.ReadOnly = True
            End If

            btnAct.Enabled = False
            ' Row 0's "applied" flag decides the help dialog. With no rows, applied stays False
            ' and no help is shown.
            Dim dt As DataTable = ShowPopup(1, strDatabaseType)
            Dim applied As Boolean
            If dt.Rows.Count > 0 Then
                applied = dt.Rows(0).Item("applied")
            End If

            ' Help appears only when no serial is filled in, which covers an unregistered machine
            ' or one whose status is not "A".
            If txtSerial.Text.Trim = "" And applied Then
                Dim frm As New frmRegHelp(strDatabaseType)
                frm.ShowDialog()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Returns the MAC address of the first IP-enabled adapter with colons removed, so "00:1A:2B"
    ''' becomes "001A2B". An empty string means no adapter qualified. On error the message is shown
    ''' and Nothing is returned, which Load's Convert.ToString turns into "NONE".
    ''' </summary>
    Friend Function GetMACAddress() As String

        Try
            Dim mc As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            Dim MACAddress As String = String.Empty
            For Each mo As ManagementObject In moc
                ' Once an address is found, later adapters are skipped. Only the ones checked
                ' while the address was still empty are disposed.
                If (MACAddress.Equals(String.Empty)) Then
                    If CBool(mo("IPEnabled")) Then MACAddress = mo("MacAddress").ToString()
                    mo.Dispose()
                End If

                MACAddress = MACAddress.Replace(":", String.Empty)
            Next
            Return MACAddress
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try

    End Function

    ''' <summary>
    ''' Reads the volume serial of a logical disk chosen by drive letter, C by default, using the
    ''' "X:" device id form. On error the message is shown and Nothing is returned.
    ''' </summary>
    Friend Function GetVolumeSerial(Optional ByVal strDriveLetter As String = "C") As String

        Try
            Dim disk As ManagementObject = New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", strDriveLetter))
            disk.Get()
            Return disk("VolumeSerialNumber").ToString()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Function

    ''' <summary>
    ''' Status "D" ends the whole application. An empty status or "A" closes and disposes only this
    ''' form, and any other status leaves the form open.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        If strActStatus = "D" Then

            Application.Exit()

        ElseIf strActStatus = String.Empty Then

            Me.Close() : Me.Dispose()

        ElseIf strActStatus = "A" Then

            Me.Close() : Me.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the system id in the older code format and, if it matches strLicSysId, moves the
    ''' licence-server record to the id computed by Load. It returns True after a match, even if no
    ''' row was found. It returns False on a mismatch or on an exception, which is reported through
    ''' ShowErrorMessage.
    ''' </summary>
    Private Function ValidateExistingActCode() As Boolean

        Try
            Dim strOldSysCode As String = GetSystemCodeOld()
            Dim arrOldSysId() As String = strOldSysCode.Split("*")
            Dim strOldCode1 As String = ConvertAlphaToNumber(arrOldSysId(0).Replace("*", ""))
            Dim strOldCode2 As String = ConvertAlphaToNumber("DalraBex")
            ' Unlike Load, part 1 is passed through GetSerial together with the converted fixed
            ' string before it is used.
            Dim strOldCode3 As String = GetSerial(arrOldSysId(1), strOldCode2).ToString
            Dim strOldIntKey As String = (strOldCode1 & "-" & strOldCode3 & "-" & strOldCode2).Trim
            Dim i As Integer


            ' The same interleave, encrypt, decrypt and strip steps as Load are used, so field 1
            ' comes back as the old-format system id.
            i = 2
            Dim strOldNewKey As String = strOldIntKey
            For Each strChar As Char In "DalraBex"
                strOldNewKey = strOldNewKey.Insert(i, strChar)
                i += 3
            Next

            Dim strOldEncryption As String = EncDec.EncryptDataTest(strOldNewKey)
            Dim strOlddecr As String
            strOlddecr = EncDec.DecryptStringTest(strOldEncryption)

            For Each strChar As Char In "DalraBex"
                strOlddecr = strOlddecr.Replace(strChar, "")
            Next

            Dim ArrgetSysIdOld() As String = strOlddecr.Split("-")
            Dim strSysRegIdType As String = IIf(ArrgetSysIdOld(0) = "2283", "UUID", IIf(ArrgetSysIdOld(0) = "6852", "Processor", IIf(ArrgetSysIdOld(0) = "1859", "BIOS", "BOARD")))
            Dim strSysRegId As String = ArrgetSysIdOld(1)
            If strLicSysId <> strSysRegId Then
                Exit Function
            End If
            Dim ds As New DataSet
            ' Single quotes are doubled so the id can sit inside the SQL literal. The query always
            ' runs against SQL Server through strConString from Load, whatever strDatabaseType is.
            ds = GetdataSet("select * from MstLicReq where System_Id='" & strSysRegId.Replace("'", "''") & "' ", strConString, "SQL")

            If ds.Tables(0).Rows.Count > 0 Then
                Dim arrSql As New ArrayList
                ' The update is keyed on the licence serial read from Lic.ini and moves that
                ' licence to strCurrSysId. Load must have run first, or these values are empty.
                arrSql.Add("update MstLicReq set System_Id='" & strCurrSysId.Replace("'", "''") & "' where SerialNo='" & strSerial.Replace("'", "''") & "' ")
                Insert_Multiple_Tran(strConString, arrSql, "SQL")
            End If
            ValidateExistingActCode = True
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try

    End Function

End Class
