' Activates or deactivates a product licence when the Activate/De-Activate button is pressed, and
' collects this machine's hardware identity for the licence record. The click handler checks the
' form input. It reads the serial's registration, request and product rows from the licence
' database, and in Client mode it checks the licence record stored by the server install. It then
' branches on the button caption and sends one list of SQL statements through
' Insert_Multiple_Tran. After that it writes the short validity record to company_rules (Server
' only) and to the file at strWindowPath, and finally writes the full caret-joined record,
' encrypted, to Lic.ini. All values pass between steps through shared fields such as strSerial,
' dtValid, strValidStatus, intValid_Machine and intValid_Emp, so the order of steps matters.
#Region "Import Namespce"
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Dns
Imports ADODB
Imports BCLWeldaRo
Imports System.Globalization
Imports System.Management


#End Region

Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, for example it's
    ''' becomes it''s. Nothing is returned unchanged. The statements below apply it to the values
    ''' typed on the form.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return value
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs the whole activation: checks the input, gathers values, looks up the serial's rows,
    ''' checks the server licence in Client mode, then takes one of four paths: first activation,
    ''' re-activation of a row that is still open, re-activation after a surrender, or deactivation.
    ''' Each path builds strLic and strValid and sends its statement list. The validity record is
    ''' then written, and Lic.ini is written last. Any exception not caught by an inner block ends
    ''' in the outer Catch, which shows the exception message.
    ''' </summary>
    Private Sub btnAct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAct.Click

        Try

            ' CheckControl returning False stops the handler before anything is read or written.
            If CheckControl() = False Then
                Return
            End If

            If IsConnectedToInternet() = False Then
                MessageBox.Show("You must be connected to the internet to registration of this software.", "Internet connection not detected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                MessageBox.Show("Please re-establish connection to the Internet and try again, thank you.")
                Exit Sub
            End If

            ' The serial must be exactly 9 characters and the key exactly 19. An empty box also
            ' fails the length test, so the empty check only repeats it.
            If txtSerial.Text = String.Empty Or txtSerial.Text.Length <> 9 Then
                MessageBox.Show("Invalid License Serial. Please try again...!", "Please enter valid serial", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtSerial.Focus()
                Exit Sub
            End If

            If txtKey.Text = String.Empty Or txtKey.Text.Length <> 19 Then
                MessageBox.Show("Invalid License Key. Please try again...!", "Please enter valid Key", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtKey.Focus()
                Exit Sub
            End If

            ' For a licence category of "NEW", control goes to ActDeAct_NewLic and none of the
            ' steps below run.
            If strLicCate = "NEW" Then
                ActDeAct_NewLic()
                Exit Sub
            End If

            df = New MyProgress
            df.show_data("Please Wait ...")

            ' These shared fields are read later by the strLic, strValid and SQL builders, so they
            ' must be filled before any of those strings is built.
            strSerial = txtSerial.Text
            strKey = txtKey.Text
            strOrg = txtOrg.Text
            strOrgEmail = txtOrgEmail.Text
            strOrgPhone = txtOrgPhone.Text
            strOrgAdd1 = txtOrgAdd1.Text
            strOrgAdd2 = txtOrgAdd2.Text
            strOrgCountry = cboOrgCountry.Text
            strOrgState = cboOrgState.Text
            strOrgCity = cboOrgCity.Text
            strOrgPin = txtOrgPin.Text
            ' Fills the OS, processor, MAC, motherboard, disk and memory fields used in strLic and
            ' in the TraRegDtl inserts.
            Call DeviceInformation()

            strContName = txtContPerson.Text
            strContEmail = txtContEmail.Text
            strContMobile = txtContMobile.Text

            ' The Server/Client choice decides three things later: whether the server licence
            ' check runs, whether dtValid is computed here, and whether company_rules is updated.
            If rbtServer.Checked = True Then
                strConModeStatus = "Server"
            Else
                strConModeStatus = "Client"
            End If

            Dim dsReg As New DataSet
            ' The number of TraRegDtl rows for this serial becomes intActCnt. Zero rows selects
            ' the first-activation path, and otherwise the existing row's SurrenderDt picks a
            ' re-activation path.
            dsReg = GetdataSet("select * from TraRegDtl where SerialNo='" & SqlText(strSerial) & "' ", strConString, "SQL")

            Dim dstemp As DataSet
            dstemp = New DataSet
            ' Whether a MstLicReq row exists sets blnAct. With no row, each activate path inserts
            ' one. With a row, the old row is first copied to MstLicReqHis and then updated in
            ' place.
            dstemp = GetdataSet("select * from MstLicReq where SerialNo='" & SqlText(strSerial) & "' ", strConString, "SQL")

            Dim blnAct As Boolean
            If dstemp.Tables(0).Rows.Count = 0 Then
                blnAct = True
                ' With no request row the licence database type is this install's strDatabaseType;
                ' otherwise it is the Db_Type already stored for the serial.
                m_Variable.strLicDbType = strDatabaseType
            Else
                blnAct = False
                m_Variable.strLicDbType = dstemp.Tables(0).Rows(0)("Db_Type").ToString
            End If

            Dim dsTime As New DataSet
            ' The current time comes from the licence database server's getdate(), not from this
            ' PC's clock. Validity and surrender times therefore follow the server clock.
            dsTime = GetdataSet("select getdate() ", strConString, "SQL")
            Dim curTime As Date = CDate(dsTime.Tables(0).Rows(0)(0).ToString)

            Dim dsProdSer As New DataSet
            ' isnull turns missing counts into 0. If the serial has no MstProdCustDetail row,
            ' Rows(0) throws, and the outer Catch shows the error before anything has been
            ' written.
            dsProdSer = GetdataSet("select Top 1 isnull(Valid_Emp,0) Valid_Emp,isnull(Valid_Machine,0) Valid_Machine from MstProdCustDetail where SerialNo='" & SqlText(strSerial) & "' ", strConString, "SQL")
            Dim ValidEmp As Integer = dsProdSer.Tables(0).Rows(0)("Valid_Emp").ToString
            Dim ValidMachine As Integer = dsProdSer.Tables(0).Rows(0)("Valid_Machine").ToString

            ' Any existing registration rows mean this is not a first activation; only the count
            ' is kept in intActCnt.
            If dsReg.Tables(0).Rows.Count > 0 Then
                intActCnt = dsReg.Tables(0).Rows.Count
            Else
                intActCnt = 0
                ' The window file holds a decrypted record in the same caret layout as strValid,
                ' which is written later. Field 0 is A or D, field 2 is V or I, and field 5 is the
                ' serial. Its presence also sets dtActivation to the server time.
                If File.Exists(strWindowPath) Then
                    strDbVerify = IOFunction.ReadDecriptFile(strWindowPath)
                    strCol = strDbVerify.Split("^")
                    If strCol.Length > 0 Then
                        strWinActStatus = strCol(0)
                        strWinValidStatus = strCol(2)
                        strSerialType = strCol(5)
                        dtActivation = curTime
                    End If
                End If
                If strConModeStatus = "Server" Then
                    ' The term runs one year less a day and ends at the last second of that day.
                    ' Activating at 10:00 on the 15th of March gives a validity end of 23:59:59 on
                    ' the 14th of March of the next year. In Client mode, or when a row already
                    ' exists, dtValid keeps the value it had on entry.
                    dtValid = dtActivation.AddYears(1).AddDays(-1).Date.AddHours(23).AddMinutes(59).AddSeconds(59)
                End If
            End If

            ' A client may only activate when the server install's licence record is active and
            ' valid and its device and employee counts equal this serial's counts in
            ' MstProdCustDetail. Each failure ends the handler with its own message.
            If strConModeStatus = "Client" Then
                Dim dsReg_S As New DataSet
                ' Access stores the record in column value_data and other database types use
                ' value. The company_rules writes below use the same split.
                If strDatabaseType.ToUpper = "ACCESS" Then
                    dsReg_S = GetdataSet("select value_data from company_rules where id=1", G_ConString, strDatabaseType)
                Else
                    dsReg_S = GetdataSet("select value from company_rules where id=1", G_ConString, strDatabaseType)
                End If
                If dsReg_S.Tables(0).Rows.Count > 0 Then
                    strDbVerify = dsReg_S.Tables(0).Rows(0).Item(0).ToString
                    If strDbVerify <> String.Empty Then
                        strDbVerify = DalraBex.EncDec.DecryptString(strDbVerify)
                        ' The decrypted record follows the strValid layout written by a Server
                        ' install. Field 0 is the activation flag, field 2 the validity flag, and
                        ' fields 3 and 4 the device and employee counts.
                        strCol = strDbVerify.Split("^")
                        If strCol.Length > 0 Then
                            strActStatus = strCol(0)
                            strValidStatus = strCol(2)
                            intValid_Machine = strCol(3)
                            intValid_Emp = strCol(4)
                            ' A deactivated ("D") or expired ("I") server licence blocks client
                            ' activation.
                            If strActStatus = "D" Or strValidStatus = "I" Then
                                df.Dispose()
                                MessageBox.Show("Sorry could not activate client License because DalraBex Server licence De-activated or invalid. Please try again.!", "Please Activate DalraBex Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                            ' Counts must match exactly. For example, a server allowing 50
                            ' employees and a serial allowing 60 is rejected.
                            If ValidEmp <> intValid_Emp Then
                                df.Dispose()
                                MessageBox.Show("Sorry could not activate client License because Valid Employee mismatch with server. Please try again.!", "Please upgrade DalraBex Server/Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If
                            If ValidMachine <> intValid_Machine Then
                                df.Dispose()
                                MessageBox.Show("Sorry could not activate client License because Valid Device mismatch with server. Please try again.!", "Please upgrade DalraBex Server/Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End If

                        Else
                            df.Dispose()
                            MessageBox.Show("Sorry could not activate client License because DalraBex Server licence De-activated or invalid. Please try again..!", "Please Activate DalraBex Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End If
                    Else
                        df.Dispose()
                        MessageBox.Show("Sorry could not activate client License because DalraBex Server licence De-activated or invalid. Please try again...!", "Please Activate DalraBex Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                Else
                    df.Dispose()
                    MessageBox.Show("Sorry could not activate client License because DalraBex Server licence De-activated or invalid. Please try again....!", "Please Activate DalraBex Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

            ' strActStatus follows the radio button and is written only into strLic. strValid uses
            ' a literal "A" or "D" chosen by the button caption.
            If rbtAct.Checked = True Then
                strActStatus = "A"
            Else
                strActStatus = "D"
            End If

            ' The branch follows the button caption. With any other caption no database statement
            ' runs, and the Lic.ini step below still writes strLic as it stood.
            If btnAct.Text = "&Activate" Then

                ' Only calendar dates are compared, so a licence valid through the 14th still
                ' counts as valid all day on the 14th and becomes "I" on the 15th.
                If dtValid.Date < curTime.Date Then
                    strValidStatus = "I"
                Else
                    strValidStatus = "V"
                End If

                ' The full licence record has 32 caret-separated fields, starting with the
                ' activation, validity and surrender times in MM/dd/yyyy HH:mm:ss. Any caret
                ' inside a typed value would shift every later field. In Server mode
                ' intValid_Machine and intValid_Emp are not assigned in this handler, so they keep
                ' their values on entry.
                strLic = dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & stSurrDt.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strEdition & "^" & strSerial & "^" & strKey & "^" & strOrg & "^" & strOrgEmail & "^" & strOrgPhone & "^" & strOrgAdd1 & "^" & strOrgAdd2 & "^" & strOrgCountry & "^" & strOrgState & "^" & strOrgCity & "^" & strOrgPin & "^" & strSysName & "^" & strOSName & "^" & strOSVersion & "^" & strProcessorSerial & "^" & strMACSerial & "^" & strMBSerial & "^" & strHDSerial & "^" & strTotMemory & "^" & strContName & "^" & strContEmail & "^" & strContMobile & "^" & strActStatus & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" & strConModeStatus & "^" & strLicDbType
                ' A file named Debug.txt in the application folder turns on a message box that
                ' shows the record just built.
                If File.Exists(strAplPath & "Debug.txt") Then
                    MsgBox("Activate1393-->" & strLic & "<")
                End If
                ' The short validity record has seven fields: activation flag, validity end,
                ' validity flag, device count, employee count, serial and connection mode. It is
                ' the layout read back from the window file and from company_rules.
                strValid = "A^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" & strSerial.ToString & "^" & strConModeStatus
                ' No registration row exists for the serial, so this is its first activation.
                If intActCnt = 0 Then
                    Dim Upd_RegDtl As New ArrayList
                    ' The product row is marked active ('A'), and the validity flag and connection
                    ' mode are recorded.
                    Upd_RegDtl.Add("Update MstProdCustDetail set Organisation='" & SqlText(strOrg) & "', Status='A',valid='" & strValidStatus & "',Con_Mode='" & strConModeStatus & "' where SerialNo='" & SqlText(strSerial) & "'")
                    If blnAct = True Then
                        Upd_RegDtl.Add("insert into MstLicReq (System_Id,SysIdType,SerialNo,App_Version,Db_Type,Organisation,Email,PhoneNo,ContactPerson,ActDate) values ('" & strCurrSysId & "','" & strCurrSysIdType & "','" & SqlText(strSerial) & "',' " & strVersion & "','" & strDatabaseType & "','" & SqlText(strOrg) & "','" & SqlText(strOrgEmail) & "','" & SqlText(strOrgPhone) & "','" & SqlText(strContName) & "','" & dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "' )")
                    Else
                        ' The history copy runs before the update so that MstLicReqHis keeps the
                        ' request as it was before this activation.
                        Upd_RegDtl.Add("Insert into MstLicReqHis (Dev_Sno,System_Id,SysIdType,SerialNo,App_Version,Db_Type,Organisation,Email,PhoneNo,ContactPerson,Req_Time,Email_Send,Send_Time,ActDate) Select Dev_Sno,System_Id,SysIdType,SerialNo,App_Version,Db_Type,Organisation,Email,PhoneNo,ContactPerson,Req_Time,Email_Send,Send_Time,ActDate from MstLicReq where SerialNo='" & SqlText(strSerial) & "' ")
                        Upd_RegDtl.Add("update MstLicReq set Organisation='" & SqlText(strOrg) & "',System_Id='" & strCurrSysId & "',App_Version=' " & strVersion & "',Db_Type='" & strDatabaseType & "',ActDate='" & dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "' where SerialNo='" & SqlText(strSerial) & "' ")
                    End If
                    ' SQL databases get MM/dd/yyyy dates and others get yyyy/MM/dd. The
                    ' placeholder surrender date is written in the matching form and marks the row
                    ' as not yet surrendered.
                    If strDatabaseType.ToUpper = "SQL" Then
                        Upd_RegDtl.Add("Insert into TraRegDtl VALUES ('" & SqlText(strSerial) & "','" & dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "','" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "','01/01/1900','" & SqlText(strOrgEmail) & "','" & SqlText(strOrgPhone) & "','" & SqlText(strOrgAdd1) & "','" & SqlText(strOrgAdd2) & "','" & SqlText(strOrgCountry) & "','" & SqlText(strOrgState) & "','" & SqlText(strOrgCity) & "','" & SqlText(strOrgPin) & "','" & strSysName & "','" & strOSName & "','" & strOSVersion & "','" & strProcessorSerial & "','" & strMACSerial & "','" & strMBSerial & "','" & strHDSerial & "','" & strTotMemory & "','" & SqlText(strContName) & "','" & SqlText(strContEmail) & "','" & SqlText(strContMobile) & "'," & intValid_Machine & "," & intValid_Emp & ",'" & strConModeStatus & "')")
                    Else
                        Upd_RegDtl.Add("Insert into TraRegDtl VALUES ('" & SqlText(strSerial) & "','" & dtActivation.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) & "','" & dtValid.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) & "','1900-01-01','" & SqlText(strOrgEmail) & "','" & SqlText(strOrgPhone) & "','" & SqlText(strOrgAdd1) & "','" & SqlText(strOrgAdd2) & "','" & SqlText(strOrgCountry) & "','" & SqlText(strOrgState) & "','" & SqlText(strOrgCity) & "','" & SqlText(strOrgPin) & "','" & strSysName & "','" & strOSName & "','" & strOSVersion & "','" & strProcessorSerial & "','" & strMACSerial & "','" & strMBSerial & "','" & strHDSerial & "','" & strTotMemory & "','" & SqlText(strContName) & "','" & SqlText(strContEmail) & "','" & SqlText(strContMobile) & "'," & intValid_Machine & "," & intValid_Emp & ",'" & strConModeStatus & "')")
                    End If
                    ' All statements are sent in list order. The company_rules and file writes
                    ' below run only after this call returns.
                    Insert_Multiple_Tran(strConString, Upd_RegDtl, "SQL")
                    Try
                        ' Only a Server install publishes the validity record to company_rules,
                        ' where the Client-mode check above reads it. It is encrypted and handed
                        ' to BCLDevice.DeleteBackup as an update statement.
                        If strConModeStatus = "Server" Then
                            Using pmsBCL As BCLDevice = New BCLDevice(G_ConString, 0, strDatabaseType)
                                If strDatabaseType.ToUpper = "ACCESS" Then
                                    pmsBCL.DeleteBackup("Update company_rules set value_data='" & EncDec.EncryptData(strValid) & "' where id=1", strDatabaseType)
                                Else
                                    pmsBCL.DeleteBackup("Update company_rules set value='" & EncDec.EncryptData(strValid) & "' where id=1", strDatabaseType)
                                End If
                            End Using
                        End If
                        ' The old window file is deleted before the save. If the save then fails,
                        ' the file is gone and the handler exits without writing Lic.ini.
                        If File.Exists(strWindowPath) Then
                            File.Delete(strWindowPath)
                        End If
                        If IOFunction.SaveEncriptFile(strWindowPath, strValid) = False Then
                            df.Dispose()
                            MessageBox.Show("Sorry...! Database Settings not applied..Please Contact system administrator!", "Try again", MessageBoxButtons.OK)
                            Exit Sub
                        End If
                        ' blnActiveLic is set only after every write in this block has succeeded.
                        ' A failure here leaves the database changes already sent in place.
                        blnActiveLic = True
                        df.Dispose()
                        MessageBox.Show("Product registered", "Confirmation", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        ' On any failure after the database step, the licence is marked inactive
                        ' and the handler exits without touching Lic.ini.
                        df.Dispose()
                        Try
                        Catch ex_sql As SqlException
                        End Try
                        blnActiveLic = False
                        MessageBox.Show("An exception of type " + ex.GetType().ToString() & "was encountered while inserting the data.")
                        MessageBox.Show("Product not registred. Try Again...!", "Please contact support team", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    Finally
                    End Try
                Else
                    If dtValid.Date < curTime.Date Then
                        strValidStatus = "I"
                    Else
                        strValidStatus = "V"
                    End If


                    ' A SurrenderDt equal to the placeholder text means the current registration
                    ' was never surrendered. That row is closed with the current time and moved to
                    ' history before the new row is inserted.
                    If dsReg.Tables(0).Rows(0).Item("SurrenderDt").ToString = "01/01/1900" Then
                        Dim strSurrenderTime As String
                        ' Parts are not zero-padded, so 9:05:07 on the 3rd of March gives
                        ' "3/3/<year> 9:5:7". The MM/dd/yyyy HH:mm:ss fields elsewhere would give
                        ' 03/03 and 09:05:07.
                        strSurrenderTime = curTime.Month & "/" & curTime.Day & "/" & curTime.Year & " " & curTime.Hour & ":" & curTime.Minute & ":" & curTime.Second

                        ' Here field 0 is the re-activation time, not dtActivation.
                        strLic = strSurrenderTime & "^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & stSurrDt.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strEdition & "^" & strSerial & "^" & strKey & "^" & strOrg & "^" & strOrgEmail & "^" & strOrgPhone & "^" & strOrgAdd1 & "^" & strOrgAdd2 & "^" & strOrgCountry & "^" & strOrgState & "^" & strOrgCity & "^" & strOrgPin & "^" & strSysName & "^" & strOSName & "^" & strOSVersion & "^" & strProcessorSerial & "^" & strMACSerial & "^" & strMBSerial & "^" & strHDSerial & "^" & strTotMemory & "^" & strContName & "^" & strContEmail & "^" & strContMobile & "^" & strActStatus & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" & strConModeStatus.ToString & "^" & strLicDbType
                        If File.Exists(strAplPath & "Debug.txt") Then
                            MsgBox("Activate1473-->" & strLic & "<")
                        End If
                        strValid = "A^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" & strSerial.ToString & "^" & strConModeStatus

                        Dim Upd_RegDtl As New ArrayList
                        ' Unlike the other activate paths, this update leaves the product Status
                        ' column as it is.
                        Upd_RegDtl.Add("Update MstProdCustDetail set Organisation='" & SqlText(strOrg) & "',valid='" & strValidStatus & "',Con_Mode='" & strConModeStatus & "' where SerialNo='" & SqlText(strSerial) & "'")
                        If blnAct = True Then
                            Upd_RegDtl.Add("insert into MstLicReq (System_Id,SysIdType,SerialNo,App_Version,Db_Type,Organisation,Email,PhoneNo,ContactPerson,ActDate) values ('" & strCurrSysId & "','" & strCurrSysIdType & "','" & SqlText(strSerial) & "',' " & strVersion & "','" & strDatabaseType & "','" & SqlText(strOrg) & "','" & SqlText(strOrgEmail) & "','" & SqlText(strOrgPhone) & "','" & SqlText(strContName) & "','" & dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "' )")
                        Else
                            Upd_RegDtl.Add("Insert into MstLicReqHis (Dev_Sno,System_Id,SysIdType,SerialNo,App_Version,Db_Type,Organisation,Email,PhoneNo,ContactPerson,Req_Time,Email_Send,Send_Time,ActDate) Select Dev_Sno,System_Id,SysIdType,SerialNo,App_Version,Db_Type,Organisation,Email,PhoneNo,ContactPerson,Req_Time,Email_Send,Send_Time,ActDate from MstLicReq where SerialNo='" & SqlText(strSerial) & "' ")
                            Upd_RegDtl.Add("update MstLicReq set Organisation='" & SqlText(strOrg) & "',System_Id='" & strCurrSysId & "',App_Version=' " & strVersion & "',Db_Type='" & strDatabaseType & "',ActDate='" & dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "' where SerialNo='" & SqlText(strSerial) & "' ")
                        End If
                        ' The surrender time is stamped before the copy, so the history row
                        ' records when this registration was closed.
                        Upd_RegDtl.Add("Update TraRegDtl set SurrenderDt = '" & strSurrenderTime & "',Con_Mode='" & strConModeStatus & "' where SerialNo='" & SqlText(strSerial) & "'")
                        ' The history key is the current maximum sno plus one, and 1 when
                        ' MstRegDtl is empty. The copy must come before the delete below, or the
                        ' row is lost.
                        Upd_RegDtl.Add("Insert into MstRegDtl select (select isnull(max(sno),0)+1 as a from MstRegDtl), * from TraRegDtl where SerialNo='" & SqlText(strSerial) & "'")
                        ' The delete runs before the insert so that TraRegDtl ends with one row
                        ' for the serial, dated at the re-activation time.
                        Upd_RegDtl.Add("delete from TraRegDtl where SerialNo='" & SqlText(strSerial) & "'")

                        If strDatabaseType.ToUpper = "SQL" Then
                            Upd_RegDtl.Add("Insert into TraRegDtl VALUES ('" & SqlText(strSerial) & "','" & strSurrenderTime & "','" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "','01/01/1900','" & SqlText(strOrgEmail) & "','" & SqlText(strOrgPhone) & "','" & SqlText(strOrgAdd1) & "','" & SqlText(strOrgAdd2) & "','" & SqlText(strOrgCountry) & "','" & SqlText(strOrgState) & "','" & SqlText(strOrgCity) & "','" & SqlText(strOrgPin) & "','" & strSysName & "','" & strOSName & "','" & strOSVersion & "','" & strProcessorSerial & "','" & strMACSerial & "','" & strMBSerial & "','" & strHDSerial & "','" & strTotMemory & "','" & SqlText(strContName) & "','" & SqlText(strContEmail) & "','" & SqlText(strContMobile) & "' , " & intValid_Machine.ToString & ", " & intValid_Emp.ToString & ",'" & strConModeStatus & "')")
                        Else
                            Upd_RegDtl.Add("Insert into TraRegDtl VALUES ('" & SqlText(strSerial) & "','" & strSurrenderTime & "','" & dtValid.ToString("yyyy/MM/dd HH:mm:ss", CultureInfo.InvariantCulture) & "','1900-01-01','" & SqlText(strOrgEmail) & "','" & SqlText(strOrgPhone) & "','" & SqlText(strOrgAdd1) & "','" & SqlText(strOrgAdd2) & "','" & SqlText(strOrgCountry) & "','" & SqlText(strOrgState) & "','" & SqlText(strOrgCity) & "','" & SqlText(strOrgPin) & "','" & strSysName & "','" & strOSName & "','" & strOSVersion & "','" & strProcessorSerial & "','" & strMACSerial & "','" & strMBSerial & "','" & strHDSerial & "','" & strTotMemory & "','" & SqlText(strContName) & "','" & SqlText(strContEmail) & "','" & SqlText(strContMobile) & "' , " & intValid_Machine.ToString & ", " & intValid_Emp.ToString & ",'" & strConModeStatus & "')")
                        End If
                        ' The same follow-up as on first activation: company_rules for a Server
                        ' install, then the window file, then blnActiveLic.
                        Insert_Multiple_Tran(strConString, Upd_RegDtl, "SQL")
                        Try
                            If strConModeStatus = "Server" Then
                                Using pmsBCL As BCLDevice = New BCLDevice(G_ConString, 0, strDatabaseType)
                                    If strDatabaseType.ToUpper = "ACCESS" Then
                                        pmsBCL.DeleteBackup("Update company_rules set value_data='" & EncDec.EncryptData(strValid) & "' where id=1", strDatabaseType)
                                    Else
                                        pmsBCL.DeleteBackup("Update company_rules set value='" & EncDec.EncryptData(strValid) & "' where id=1", strDatabaseType)
                                    End If
                                End Using
                            End If
                            If File.Exists(strWindowPath) Then
                                File.Delete(strWindowPath)
                            End If
                            If IOFunction.SaveEncriptFile(strWindowPath, strValid) = False Then
                                df.Dispose()
                                MessageBox.Show("Sorry...! Database Settings not applied..Please Contact system administrator!", "Try again", MessageBoxButtons.OK)
                                Exit Sub
                            End If
                            df.Dispose()
                            blnActiveLic = True
                            MessageBox.Show("Product registered")
                        Catch ex As Exception
                            df.Dispose()
                            Try
                            Catch ex_sql As SqlException
                            End Try
                            MessageBox.Show("An exception of type " + ex.GetType().ToString() & "was encountered while inserting the data.")
                            MessageBox.Show("Product not registred. Try Again...!", "Please contact support team", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            blnActiveLic = False
                            Exit Sub
                        Finally
                        End Try
                    Else
                        ' The row was already surrendered, so no SurrenderDt update is needed; it
                        ' is copied to history as it stands.
                        If dtValid.Date < curTime.Date Then
                            strValidStatus = "I"
                        Else
                            strValidStatus = "V"
                        End If
                        Dim strSurrenderTime As String
                        strSurrenderTime = curTime.Month & "/" & curTime.Day & "/" & curTime.Year & " " & curTime.Hour & ":" & curTime.Minute & ":" & curTime.Second

                        strLic = strSurrenderTime & "^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & stSurrDt.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strEdition & "^" & strSerial & "^" & strKey & "^" & strOrg & "^" & strOrgEmail & "^" & strOrgPhone & "^" & strOrgAdd1 & "^" & strOrgAdd2 & "^" & strOrgCountry & "^" & strOrgState & "^" & strOrgCity & "^" & strOrgPin & "^" & strSysName & "^" & strOSName & "^" & strOSVersion & "^" & strProcessorSerial & "^" & strMACSerial & "^" & strMBSerial & "^" & strHDSerial & "^" & strTotMemory & "^" & strContName & "^" & strContEmail & "^" & strContMobile & "^" & strActStatus & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" & strConModeStatus & "^" & strLicDbType
                        If File.Exists(strAplPath & "Debug.txt") Then
                            MsgBox("Activate1550-->" & strLic & "<")
                        End If
                        strValid = "A^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" & strSerial.ToString & "^" & strConModeStatus

                        Dim Upd_RegDtl As New ArrayList
                        ' This path sets Status back to 'A', because a surrendered serial's
                        ' product row may carry 'D'.
                        Upd_RegDtl.Add("Update MstProdCustDetail set Organisation='" & SqlText(strOrg) & "',Status='A',valid='" & strValidStatus & "',Con_Mode='" & strConModeStatus & "' where SerialNo='" & SqlText(strSerial) & "'")
                        If blnAct = True Then
                            Upd_RegDtl.Add("insert into MstLicReq (System_Id,SysIdType,SerialNo,App_Version,Db_Type,Organisation,Email,PhoneNo,ContactPerson,ActDate) values ('" & strCurrSysId & "','" & strCurrSysIdType & "','" & SqlText(strSerial) & "',' " & strVersion & "','" & strDatabaseType & "','" & SqlText(strOrg) & "','" & SqlText(strOrgEmail) & "','" & SqlText(strOrgPhone) & "','" & SqlText(strContName) & "','" & dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "' )")
                        Else
                            Upd_RegDtl.Add("Insert into MstLicReqHis (Dev_Sno,System_Id,SysIdType,SerialNo,App_Version,Db_Type,Organisation,Email,PhoneNo,ContactPerson,Req_Time,Email_Send,Send_Time,ActDate) Select Dev_Sno,System_Id,SysIdType,SerialNo,App_Version,Db_Type,Organisation,Email,PhoneNo,ContactPerson,Req_Time,Email_Send,Send_Time,ActDate from MstLicReq where SerialNo='" & SqlText(strSerial) & "' ")
                            Upd_RegDtl.Add("update MstLicReq set Organisation='" & SqlText(strOrg) & "',System_Id='" & strCurrSysId & "',App_Version=' " & strVersion & "',Db_Type='" & strDatabaseType & "',ActDate='" & dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "' where SerialNo='" & SqlText(strSerial) & "' ")
                        End If
                        ' The history copy comes before the delete, and the delete before the
                        ' fresh insert, just as on the path above.
                        Upd_RegDtl.Add("Insert into MstRegDtl select (select isnull(max(sno),0)+1 as a from MstRegDtl), * from TraRegDtl where SerialNo='" & SqlText(strSerial) & "'")
                        Upd_RegDtl.Add("delete from TraRegDtl where SerialNo='" & SqlText(strSerial) & "'")
                        ' This insert always uses the MM/dd/yyyy form, whatever strDatabaseType
                        ' is.
                        Upd_RegDtl.Add("Insert into TraRegDtl VALUES ('" & SqlText(strSerial) & "','" & strSurrenderTime & "','" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "','01/01/1900','" & SqlText(strOrgEmail) & "','" & SqlText(strOrgPhone) & "','" & SqlText(strOrgAdd1) & "','" & SqlText(strOrgAdd2) & "','" & SqlText(strOrgCountry) & "','" & SqlText(strOrgState) & "','" & SqlText(strOrgCity) & "','" & SqlText(strOrgPin) & "','" & strSysName & "','" & strOSName & "','" & strOSVersion & "','" & strProcessorSerial & "','" & strMACSerial & "','" & strMBSerial & "','" & strHDSerial & "','" & strTotMemory & "','" & SqlText(strContName) & "','" & SqlText(strContEmail) & "','" & SqlText(strContMobile) & "', " & intValid_Machine.ToString & "," & intValid_Emp.ToString & ",'" & strConModeStatus & "')")
                        Insert_Multiple_Tran(strConString, Upd_RegDtl, "SQL")
                        Try
                            If strConModeStatus = "Server" Then
                                Using pmsBCL As BCLDevice = New BCLDevice(G_ConString, 0, strDatabaseType)
                                    If strDatabaseType.ToUpper = "ACCESS" Then
                                        pmsBCL.DeleteBackup("Update company_rules set value_data='" & EncDec.EncryptData(strValid) & "' where id=1", strDatabaseType)
                                    Else
                                        pmsBCL.DeleteBackup("Update company_rules set value='" & EncDec.EncryptData(strValid) & "' where id=1", strDatabaseType)
                                    End If
                                End Using
                            End If
                            If File.Exists(strWindowPath) Then
                                File.Delete(strWindowPath)
                            End If
                            If IOFunction.SaveEncriptFile(strWindowPath, strValid) = False Then
                                df.Dispose()
                                MessageBox.Show("Sorry...! Database Settings not applied..Please Contact system administrator!", "Try again", MessageBoxButtons.OK)
                                Exit Sub
                            End If
                            df.Dispose()
                            blnActiveLic = True
                            MessageBox.Show("Product registered", "DalraBex Attendance Software", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Catch ex As Exception
                            df.Dispose()
                            Try
                            Catch ex_sql As SqlException
                            End Try
                            MessageBox.Show("An exception of type " + ex.GetType().ToString() & "was encountered while inserting the data.")
                            MessageBox.Show("Product not registred. Try Again...!", "Please contact support team", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            blnActiveLic = False
                            Exit Sub
                        Finally
                        End Try
                    End If

                End If
            ElseIf btnAct.Text = "&De-Activate" Then
                ' Deactivation keeps the TraRegDtl row. It only stamps SurrenderDt with the
                ' current time and marks the product 'D'. A later activation then takes the
                ' surrendered path, because SurrenderDt no longer matches the placeholder.
                If dtValid.Date < curTime.Date Then
                    strValidStatus = "I"
                Else
                    strValidStatus = "V"
                End If
                Dim strSurrenderTime As String
                strSurrenderTime = curTime.Month & "/" & curTime.Day & "/" & curTime.Year & " " & curTime.Hour & ":" & curTime.Minute & ":" & curTime.Second

                ' Field 0 stays the original activation time on deactivation.
                strLic = dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & stSurrDt.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strEdition & "^" & strSerial & "^" & strKey & "^" & strOrg & "^" & strOrgEmail & "^" & strOrgPhone & "^" & strOrgAdd1 & "^" & strOrgAdd2 & "^" & strOrgCountry & "^" & strOrgState & "^" & strOrgCity & "^" & strOrgPin & "^" & strSysName & "^" & strOSName & "^" & strOSVersion & "^" & strProcessorSerial & "^" & strMACSerial & "^" & strMBSerial & "^" & strHDSerial & "^" & strTotMemory & "^" & strContName & "^" & strContEmail & "^" & strContMobile & "^" & strActStatus & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" & strConModeStatus.ToString & "^" & strLicDbType
                If File.Exists(strAplPath & "Debug.txt") Then
                    MsgBox("Activate1630-->" & strLic & "<")
                End If
                ' The validity record starts with "D", which the Client-mode check above treats as
                ' a deactivated server licence.
                strValid = "D^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" & strSerial.ToString & "^" & strConModeStatus
                Dim Upd_RegDtl As New ArrayList
                Upd_RegDtl.Add("Update MstProdCustDetail set Status='D',valid='" & strValidStatus & "',Con_Mode='" & strConModeStatus & "' where SerialNo='" & SqlText(strSerial) & "'")
                Upd_RegDtl.Add("Update TraRegDtl set SurrenderDt='" & strSurrenderTime & "',Con_Mode='" & strConModeStatus & "' where SerialNo='" & SqlText(strSerial) & "'")
                Insert_Multiple_Tran(strConString, Upd_RegDtl, "SQL")
                Try
                    If strConModeStatus = "Server" Then
                        Using pmsBCL As BCLDevice = New BCLDevice(G_ConString, 0, strDatabaseType)
                            If strDatabaseType.ToUpper = "ACCESS" Then
                                pmsBCL.DeleteBackup("Update company_rules set value_data='" & EncDec.EncryptData(strValid) & "' where id=1", strDatabaseType)
                            Else
                                pmsBCL.DeleteBackup("Update company_rules set value='" & EncDec.EncryptData(strValid) & "' where id=1", strDatabaseType)
                            End If
                        End Using
                    End If
                    If File.Exists(strWindowPath) Then
                        File.Delete(strWindowPath)
                    End If
                    If IOFunction.SaveEncriptFile(strWindowPath, strValid) = False Then
                        df.Dispose()
                        MessageBox.Show("Sorry...! Database Settings not applied..Please Contact system administrator!", "Try again", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    df.Dispose()
                    ' A successful deactivation clears blnActiveLic. A failure in this block sets
                    ' it back to True, even though the database update has already been sent.
                    blnActiveLic = False
                    MessageBox.Show("Product De-Activated", "DalraBex Attendance Software", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    df.Dispose()
                    Try
                    Catch ex_sql As SqlException
                    End Try
                    MessageBox.Show("An exception of type " + ex.GetType().ToString() & "was encountered while inserting the data.")
                    MessageBox.Show("Product not De-Activated. Try Again...!", "Please contact support team", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    blnActiveLic = True
                    Exit Sub
                Finally
                End Try
            End If

            ' The old licence file is deleted first, so a failed save leaves no Lic.ini.
            If IO.File.Exists(strLicpath & "\Lic.ini") Then
                IO.File.Delete(strLicpath & "\Lic.ini")
            End If

            df.Dispose()
            ' strLic is saved encrypted. On success a second confirmation follows the one already
            ' shown inside the branch.
            If IOFunction.SaveEncriptFile(strLicpath & "\Lic.ini", strLic) = True Then
                If File.Exists(strAplPath & "Debug.txt") Then
                    MsgBox("ActivateSave1689-->" & strLic & "<")
                End If
                If btnAct.Text = "&Activate" Then
                    MessageBox.Show("Activate Successfully...!", "Record saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf btnAct.Text = "&De-Activate" Then
                    MessageBox.Show("De-Activate Successfully...!", "Record saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Error...! During License activation...!", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Catches failures anywhere above, including missing rows, failed number conversions
            ' and failed queries, and shows only the exception message.
            df.Dispose()
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Reads this computer's identity for the licence record, as the licence check reads it: the
    ''' operating system's name, version and computer name, the processor id, the MAC address, the
    ''' motherboard serial, the first disk's serial and the physical memory. An empty value (a blank
    ''' motherboard serial) becomes "NONE".
    ''' </summary>
    Private Sub DeviceInformation()
        ' A null or empty value becomes "NONE". The value is not trimmed here, so a value of only
        ' spaces is kept as it is.
        Dim NoneIfEmpty = Function(value As Object) If(Convert.ToString(value) = String.Empty, "NONE", Convert.ToString(value))
        ' When several objects are returned, each one overwrites the fields, so the last one wins.
        ' With none returned, the fields keep their earlier values.
        For Each oReturn As ManagementObject In New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem").Get()
            strOSName = NoneIfEmpty(oReturn("name"))
            strOSVersion = NoneIfEmpty(oReturn("version"))
            strSysName = NoneIfEmpty(oReturn("csname"))
        Next
        ' On a multi-processor machine the id of the last processor listed is kept.
        For Each oReturn As ManagementObject In New ManagementObjectSearcher("select * from Win32_Processor").Get()
            strProcessorSerial = NoneIfEmpty(oReturn("ProcessorId"))
        Next
        strMACSerial = NoneIfEmpty(GetMACAddress())
        For Each oReturn As ManagementObject In New ManagementObjectSearcher("select * from Win32_BaseBoard").Get()
            ' Only the motherboard serial is trimmed before the test, so a serial of only spaces
            ' also becomes "NONE".
            strMBSerial = If(Convert.ToString(oReturn("SerialNumber")).Trim = String.Empty, "NONE", Convert.ToString(oReturn("SerialNumber")))
        Next
        ' Only the first disk listed is used: Exit For stops after it.
        For Each oReturn As ManagementObject In New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive").Get()
            strHDSerial = NoneIfEmpty(oReturn("SerialNumber"))
            Exit For
        Next
        ' totalphysicalmemory is kept as text, a byte count, exactly as WMI reports it.
        For Each oReturn As ManagementObject In New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem").Get()
            strTotMemory = NoneIfEmpty(oReturn("totalphysicalmemory"))
        Next
    End Sub

End Class
