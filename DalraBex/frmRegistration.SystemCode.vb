Imports System.Globalization
Imports System.Management

Partial Public Class frmRegistration
    Inherits System.Windows.Forms.Form

    ''' <summary>The value of strProperty of the first instance of WMI class strClass, "" when WMI gives none.</summary>
    Private Function WmiValue(ByVal strClass As String, ByVal strProperty As String) As String
        Try
            For Each wmi As ManagementObject In New ManagementObjectSearcher("select " & strProperty & " from " & strClass).Get()
                Return Convert.ToString(wmi(strProperty)).Trim
            Next
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Letters become the digital root of their place in the alphabet (A 0, B 1, ... I 8, J 9 gives 1,
    ''' S 18 gives 9), digits stay, other characters are left out: "UUID" gives 2283, "PROC" 6852,
    ''' "BIOS" 1859, the codes frmRegistration_Load reads the system id's type from.
    ''' </summary>
    Private Function ConvertAlphaToNumber(ByVal strText As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In strText.ToUpper
            If Char.IsDigit(c) Then
                sb.Append(c)
            ElseIf c >= "A"c And c <= "Z"c Then
                Dim intPlace As Integer = AscW(c) - AscW("A"c)
                sb.Append(IIf(intPlace = 0, 0, 1 + (intPlace - 1) Mod 9))
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' This computer's identity for the activation code, "type*number": the first of the computer's
    ''' UUID, processor id, BIOS serial and board serial that WMI gives, in digits. Where WMI gives
    ''' none, the computer's name stands as the board.
    ''' </summary>
    Private Function GetSystemCode() As String
        Dim strId As String = GetSystemCodeOld()
        Dim arrId() As String = strId.Split("*"c)
        Return arrId(0) & "*" & GetSerial(arrId(1), ConvertAlphaToNumber("DalraBex"))
    End Function

    ''' <summary>The identity as the earlier releases kept it: "type*id" with the id as WMI gives it.</summary>
    Private Function GetSystemCodeOld() As String
        Dim arrSources(,) As String = {{"UUID", "Win32_ComputerSystemProduct", "UUID"}, {"PROC", "Win32_Processor", "ProcessorId"},
                                       {"BIOS", "Win32_BIOS", "SerialNumber"}, {"BOARD", "Win32_BaseBoard", "SerialNumber"}}
        For i As Integer = 0 To arrSources.GetUpperBound(0)
            Dim strId As String = WmiValue(arrSources(i, 1), arrSources(i, 2))
            If ConvertAlphaToNumber(strId) <> "" Then Return arrSources(i, 0) & "*" & strId
        Next
        Return "BOARD*" & Environment.MachineName
    End Function

    ''' <summary>The number of system id strSysId (strProductCode, the product's number, is not part of it).</summary>
    Private Function GetSerial(ByVal strSysId As String, ByVal strProductCode As String) As String
        Return ConvertAlphaToNumber(strSysId)
    End Function

    ''' <summary>The fields marked * must be filled before activation.</summary>
    Private Function CheckControl() As Boolean
        ep.Clear()
        For Each txt As TextBox In New TextBox() {txtSerial, txtOrg, txtOrgEmail, txtOrgPhone, txtOrgAdd1, txtOrgPin, txtContPerson, txtContEmail, txtContMobile}
            If IsInvalidField(txt, ep, "Please fill in every field marked *.", "Require!") = False Then Return False
        Next
        For Each cbo As Control In New Control() {cboOrgCountry, cboOrgState, cboOrgCity}
            If cbo.Text.Trim = "" Then
                ep.SetError(cbo, "Please fill in every field marked *.")
                MessageBox.Show("Please fill in every field marked *.", "Require!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cbo.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>The popup intId of popup_setup (id, name, applied): frmRegistration_Load shows its help while applied.</summary>
    Private Function ShowPopup(ByVal intId As Integer, ByVal strDbType As String) As DataTable
        Return GetTable("select id, name, applied from popup_setup where id={0}", G_ConString, strDbType, intId)
    End Function

    ''' <summary>
    ''' Activates or de-activates a licence of the NEW category (F serials), which the licence server
    ''' keeps in MstProdCustDetailNew and TraRegDtlNew: the serial's limits come from the server, its
    ''' status and this computer's registration are written there, and then the local copies as
    ''' btnAct_Click writes them (company_rules id 1 for a Server, the system-folder copy, Lic.ini).
    ''' </summary>
    Private Sub ActDeAct_NewLic()
        Try
            df = New MyProgress
            df.show_data("Please Wait ...")
            Dim curTime As Date = CDate(GetTable("select getdate()", strConString, "SQL").Rows(0)(0))
            Dim dtSerial As DataTable = GetTable("select isnull(Valid_Emp,0) as Valid_Emp, isnull(Valid_Machine,0) as Valid_Machine from MstProdCustDetailNew where SerialNo={0}", strConString, "SQL", txtSerial.Text)
            If dtSerial.Rows.Count = 0 Then
                df.Dispose()
                MessageBox.Show("Invalid License Serial. Please try again...!", "Please enter valid serial", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            strSerial = txtSerial.Text
            strKey = txtKey.Text
            strConModeStatus = IIf(rbtServer.Checked, "Server", "Client")
            strActStatus = IIf(btnAct.Text = "&Activate", "A", "D")
            If strActStatus = "A" Then
                dtActivation = curTime
                dtValid = curTime.AddYears(1).AddDays(-1).Date.AddHours(23).AddMinutes(59).AddSeconds(59)
            End If
            strValidStatus = IIf(dtValid.Date < curTime.Date, "I", "V")
            intValid_Machine = CInt(dtSerial.Rows(0)("Valid_Machine"))
            intValid_Emp = CInt(dtSerial.Rows(0)("Valid_Emp"))
            DeviceInformation()
            Dim arySql As New ArrayList
            arySql.Add(New Object() {"update MstProdCustDetailNew set Status={0}, valid={1}, Con_Mode={2}, Organisation={3} where SerialNo={4}", strActStatus, strValidStatus, strConModeStatus, txtOrg.Text, strSerial})
            If strActStatus = "A" Then
                arySql.Add(New Object() {"delete from TraRegDtlNew where SerialNo={0}", strSerial})
                arySql.Add(New Object() {"insert into TraRegDtlNew (SerialNo, ActivationDt, ValidDt, SurrenderDt, Email, Phone, Address1, Address2, Country, State, City, Pincode, SysName, OsName, OsVersion, Processor, MacAddress, MotherBoard, HardDisk, Ram, ContPerson, ContEmail, ContMobile, Valid_Machine, Valid_Emp, Con_Mode) values ({0}, {1}, {2}, '01/01/1900', {3}, {4}, {5}, {6}, {7}, {8}, {9}, {10}, {11}, {12}, {13}, {14}, {15}, {16}, {17}, {18}, {19}, {20}, {21}, {22}, {23}, {24})",
                    strSerial, dtActivation, dtValid, txtOrgEmail.Text, txtOrgPhone.Text, txtOrgAdd1.Text, txtOrgAdd2.Text, cboOrgCountry.Text, cboOrgState.Text, cboOrgCity.Text, txtOrgPin.Text,
                    strSysName, strOSName, strOSVersion, strProcessorSerial, strMACSerial, strMBSerial, strHDSerial, strTotMemory, txtContPerson.Text, txtContEmail.Text, txtContMobile.Text, intValid_Machine, intValid_Emp, strConModeStatus})
            Else
                arySql.Add(New Object() {"update TraRegDtlNew set SurrenderDt={0}, Con_Mode={1} where SerialNo={2}", curTime, strConModeStatus, strSerial})
            End If
            ExecuteCommands(arySql, strConString, "SQL")
            strValid = strActStatus & "^" & dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & "^" & strValidStatus & "^" & intValid_Machine.ToString & "^" & intValid_Emp.ToString & "^" & strSerial & "^" & strConModeStatus
            strLic = String.Join("^", New String() {dtActivation.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture), dtValid.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture),
                stSurrDt.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture), strEdition, strSerial, strKey, txtOrg.Text, txtOrgEmail.Text, txtOrgPhone.Text, txtOrgAdd1.Text, txtOrgAdd2.Text,
                cboOrgCountry.Text, cboOrgState.Text, cboOrgCity.Text, txtOrgPin.Text, strSysName, strOSName, strOSVersion, strProcessorSerial, strMACSerial, strMBSerial, strHDSerial, strTotMemory,
                txtContPerson.Text, txtContEmail.Text, txtContMobile.Text, strActStatus, strValidStatus, intValid_Machine.ToString, intValid_Emp.ToString, strConModeStatus, strDatabaseType})
            If strConModeStatus = "Server" Then
                ExecuteCommand("update company_rules set " & IIf(strDatabaseType.ToUpper = "ACCESS", "value_data", "value") & "={0} where id=1", G_ConString, strDatabaseType, EncDec.EncryptData(strValid))
            End If
            df.Dispose()
            If IOFunction.SaveEncriptFile(strWindowPath, strValid) And IOFunction.SaveEncriptFile(strLicpath & "\Lic.ini", strLic) Then
                blnActiveLic = strActStatus = "A"
                MessageBox.Show(IIf(strActStatus = "A", "Activate Successfully...!", "De-Activate Successfully...!"), "Record saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Error...! During License activation...!", "Try again", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            df.Dispose()
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

End Class
