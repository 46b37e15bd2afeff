Imports BCLWeldaRo
''' <summary>
''' One company (company_detail, BCLCommonMaster key COMPMST). Opened from UserControlMain and as
''' the wizard's first page (MODIFY of company 1, which the wizard's first run adds).
''' </summary>
Public Class frm_Company
    Dim strMode As String
    Dim strHeader As String
    Dim intCompId As Integer
    Dim Dt_SelectedRecord As DataTable
    Dim strNewName As String
    Dim strDbType As String
    Dim blnStored As Boolean


    Public Sub New(ByVal strMode As String, Optional ByVal strHeader As String = "", Optional ByVal intMst_Id As Integer = 0, Optional ByVal Dt_Selected_Record As DataTable = Nothing, Optional ByVal strName As String = "", Optional ByVal strDatabaseType As String = "SQL")
        Me.strMode = strMode.ToUpper
        Me.strHeader = If(strHeader = "", "Company Master", strHeader)
        intCompId = intMst_Id
        Dt_SelectedRecord = Dt_Selected_Record
        strNewName = strName
        strDbType = strDatabaseType
        InitializeComponent()
    End Sub

    Private Sub frm_Company_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = strHeader
            lbl_Header.Text = strHeader
            If strMode = "NEW" Then
                Clear_Control(Me)
                txt_CompName.Text = strNewName
            Else
                Fill_Data()
                If strMode = "VIEW" Then
                    Enable_False(Me)
                    btn_Save.Enabled = False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Fill_Data()
        blnStored = False
        If Dt_SelectedRecord Is Nothing Then Exit Sub
        Dim drRecord() As DataRow = Dt_SelectedRecord.Select("id=" & intCompId.ToString)
        If drRecord.Length = 0 Then Exit Sub
        blnStored = True
        Dim dr As DataRow = drRecord(0)
        txt_CompCode.Text = dr("code").ToString
        txt_CompName.Text = dr("company_nm").ToString
        txt_Address1.Text = dr("addressL1").ToString
        txt_Address2.Text = dr("addressL2").ToString
        txt_Country.Text = dr("country_nm").ToString
        txt_State.Text = dr("state_nm").ToString
        txt_City.Text = dr("city_nm").ToString
        txt_Pin.Text = dr("pin_code").ToString
        txt_Phone.Text = dr("phone_no").ToString
        txt_Email.Text = dr("email_id").ToString
        txt_web.Text = dr("website").ToString
        txt_TinNo.Text = dr("tin_no").ToString
        txt_PanNo.Text = dr("pan_no").ToString
    End Sub

    ''' <summary>True when code, name and address are given and no other company has the name.</summary>
    Public Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
        If IsInvalidField(txt_CompCode, ep, "Company Code is Required !", "Require!") = False Then
            Return False
        ElseIf IsInvalidField(txt_CompName, ep, "Company Name is Required !", "Require!") = False Then
            Return False
        ElseIf IsInvalidField(txt_Address1, ep, "Address is Required!", "Require!") = False Then
            Return False
        End If
        Using objMaster As New BCLCommonMaster(G_ConString, "COMPMST", strDbType, intGlobalUserID)
            If objMaster.IsAlreadyMasterName(txt_CompName.Text.Trim, If(strMode = "NEW", 0, intCompId), 0, strDbType, Date.MinValue) Then
                MessageBox.Show("Please Check Company Name....", "Duplicate Company Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txt_CompName.Focus()
                Return False
            End If
        End Using
        Return True
    End Function

    Public Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If sender Is btn_Save AndAlso CheckControl() = False Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "COMPMST", strDbType, intGlobalUserID)
                Dim objDataSet As DataSet = objMaster.GetNewMasterDS
                Dim dr As DataRow = objDataSet.Tables("Master_info").NewRow
                If strMode = "NEW" Then intCompId = objMaster.GetMaxMasterID(strDbType)
                dr("id") = intCompId
                dr("code") = txt_CompCode.Text.Trim
                dr("company_nm") = txt_CompName.Text.Trim
                dr("addressL1") = txt_Address1.Text.Trim
                dr("addressL2") = txt_Address2.Text.Trim
                dr("country_nm") = txt_Country.Text.Trim
                dr("state_nm") = txt_State.Text.Trim
                dr("city_nm") = txt_City.Text.Trim
                dr("pin_code") = txt_Pin.Text.Trim
                dr("phone_no") = txt_Phone.Text.Trim
                dr("email_id") = txt_Email.Text.Trim
                dr("website") = txt_web.Text.Trim
                dr("tin_no") = txt_TinNo.Text.Trim
                dr("pan_no") = txt_PanNo.Text.Trim
                dr("user_id") = intGlobalUserID
                objDataSet.Tables("Master_info").Rows.Add(dr)
                Dim blnSaved As Boolean
                If strMode = "NEW" Or Not blnStored Then
                    blnSaved = objMaster.AddMaster(objDataSet, strDbType)
                Else
                    blnSaved = objMaster.UpdateMaster(objDataSet, strDbType)
                End If
                If Not blnSaved Then Throw New Exception("Saving the company failed")
                blnStored = True
                strMode = "MODIFY"
            End Using
            If Me.TopLevel Then
                MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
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
End Class
