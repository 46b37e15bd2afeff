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

    ''' <summary>
    ''' What a role can be kept from, as the role master offers it: the entries of the home menu and
    ''' the buttons of the screens TimeMain opens under a restriction number (form_tag,
    ''' control_name, caption), held True where role intRole is kept from it.
    ''' </summary>
    Public Shared Function RoleChoices(ByVal intRole As Integer, ByVal strDbType As String) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("form_tag") : dt.Columns.Add("control_name") : dt.Columns.Add("caption") : dt.Columns.Add("held", GetType(Boolean))
        Dim strTags() As String = {"HOME", "17", "28", "34", "23", "29", "50"}
        Dim strScreens() As String = {"Home", "Employee Master", "Device Master", "Masters", "Daily Attendance Log", "Attendance Process", "Daily Attendance Report"}
        Dim screens() As Control = {New UserControl_Home, New UserControlMain("EMPMST", ""), New UserControlMain("DEVICE", ""), New UserControlMain("", ""),
                                    New UserControl_Attendance("PUNCH_DAILY", ""), New UserControl_Attendance("CALCULATE_DAYS", ""), New frm_ReportCaller_Daily("DAILY", "", 0, strDbType)}
        Dim dtHeld As DataTable = GetTable("select form_tag,control_name from role_restriction where role_id={0}", G_ConString, strDbType, intRole)
        For i As Integer = 0 To screens.Length - 1
            AddChoices(dt, dtHeld, screens(i), strTags(i), strScreens(i))
            screens(i).Dispose()
        Next
        Return dt
    End Function

    ''' <summary>The buttons of parent that show a text, but Exit and the home menu's designer leftovers (ButtonNN).</summary>
    Private Shared Sub AddChoices(ByVal dt As DataTable, ByVal dtHeld As DataTable, ByVal parent As Control, ByVal strTag As String, ByVal strScreen As String)
        For Each ctl As Control In parent.Controls
            If TypeOf ctl Is Button AndAlso ctl.Text <> "" AndAlso ctl.Name.StartsWith("btn") AndAlso ctl.Name <> "btn_Exit" Then
                Dim blnHeld As Boolean = dtHeld.Select("form_tag='" & strTag & "' and control_name='" & ctl.Name & "'").Length > 0
                dt.Rows.Add(strTag, ctl.Name, strScreen & ": " & ctl.Text.Replace("&", "").Trim, blnHeld)
            End If
            AddChoices(dt, dtHeld, ctl, strTag, strScreen)
        Next
    End Sub

    ''' <summary>Keeps role intRole from the choices of dtChoices (RoleChoices) held, and from nothing else.</summary>
    Public Shared Sub SaveRole(ByVal intRole As Integer, ByVal dtChoices As DataTable, ByVal strDbType As String)
        Dim lstCommands As New List(Of Object) From {New Object() {"delete from role_restriction where role_id={0}", intRole}}
        For Each dr As DataRow In dtChoices.Select("held=True")
            lstCommands.Add(New Object() {"insert into role_restriction (role_id,form_tag,control_name) values ({0},{1},{2})", intRole, dr("form_tag"), dr("control_name")})
        Next
        ExecuteCommands(lstCommands, G_ConString, strDbType)
    End Sub

End Class
