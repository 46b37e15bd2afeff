Imports BCLWeldaRo
''' <summary>
''' One record of a master that BCLCommonMaster keeps by key: a name (its caption given by the
''' caller), a display name and remarks where its table holds them; the state and city masters also
''' take their country or state, the holiday master its holiday group and date, a report's set-up
''' its report group; the settings and templates other parts read take their columns (Fields); a
''' login (USER, kept through BCLUser) its password, type, e-mail and mobile number; a role what it
''' may not use. Opened by UserControlMain, by the user list, by the wizard (hosted in a page, which
''' calls CheckControl and btn_Save_Click) and by the employee master to create a designation,
''' grade, ... typed there.
''' </summary>
Public Class frm_CommonMaster
    Dim strMode As String
    Dim strHeader As String
    Dim strCaption As String
    Dim strMasterType As String
    Dim intMstId As Integer
    Dim Dt_SelectedRecord As DataTable
    Dim strNewName As String
    Dim strDbType As String
    Dim strParentKey As String
    Dim Dt_Parent As DataTable
    ''' <summary>True when the record intMstId is stored; a MODIFY of a record not yet stored adds it.</summary>
    Dim blnStored As Boolean
    Dim strIdCol As String
    Dim strNameCol As String
    ''' <summary>The text boxes of the key's other columns (Fields), by column.</summary>
    Dim dicFields As New Dictionary(Of String, TextBox)
    ''' <summary>ROLE: what the role may be kept from (UserAccess.RoleChoices), ticked in clb_Restriction.</summary>
    Dim Dt_Restriction As DataTable
    Dim clb_Restriction As CheckedListBox

    ''' <summary>The column holding a record's id.</summary>
    Friend Shared Function IdColumn(ByVal strKey As String) As String
        If strKey = "REPORTTEMPLATE" Then Return "ReportId"
        Return "id"
    End Function

    ''' <summary>
    ''' The column of a record's name and the key's other columns the form shows, each
    ''' "column|caption" (the name's caption empty: the one the caller gives).
    ''' </summary>
    Friend Shared Function Fields(ByVal strKey As String) As String()
        Select Case strKey
            Case "EMAILCONFIQ" : Return {"username|E-mail / User Name", "sender|Sender (SMTP or OUTLOOK2007)", "password|Password", "smtp_server|SMTP Server", "smtp_port|SMTP Port", "is_default|Default (YES or NO)"}
            Case "SMSAPI" : Return {"name|", "short_name|Short Name", "api|API Address", "recipient_field|Recipient Field", "message_field|Message Field"}
            Case "TEMPLATE" : Return {"template_details|Template", "mailheader|Message"}
            Case "TEMPLATE_MST" : Return {"mailheader|Template Name", "template_details|Memo Text"}
            Case "REPORTTEMPLATE" : Return {"Name|Template Name", "ReportTitle|Report Title"}
            Case "LEAVE_APPROVAL" : Return {"employee_code|Employee Code", "is_approved|Approved (A) or Rejected (R)"}
            Case "USER" : Return {"login_name|Login Name", "user_password|Password", "login_type|Type (admin or user)", "user_emailid|E-mail", "mobile_no|Mobile No"}
            Case Else : Return {"name|"}
        End Select
    End Function


    ''' <summary>
    ''' strMode NEW, MODIFY or VIEW; strMasterType the BCLCommonMaster key; intMst_Id and
    ''' Dt_Selected_Record the record to show (MODIFY, VIEW); strName the name a NEW record starts
    ''' with.
    ''' </summary>
    Public Sub New(ByVal strMode As String, ByVal strHeader As String, ByVal strCaption As String, ByVal strMasterType As String, Optional ByVal intMst_Id As Integer = 0, Optional ByVal Dt_Selected_Record As DataTable = Nothing, Optional ByVal strName As String = "", Optional ByVal strDatabaseType As String = "SQL")
        Me.strMode = strMode
        Me.strHeader = strHeader
        Me.strCaption = strCaption
        Me.strMasterType = strMasterType.Trim.ToUpper
        intMstId = intMst_Id
        Dt_SelectedRecord = Dt_Selected_Record
        strNewName = strName
        strDbType = strDatabaseType
        strIdCol = IdColumn(Me.strMasterType)
        strNameCol = Fields(Me.strMasterType)(0).Split("|"c)(0)
        InitializeComponent()
    End Sub

    Private Sub frm_CommonMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = strHeader
            lbl_Header.Text = strHeader
            lbl_Name.Text = strCaption
            ' The state and city masters hang under a country or state, a holiday under its group,
            ' a report's set-up under its report group.
            Select Case strMasterType
                Case "STATE"
                    strParentKey = "COUNTRY" : lbl_Parent.Text = "Country"
                Case "CITY"
                    strParentKey = "STATE" : lbl_Parent.Text = "State"
                Case "HOLIDAYMST"
                    strParentKey = "HOLIDAYGROUP" : lbl_Parent.Text = "Holiday Group"
                Case "REPORTCONFIGTRA"
                    strParentKey = "REPORTGROUPCONFIG" : lbl_Parent.Text = "Report Group"
            End Select
            Add_Fields()
            lbl_Parent.Visible = strParentKey IsNot Nothing
            ddl_Parent.Visible = strParentKey IsNot Nothing
            lbl_Date.Visible = (strMasterType = "HOLIDAYMST")
            dtp_Date.Visible = (strMasterType = "HOLIDAYMST")
            If strParentKey IsNot Nothing Then Fill_Parent()

            If strMode.ToUpper = "NEW" Then
                Clear_Control(Me)
                txt_Name.Text = strNewName
                dtp_Date.Value = Date.Today
            Else
                Fill_Data()
                If strMode.ToUpper = "VIEW" Then
                    Enable_False(Me)
                    btn_Save.Enabled = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Captions the name and puts a caption and text box for each other column of Fields below
    ''' the remarks; the display name and remarks show where the table holds them.
    ''' The name of an Email/SMS template and of a leave entry is not changed here.
    ''' </summary>
    Private Sub Add_Fields()
        Dim strFields() As String = Fields(strMasterType)
        If strFields(0).Split("|"c)(1) <> "" Then lbl_Name.Text = strFields(0).Split("|"c)(1)
        txt_Name.ReadOnly = (strMasterType = "TEMPLATE" Or strMasterType = "LEAVE_APPROVAL")
        Dim dtColumns As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, strMasterType, strDbType, intGlobalUserID)
            dtColumns = objMaster.GetNewMasterDS.Tables("Master_info")
        End Using
        lbl_DispName.Visible = dtColumns.Columns.Contains("disp_name")
        txt_DispName.Visible = lbl_DispName.Visible
        lbl_Remarks.Visible = dtColumns.Columns.Contains("remarks")
        txt_Remarks.Visible = lbl_Remarks.Visible
        If strMasterType = "ROLE" Then
            ' What the role may not use, kept where UserAccess reads it.
            Dt_Restriction = UserAccess.RoleChoices(intMstId, strDbType)
            clb_Restriction = New CheckedListBox With {.Name = "clb_Restriction", .Location = New Point(txt_Name.Left, txt_Remarks.Bottom + 8), .Size = New Size(txt_Name.Width, 300), .CheckOnClick = True}
            For Each dr As DataRow In Dt_Restriction.Rows
                clb_Restriction.Items.Add(dr("caption"), CBool(dr("held")))
            Next
            Controls.Add(New Label With {.Text = "May not use", .Location = New Point(lbl_Name.Left, clb_Restriction.Top + 2), .Size = lbl_Name.Size})
            Controls.Add(clb_Restriction)
            ClientSize = New Size(ClientSize.Width, clb_Restriction.Bottom + 8)
        End If
        If strFields.Length = 1 Then Exit Sub
        Dim intTop As Integer = txt_Remarks.Bottom + 8
        For i As Integer = 1 To strFields.Length - 1
            Dim strPart() As String = strFields(i).Split("|"c)
            Dim txt As New TextBox With {.Name = "txt_" & strPart(0), .Location = New Point(txt_Name.Left, intTop), .Width = txt_Name.Width, .UseSystemPasswordChar = strPart(0).EndsWith("password")}
            ' Addresses and texts take several lines.
            If {"api", "mailheader", "template_details"}.Contains(strPart(0)) Then
                txt.Multiline = True
                txt.Height = 50
            End If
            Controls.Add(New Label With {.Text = strPart(1), .Location = New Point(lbl_Name.Left, intTop + 2), .Size = lbl_Name.Size})
            Controls.Add(txt)
            dicFields(strPart(0)) = txt
            intTop = txt.Bottom + 8
        Next
        ClientSize = New Size(ClientSize.Width, intTop + 8)
    End Sub

    Private Sub Fill_Parent()
        Using objMaster As New BCLCommonMaster(G_ConString, strParentKey, strDbType, intGlobalUserID)
            Dt_Parent = objMaster.GetMaster(0, strDbType).Tables("Master_info")
        End Using
        ddl_Parent.SelectedIndex = -1
        ddl_Parent.Items.Clear()
        ddl_Parent.DropDownStyle = CustomComboBox.CustomDropDownStyle.DropDownList
        ddl_Parent.LoadingType = CustomComboBox.CaricamentoCombo.DataTable
        ddl_Parent.SourceDataString = New String() {"name", "id"}
        ddl_Parent.SourceDataTable = Dt_Parent
    End Sub

    ''' <summary>Shows record intMstId of the list the caller passed.</summary>
    Private Sub Fill_Data()
        blnStored = False
        If Dt_SelectedRecord Is Nothing Then Exit Sub
        Dim drRecord() As DataRow = Dt_SelectedRecord.Select(strIdCol & "=" & intMstId.ToString)
        If drRecord.Length = 0 Then Exit Sub
        blnStored = True
        Dim dr As DataRow = drRecord(0)
        txt_Name.Text = dr(strNameCol).ToString
        For Each kv As KeyValuePair(Of String, TextBox) In dicFields
            If dr.Table.Columns.Contains(kv.Key) Then kv.Value.Text = dr(kv.Key).ToString
        Next
        ' A login's password is stored encrypted: it is typed anew.
        If dicFields.ContainsKey("user_password") Then dicFields("user_password").Text = ""
        If dr.Table.Columns.Contains("disp_name") Then txt_DispName.Text = dr("disp_name").ToString
        If dr.Table.Columns.Contains("remarks") Then txt_Remarks.Text = dr("remarks").ToString
        If dr.Table.Columns.Contains("holiday_date") AndAlso Not IsDBNull(dr("holiday_date")) Then dtp_Date.Value = CDate(dr("holiday_date"))
        Dim strParentCol As String = If(dr.Table.Columns.Contains("parent_id"), "parent_id", "grp_id")
        If strParentKey IsNot Nothing AndAlso Dt_Parent IsNot Nothing AndAlso dr.Table.Columns.Contains(strParentCol) Then
            For Each drParent As DataRow In Dt_Parent.Select("id=" & Val(dr(strParentCol).ToString))
                ddl_Parent.Text = drParent("name").ToString
            Next
        End If
    End Sub

    ''' <summary>
    ''' True when the name is given (and the country, state or group where one is asked for) and
    ''' no other record of the master has it.
    ''' </summary>
    Public Function CheckControl() As Boolean
        If IsInvalidField(txt_Name, ep, lbl_Name.Text & " is Required !", "Require!") = False Then
            Return False
        End If
        If dicFields.ContainsKey("user_password") AndAlso IsInvalidField(dicFields("user_password"), ep, "Password is Required !", "Require!") = False Then
            Return False
        End If
        If txt_Name.ReadOnly Then Return True
        If strParentKey IsNot Nothing AndAlso ddl_Parent.SelectedItem Is Nothing Then
            MessageBox.Show(lbl_Parent.Text & " is Required !", "Require!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ddl_Parent.Focus()
            Return False
        End If
        Using objMaster As New BCLCommonMaster(G_ConString, strMasterType, strDbType, intGlobalUserID)
            If objMaster.IsAlreadyMasterName(txt_Name.Text.Trim, If(strMode.ToUpper = "NEW", 0, intMstId), 0, strDbType, Date.MinValue) Then
                MessageBox.Show(txt_Name.Text.Trim & " already exists.", "Duplicate " & lbl_Name.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                txt_Name.Focus()
                Return False
            End If
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Stores the record: NEW adds it under the next id, MODIFY writes it over record intMstId (or
    ''' adds it under that id when it is not stored yet, as the wizard's first run does).
    ''' </summary>
    Public Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If sender Is btn_Save AndAlso CheckControl() = False Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, strMasterType, strDbType, intGlobalUserID)
                Dim objDataSet As DataSet = objMaster.GetNewMasterDS
                Dim dt As DataTable = objDataSet.Tables("Master_info")
                Dim dr As DataRow = dt.NewRow
                Dim blnNew As Boolean = (strMode.ToUpper = "NEW")
                If blnStored Then
                    ' The record keeps what the form does not show (a leave entry its employee, leave and day).
                    Dim drOld As DataRow = Dt_SelectedRecord.Select(strIdCol & "=" & intMstId.ToString)(0)
                    For Each col As DataColumn In dt.Columns
                        If drOld.Table.Columns.Contains(col.ColumnName) Then dr(col) = drOld(col.ColumnName)
                    Next
                End If
                If blnNew Then intMstId = objMaster.GetMaxMasterID(strDbType)
                If dt.Columns.Contains(strIdCol) Then dr(strIdCol) = intMstId
                If dt.Columns.Contains(strNameCol) Then dr(strNameCol) = txt_Name.Text.Trim
                For Each kv As KeyValuePair(Of String, TextBox) In dicFields
                    dr(kv.Key) = If(kv.Value.Text.Trim = "", DBNull.Value, CObj(kv.Value.Text.Trim))
                Next
                If dt.Columns.Contains("disp_name") Then dr("disp_name") = txt_DispName.Text.Trim
                If dt.Columns.Contains("remarks") Then dr("remarks") = txt_Remarks.Text.Trim
                If dt.Columns.Contains("holiday_date") Then dr("holiday_date") = dtp_Date.Value.Date
                If strParentKey IsNot Nothing Then
                    dr(If(dt.Columns.Contains("parent_id"), "parent_id", "grp_id")) = CInt(ddl_Parent.SelectedItem.Col2)
                ElseIf dt.Columns.Contains("parent_id") Then
                    dr("parent_id") = 0
                End If
                dt.Rows.Add(dr)
                Dim blnSaved As Boolean
                If strMasterType = "USER" Then
                    ' A login is kept through BCLUser as frmCompList's AddUser keeps one, its password
                    ' as frmLogin compares it.
                    dr("user_password") = EncDec.EncryptData(dicFields("user_password").Text.Trim)
                    dt.TableName = "Users_info"
                    Using objUser As New BCLUser(G_ConString, strDbType)
                        blnSaved = If(blnNew Or Not blnStored, objUser.AddUser(objDataSet, strDbType), objUser.UpdateUser(objDataSet, strDbType))
                    End Using
                ElseIf blnNew Or Not blnStored Then
                    blnSaved = objMaster.AddMaster(objDataSet, strDbType)
                Else
                    blnSaved = objMaster.UpdateMaster(objDataSet, strDbType)
                End If
                If Not blnSaved Then Throw New Exception("Saving " & strHeader & " failed")
                If clb_Restriction IsNot Nothing Then
                    For i As Integer = 0 To Dt_Restriction.Rows.Count - 1
                        Dt_Restriction.Rows(i)("held") = clb_Restriction.GetItemChecked(i)
                    Next
                    UserAccess.SaveRole(intMstId, Dt_Restriction, strDbType)
                End If
                blnStored = True
                strMode = "MODIFY"
            End Using
            If Me.TopLevel Then
                MessageBox.Show(lbl_Name.Text & " " & txt_Name.Text.Trim & " saved.", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
            If sender IsNot btn_Save Then Throw
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

    Private Sub frm_CommonMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
