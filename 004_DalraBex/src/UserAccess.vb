''' <summary>
''' User rights. A user has the role of login_info.permission_id; role_restriction lists, per role
''' and screen, the controls the role may not use. A screen is named by its form id as text (the
''' numbers of frm_EmployeeMaster.Get_FormId, e.g. "17" for the employee master), "HOME" for the
''' home menu or the tag the screen passes (e.g. "DEVADMIN"). User id 1 is the administrator: the
''' callers skip this class for him.
''' </summary>
Public Class UserAccess

    Private ReadOnly intFormID As Integer
    Private ReadOnly intUserID As Integer
    Private ReadOnly strDbType As String

    Public Sub New(ByVal intFormID As Integer, ByVal intUserID As Integer, ByVal strDbType As String)
        Me.intFormID = intFormID
        Me.intUserID = intUserID
        Me.strDbType = strDbType
    End Sub

    Public Sub New(ByVal intUserID As Integer, ByVal strDbType As String)
        Me.New(0, intUserID, strDbType)
    End Sub

    ''' <summary>The names of the controls the role of intUser may not use on screen strFormTag.</summary>
    Private Function RestrictedControls(ByVal strFormTag As String, ByVal intUser As Integer) As List(Of String)
        Dim lstNames As New List(Of String)
        Dim dt As DataTable = GetTable("select r.control_name from role_restriction r inner join login_info l on l.permission_id = r.role_id where l.id = {0} and r.form_tag = {1}",
                                       G_ConString, strDbType, intUser, strFormTag)
        For Each dr As DataRow In dt.Rows
            lstNames.Add(dr("control_name").ToString.Trim)
        Next
        Return lstNames
    End Function

    Private Sub Restrict(ByVal parent As Control, ByVal strFormTag As String, ByVal intUser As Integer, ByVal blnHide As Boolean)
        For Each strName As String In RestrictedControls(strFormTag, intUser)
            For Each ctl As Control In parent.Controls.Find(strName, True)
                If blnHide Then
                    ctl.Visible = False
                Else
                    ctl.Enabled = False
                End If
            Next
        Next
    End Sub

    ''' <summary>Disables the controls of the screen of this form id that the user may not use.</summary>
    Public Sub ApplyRestriction(ByVal ctlScreen As Control)
        Restrict(ctlScreen, intFormID.ToString, intUserID, False)
    End Sub

    ''' <summary>Hides the buttons of the home menu that the user may not use.</summary>
    Public Sub CreateMenu(ByVal ctlHome As Control)
        Restrict(ctlHome, "HOME", intUserID, True)
    End Sub

    ''' <summary>Disables the controls of frm that the user may not use on the screen strFormTag.</summary>
    Public Sub UserVsForm_Restriction(ByVal frm As Control, ByVal strFormTag As String, ByVal intUser As Integer, ByVal strDatabaseType As String)
        Restrict(frm, strFormTag, intUser, False)
    End Sub

    ''' <summary>
    ''' Sets blnMasterCreationDisable: True when the user may not create records in the master of
    ''' intForm (its btn_New is restricted).
    ''' </summary>
    Public Sub Check_Master_Restriction(ByVal intForm As Integer, ByVal intUser As Integer)
        blnMasterCreationDisable = RestrictedControls(intForm.ToString, intUser).Contains("btn_New")
    End Sub

End Class
