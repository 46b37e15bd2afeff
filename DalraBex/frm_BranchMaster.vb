Imports BCLWeldaRo
''' <summary>
''' One branch (branch_master, BCLCommonMaster key BRANCH), with the prefix, suffix, width and
''' pad character the employee master builds new employee codes from. Opened from UserControlMain
''' and as the wizard's branch page (MODIFY of branch 1, which the wizard's first run adds).
''' </summary>
Public Class frm_BranchMaster
    Dim strMode As String
    Dim strHeader As String
    Dim intBranchId As Integer
    Dim Dt_SelectedRecord As DataTable
    Dim strNewName As String
    Dim strDbType As String
    Dim blnStored As Boolean


    Public Sub New(ByVal strMode As String, Optional ByVal strHeader As String = "", Optional ByVal intMst_Id As Integer = 0, Optional ByVal Dt_Selected_Record As DataTable = Nothing, Optional ByVal strName As String = "", Optional ByVal strDatabaseType As String = "SQL")
        Me.strMode = strMode.ToUpper
        Me.strHeader = If(strHeader = "", "Branch Master", strHeader)
        intBranchId = intMst_Id
        Dt_SelectedRecord = Dt_Selected_Record
        strNewName = strName
        strDbType = strDatabaseType
        InitializeComponent()
    End Sub

    Private Sub frm_BranchMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = strHeader
            lbl_Header.Text = strHeader
            txt_StartNo.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INTEGER_ONLY
            txt_Width.InputType = CustomTextBox.CustomTextBox.KTB_INPUTTYPES_SETTINGS.KTB_INTEGER_ONLY
            If strMode = "NEW" Then
                Clear_Control(Me)
                txt_BranchName.Text = strNewName
                txt_PadChar.Text = "0"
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
        Dim drRecord() As DataRow = Dt_SelectedRecord.Select("id=" & intBranchId.ToString)
        If drRecord.Length = 0 Then Exit Sub
        blnStored = True
        Dim dr As DataRow = drRecord(0)
        txt_BranchName.Text = dr("name").ToString
        txt_Address1.Text = dr("addressL1").ToString
        txt_Address2.Text = dr("addressL2").ToString
        txt_Pin.Text = dr("pin_code").ToString
        txt_Phone.Text = dr("branch_phoneno").ToString
        txt_Mobile.Text = dr("branch_mobileno").ToString
        txt_Email.Text = dr("branch_email").ToString
        txt_Remarks.Text = dr("remarks").ToString
        txt_Prefix.Text = dr("prefix").ToString
        txt_Suffix.Text = dr("suffix").ToString
        txt_StartNo.Text = dr("start_no").ToString
        txt_Width.Text = dr("numeric_width").ToString
        txt_PadChar.Text = dr("pad_char").ToString
    End Sub

    ''' <summary>True when the name is given and no other branch has it.</summary>
    Public Function CheckControl() As Boolean
        ep.BlinkStyle = ErrorBlinkStyle.AlwaysBlink
        If IsInvalidField(txt_BranchName, ep, "Branch Name is Required !", "Require!") = False Then
            Return False
        End If
        Using objMaster As New BCLCommonMaster(G_ConString, "BRANCH", strDbType, intGlobalUserID)
            If objMaster.IsAlreadyMasterName(txt_BranchName.Text.Trim, If(strMode = "NEW", 0, intBranchId), 0, strDbType, Date.MinValue) Then
                MessageBox.Show("Please Check Branch Name....", "Duplicate Branch Name", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txt_BranchName.Focus()
                Return False
            End If
        End Using
        Return True
    End Function

    Public Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            If sender Is btn_Save AndAlso CheckControl() = False Then Exit Sub
            Using objMaster As New BCLCommonMaster(G_ConString, "BRANCH", strDbType, intGlobalUserID)
                Dim objDataSet As DataSet = objMaster.GetNewMasterDS
                Dim dr As DataRow = objDataSet.Tables("Master_info").NewRow
                If strMode = "NEW" Then intBranchId = objMaster.GetMaxMasterID(strDbType)
                dr("id") = intBranchId
                dr("name") = txt_BranchName.Text.Trim
                dr("addressL1") = txt_Address1.Text.Trim
                dr("addressL2") = txt_Address2.Text.Trim
                dr("pin_code") = txt_Pin.Text.Trim
                dr("branch_phoneno") = txt_Phone.Text.Trim
                dr("branch_mobileno") = txt_Mobile.Text.Trim
                dr("branch_email") = txt_Email.Text.Trim
                dr("remarks") = txt_Remarks.Text.Trim
                dr("prefix") = txt_Prefix.Text.Trim
                dr("suffix") = txt_Suffix.Text.Trim
                dr("start_no") = CInt(Val(txt_StartNo.Text))
                dr("numeric_width") = CInt(Val(txt_Width.Text))
                dr("pad_char") = If(txt_PadChar.Text = "", "0", txt_PadChar.Text)
                objDataSet.Tables("Master_info").Rows.Add(dr)
                Dim blnSaved As Boolean
                If strMode = "NEW" Or Not blnStored Then
                    blnSaved = objMaster.AddMaster(objDataSet, strDbType)
                Else
                    blnSaved = objMaster.UpdateMaster(objDataSet, strDbType)
                End If
                If Not blnSaved Then Throw New Exception("Saving the branch failed")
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
