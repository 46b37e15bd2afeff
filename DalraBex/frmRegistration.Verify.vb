' Runs the license verification screen of the registration form. A serial and key are checked
' locally first, then the serial's record is read from the database and its fields are copied into
' shared variables and the form's controls. For an active license that has not been surrendered,
' the current machine's hardware readings are compared with the stored ones before activation or
' deactivation is offered. The remaining handlers copy or save the system id text, open a help
' video and flash the help button. When a file named Debug.txt exists in the application path,
' message boxes mark each stage as a trace.
Imports System
Imports System.Data
Imports System.Management
Imports System.IO

Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"

#End Region

    ''' <summary>
    ''' Verifies the entered serial and key, loads the matching license record and sets up the
    ''' Activate/De-Activate button. Every failure path disables btnAct, so activation can only
    ''' follow a run that reaches the final status block. Exit Try skips to the end of the outer Try
    ''' without the closing Dispose call, while Exit Sub leaves the handler at once.
    ''' </summary>
    Private Sub btnVerify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        Try
            ' Both fields must have an exact length, 9 for the serial and 19 for the key. The
            ' length test uses the untrimmed text, so spaces count toward it.
            If txtSerial.Text = String.Empty Or txtSerial.Text.Length <> 9 Then
                MessageBox.Show("Invalid License Serial. Please try again...!", "Please enter valid serial", MessageBoxButtons.OK, MessageBoxIcon.Information)
                btnAct.Enabled = False
                txtSerial.Focus()
                Exit Try
            End If

            If txtKey.Text = String.Empty Or txtKey.Text.Length <> 19 Then
                MessageBox.Show("Invalid License Key. Please try again...!", "Please enter valid Key", MessageBoxButtons.OK, MessageBoxIcon.Information)
                btnAct.Enabled = False
                txtKey.Focus()
                Exit Try
            End If
            df = New MyProgress
            df.show_data("Please Wait ...Validating License")

            ' The first character of the trimmed serial selects the license category, "S" for OLD
            ' and "F" for NEW, in either case. That category decides both the key check and which
            ' tables are queried.
            If txtSerial.Text.Trim.Substring(0, 1).ToUpper = "S" Then
                m_Variable.strLicCate = "OLD"
            ElseIf txtSerial.Text.Trim.Substring(0, 1).ToUpper = "F" Then
                m_Variable.strLicCate = "NEW"
            Else
                MessageBox.Show("Invalid License Serial. Please try again...!", "Please enter valid serial", MessageBoxButtons.OK, MessageBoxIcon.Information)
                btnAct.Enabled = False
                txtSerial.Focus()
                Exit Sub
            End If

            ' Drops the first four characters and keeps the rest. A 9-character serial keeps the
            ' characters at positions 4 through 8, which are its last five.
            Dim s As String = txtSerial.Text
            If s.Length > 0 Then
                s = s.ToString.Substring(4, Convert.ToInt16(s.Length - 4))
            End If


            ' The value computed from the serial tail and category must equal the entered key in
            ' upper case exactly. Lower-case input is accepted, but the computed value must itself
            ' be upper case to match.
            If Sno_validate(s, m_Variable.strLicCate) <> txtKey.Text.ToUpper Then
                df.Dispose()
                btnAct.Enabled = False
                MessageBox.Show("Invalid License Activity. Please try again...!", "Please enter valid serial & Key", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            MessageBox.Show("License verify successfully. Congratulations...!", "Valid serial & Key", MessageBoxButtons.OK, MessageBoxIcon.Information)

            If m_Variable.strLicCate = "OLD" Then
                ' Null columns get fixed defaults, such as the '01/01/1900' date sentinel, 'V', 1,
                ' 500 and 'Server', so the later reads never meet DBNull. Single quotes in the
                ' serial are doubled before it is embedded in the SQL. The OLD query returns empty
                ' System_Id and SysIdType columns so that both queries have the same shape.
                strSql = "select c.Edition,isnull(b.ActivationDt,'01/01/1900') as ActivationDt,isnull(b.ValidDt,'01/01/1900') as ValidDt,isnull(b.SurrenderDt,'01/01/1900') as SurrenderDt,a.SerialNo,a.KeyNo,isnull(a.Organisation,'') as Organisation,isnull(b.Email,'') as Email,isnull(b.Phone,'') as Phone,isnull(b.Address1,'') as Address1,isnull(b.Address2,'') as Address2,isnull(b.Country,'') as Country,isnull(b.State,'') as State,isnull(b.City,'') as City,isnull(b.Pincode,'') as Pincode,isnull(b.SysName,'') as SysName,isnull(b.OsName,'') as OsName,isnull(b.OsVersion,'') as OsVersion,isnull(b.Processor,'') as Processor,isnull(b.MacAddress,'') as MacAddress,isnull(b.MotherBoard,'') as MotherBoard,isnull(b.HardDisk,'') as HardDisk,isnull(b.Ram,'') as Ram,isnull(b.ContPerson,'') as ContPerson,isnull(b.ContEmail,'') as ContEmail,isnull(b.ContMobile,'') as ContMobile,a.status,isnull(a.valid,'V') as valid,isnull(a.Saledate,'01/01/1900') as Saledate,isnull(a.Valid_Machine,1) as Valid_Machine ,isnull(a.Valid_Emp,500) as Valid_Emp, isnull(a.Con_Mode,'Server') as Con_Mode,'' as System_Id,'' as SysIdType from MstProdCustDetail a Left outer join TraRegDtl b on a.SerialNo=b.SerialNo inner join  MstProduct c on a.Edition=c.sno where a.SerialNo = '" & txtSerial.Text.Replace("'", "''") & "'"
            ElseIf m_Variable.strLicCate = "NEW" Then
                ' The NEW query reads the *New tables and takes System_Id and SysIdType from
                ' MstLicReq through a left join. A serial with no MstLicReq row therefore still
                ' returns a record, with those two fields empty.
                strSql = "select c.Edition,isnull(b.ActivationDt,'01/01/1900') as ActivationDt,isnull(b.ValidDt,'01/01/1900') as ValidDt,isnull(b.SurrenderDt,'01/01/1900') as SurrenderDt,a.SerialNo,a.KeyNo,isnull(a.Organisation,'') as Organisation,isnull(b.Email,'') as Email,isnull(b.Phone,'') as Phone,isnull(b.Address1,'') as Address1,isnull(b.Address2,'') as Address2,isnull(b.Country,'') as Country,isnull(b.State,'') as State,isnull(b.City,'') as City,isnull(b.Pincode,'') as Pincode,isnull(b.SysName,'') as SysName,isnull(b.OsName,'') as OsName,isnull(b.OsVersion,'') as OsVersion,isnull(b.Processor,'') as Processor,isnull(b.MacAddress,'') as MacAddress,isnull(b.MotherBoard,'') as MotherBoard,isnull(b.HardDisk,'') as HardDisk,isnull(b.Ram,'') as Ram,isnull(b.ContPerson,'') as ContPerson,isnull(b.ContEmail,'') as ContEmail,isnull(b.ContMobile,'') as ContMobile,a.status,isnull(a.valid,'V') as valid,isnull(a.Saledate,'01/01/1900') as Saledate,isnull(a.Valid_Machine,1) as Valid_Machine ,isnull(a.Valid_Emp,500) as Valid_Emp, isnull(a.Con_Mode,'Server') as Con_Mode,ISNULL(d.System_Id,'') as System_Id,ISNULL(d.SysIdType,'') as SysIdType from MstProdCustDetailNew a Left outer join TraRegDtlNew b on a.SerialNo=b.SerialNo inner join MstProduct c on a.Edition=c.sno left join MstLicReq d on d.SerialNo=a.SerialNo where a.SerialNo = '" & txtSerial.Text.Replace("'", "''") & "'"
            End If

            Ds_SerialInfo = New DataSet
            ' The freshly created DataSet is replaced by this result. A Nothing result ends the
            ' verification silently after the progress form closes.
            Ds_SerialInfo = GetdataSet(strSql, strConString, "SQL")
            If File.Exists(strAplPath & "Debug.txt") Then MsgBox("Before Ds")
            If Ds_SerialInfo Is Nothing Then
                df.Dispose()
                Exit Try
            End If

            ' Only the first returned row is used. With no rows, nothing is loaded and the buttons
            ' are left as they were.
            If Ds_SerialInfo.Tables(0).Rows.Count - 1 >= 0 Then

                ' A Saledate equal to the sentinel text, which also covers a null sale date
                ' because of the query default, is reported as an expired license.
                If Ds_SerialInfo.Tables(0).Rows(0)("Saledate") = "01/01/1900" Then
                    df.Dispose()
                    btnAct.Enabled = False
                    MessageBox.Show("License validity period is expired...!", "Please contact support team", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Try
                End If

                If File.Exists(strAplPath & "Debug.txt") Then MsgBox("Enable True")
                Enable_true(Me)

                ' These fields are copied from the row without conversion. The date columns, such
                ' as SurrenderDt, are later compared against the sentinel text.
                strEdition = Ds_SerialInfo.Tables(0).Rows(0)("Edition")
                dtActivation = Ds_SerialInfo.Tables(0).Rows(0)("ActivationDt")
                dtValid = Ds_SerialInfo.Tables(0).Rows(0)("ValidDt")
                stSurrDt = Ds_SerialInfo.Tables(0).Rows(0)("SurrenderDt")
                strSerial = Ds_SerialInfo.Tables(0).Rows(0)("SerialNo")
                strKey = Ds_SerialInfo.Tables(0).Rows(0)("KeyNo")
                strOrg = Ds_SerialInfo.Tables(0).Rows(0)("Organisation")
                strOrgEmail = Ds_SerialInfo.Tables(0).Rows(0)("Email")
                strOrgPhone = Ds_SerialInfo.Tables(0).Rows(0)("Phone")
                strOrgAdd1 = Ds_SerialInfo.Tables(0).Rows(0)("Address1")
                strOrgAdd2 = Ds_SerialInfo.Tables(0).Rows(0)("Address2")
                strOrgCountry = Ds_SerialInfo.Tables(0).Rows(0)("Country")
                strOrgState = Ds_SerialInfo.Tables(0).Rows(0)("State")
                strOrgCity = Ds_SerialInfo.Tables(0).Rows(0)("City")
                strOrgPin = Ds_SerialInfo.Tables(0).Rows(0)("Pincode")
                strSysName = Ds_SerialInfo.Tables(0).Rows(0)("SysName")
                strOSName = Ds_SerialInfo.Tables(0).Rows(0)("OsName")
                strOSVersion = Ds_SerialInfo.Tables(0).Rows(0)("OsVersion")
                strProcessorSerial = Ds_SerialInfo.Tables(0).Rows(0)("Processor")
                strMACSerial = Ds_SerialInfo.Tables(0).Rows(0)("MacAddress")
                strMBSerial = Ds_SerialInfo.Tables(0).Rows(0)("MotherBoard")
                If File.Exists(strAplPath & "Debug.txt") Then MsgBox("Verify MB-->" & strMBSerial & "<")
                strHDSerial = Ds_SerialInfo.Tables(0).Rows(0)("HardDisk")
                strTotMemory = Ds_SerialInfo.Tables(0).Rows(0)("Ram")
                strContName = Ds_SerialInfo.Tables(0).Rows(0)("ContPerson")
                strContEmail = Ds_SerialInfo.Tables(0).Rows(0)("ContEmail")
                strContMobile = Ds_SerialInfo.Tables(0).Rows(0)("ContMobile")
                strActStatus = Ds_SerialInfo.Tables(0).Rows(0)("status")
                strValidStatus = Ds_SerialInfo.Tables(0).Rows(0)("valid")
                m_Variable.intValid_Machine = Ds_SerialInfo.Tables(0).Rows(0)("Valid_Machine")
                m_Variable.intValid_Emp = Ds_SerialInfo.Tables(0).Rows(0)("Valid_Emp")
                strConModeStatus = Ds_SerialInfo.Tables(0).Rows(0)("Con_Mode")
                strLicSysId = Ds_SerialInfo.Tables(0).Rows(0)("System_Id")
                strLicSysIdType = Ds_SerialInfo.Tables(0).Rows(0)("SysIdType")
                ' Only the exact text "Server" selects the server option. Any other connection
                ' mode selects the client option.
                If strConModeStatus = "Server" Then
                    rbtServer.Checked = True
                    rbtClient.Checked = False
                Else
                    rbtServer.Checked = False
                    rbtClient.Checked = True
                End If
                If File.Exists(strAplPath & "Debug.txt") Then MsgBox("Before Lic Act status")
                ' The hardware match runs only for a license that is active (status "A") and has
                ' no surrender date. Other licenses go straight to filling the form.
                If stSurrDt = "01/01/1900" And strActStatus = "A" Then
                    Try
                        Dim processorid As String
                        Dim harddiskserial As String
                        Dim mbserial As String
                        Dim macaddress As String
                        Dim osname As String
                        Dim osversion As String
                        Dim sysname As String
                        Dim phymem As String
                        ' Each WMI loop keeps the values of the last instance it visits. If a
                        ' query returns no instances, the local variable keeps its default of
                        ' Nothing.
                        Dim searcher As New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
                        For Each oReturn As ManagementObject In searcher.Get()
                            If File.Exists(strAplPath & "Debug.txt") Then MsgBox("OS")
                            If Convert.ToString(oReturn("name")) = String.Empty Then
                                osname = "NONE"
                            Else
                                osname = Convert.ToString(oReturn("name"))
                            End If
                            If File.Exists(strAplPath & "Debug.txt") Then MsgBox("Version")
                            If Convert.ToString(oReturn("version")) = String.Empty Then
                                osversion = "NONE"
                            Else
                                osversion = Convert.ToString(oReturn("version"))
                            End If
                            If File.Exists(strAplPath & "Debug.txt") Then MsgBox("Sys Nm")
                            If Convert.ToString(oReturn("csname")) = String.Empty Then
                                sysname = "NONE"
                            Else
                                sysname = Convert.ToString(oReturn("csname"))
                            End If
                        Next
                        searcher = New ManagementObjectSearcher("select * from Win32_Processor")
                        For Each oReturn As ManagementObject In searcher.Get()
                            If File.Exists(strAplPath & "Debug.txt") Then MsgBox("Pro")
                            If Convert.ToString(oReturn("ProcessorId")) = String.Empty Then
                                processorid = "NONE"
                            Else
                                processorid = Convert.ToString(oReturn("ProcessorId"))
                            End If
                        Next
                        If File.Exists(strAplPath & "Debug.txt") Then MsgBox("Mak")
                        ' An empty result from GetMACAddress is stored as "NONE", which matches
                        ' the placeholder used for the other readings.
                        If Convert.ToString(GetMACAddress()) = String.Empty Then
                            macaddress = "NONE"
                        Else
                            macaddress = Convert.ToString(GetMACAddress())
                        End If
                        If File.Exists(strAplPath & "Debug.txt") Then MsgBox("MB")
                        searcher = New ManagementObjectSearcher("select * from Win32_BaseBoard")
                        For Each oReturn As ManagementObject In searcher.Get()
                            ' Only the board serial is trimmed before the empty test, so a serial
                            ' made of blanks becomes "NONE".
                            If Convert.ToString(oReturn("SerialNumber")).Trim = String.Empty Then
                                mbserial = "NONE"
                            Else
                                mbserial = Convert.ToString(oReturn("SerialNumber"))
                            End If
                        Next
                        If File.Exists(strAplPath & "Debug.txt") Then MsgBox("HD")
                        searcher = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
                        If File.Exists(strAplPath & "Debug.txt") Then MsgBox("HD1")
                        For Each oReturn As ManagementObject In searcher.Get()
                            If Convert.ToString(oReturn("SerialNumber")) = String.Empty Then
                                harddiskserial = "NONE"
                            Else
                                harddiskserial = Convert.ToString(oReturn("SerialNumber"))
                            End If
                            ' Only the first disk drive reported by WMI is read.
                            Exit For
                        Next
                        If File.Exists(strAplPath & "Debug.txt") Then MsgBox("ME")
                        searcher = New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")
                        For Each oReturn As ManagementObject In searcher.Get()
                            If Convert.ToString(oReturn("totalphysicalmemory")) = String.Empty Then
                                phymem = "NONE"
                            Else
                                phymem = Convert.ToString(oReturn("totalphysicalmemory"))
                            End If
                        Next
                        ' Two of three stored readings must match: disk serial, MAC address and
                        ' total physical memory. For example, a replaced disk with the same MAC
                        ' and memory passes through the third branch. A changed disk together with
                        ' changed memory fails, because only the MAC matches.
                        If strHDSerial = harddiskserial And strMACSerial = macaddress Then
                        ElseIf strHDSerial = harddiskserial And strTotMemory = phymem Then
                        ElseIf strTotMemory = phymem And strMACSerial = macaddress Then
                        Else
                            df.Dispose()
                            btnAct.Enabled = False
                            MessageBox.Show("Already used or mismatch License information. Please try again with valid License...!", "Please contact support team", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    Catch ex As Exception
                        df.Dispose()
                        MessageBox.Show(ex.Message.ToString)
                    End Try
                End If

                ' The serial and key are overwritten with the values stored in the database
                ' record, not the typed text.
                txtSerial.Text = strSerial
                txtKey.Text = strKey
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

                ' An active license can only be deactivated, and the organisation name is locked.
                ' Any other status offers activation instead.
                If strActStatus = "A" Then
                    txtOrg.Enabled = False
                    rbtDeact.Enabled = True
                    rbtDeact.Checked = True
                    rbtAct.Checked = False
                    rbtAct.Enabled = False
                    btnAct.Enabled = True
                    btnAct.Text = "&De-Activate"

                Else
                    rbtDeact.Checked = False
                    rbtDeact.Enabled = False
                    rbtAct.Enabled = True
                    rbtAct.Checked = True
                    btnAct.Enabled = True
                    btnAct.Text = "&Activate"
                End If
            End If
            df.Dispose()
        Catch ex As Exception
            df.Dispose()
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' The database type, "SQL" by default, is stored before InitializeComponent runs, so it is set
    ''' before any designer code executes.
    ''' </summary>
    Public Sub New(Optional ByVal strDbType As String = "SQL")
        strDatabaseType = strDbType
        InitializeComponent()
    End Sub

    Private Sub btn_Copy_Click(sender As System.Object, e As System.EventArgs) Handles btn_Copy.Click

        ' The text must be non-blank after trimming, but the untrimmed text is what goes to the
        ' clipboard.
        If txt_SystemId.Text.Trim <> "" Then
            Clipboard.SetText(txt_SystemId.Text)
            MessageBox.Show("Copied to clipboard.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MsgBox("No text is selected to copy")
        End If

    End Sub

    Private Sub btn_SaveKey_Click(sender As System.Object, e As System.EventArgs) Handles btn_SaveKey.Click
        Try
            ' SystemId.ini in G_AplPath is replaced with a single line holding the trimmed system
            ' id. Any exception here is caught and no message is shown, so a failed save gives no
            ' feedback.
            If File.Exists(G_AplPath & "\SystemId.ini") Then
                File.Delete(G_AplPath & "\SystemId.ini")
            End If
            Dim sw As StreamWriter = New StreamWriter(G_AplPath & "\SystemId.ini", False)
            sw.WriteLine(txt_SystemId.Text.Trim)
            sw.Close()
            MessageBox.Show("Saved to SystemId.ini", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_VideoHelp_Click(sender As System.Object, e As System.EventArgs) Handles btn_VideoHelp.Click

        ' Opens the help video with the "PRODUCTLIC" argument as a modal dialog that also appears
        ' in the taskbar.
        Dim fv As New frmVideo("PRODUCTLIC")
        fv.ShowInTaskbar = True
        fv.ShowDialog()

    End Sub

    Private Sub Timer_VidoHelp_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_VidoHelp.Tick
        Try

            ' Each tick swaps the help button between yellow with black text and red with white
            ' text. Any background other than yellow becomes yellow, so the first tick always
            ' starts the cycle on yellow.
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
