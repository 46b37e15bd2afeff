' A setup wizard that walks the user through a fixed chain of master-data screens: company,
' branch, department, designation, grade, shift, shift group, category and device. Each step
' embeds an existing edit form, built as a non-top-level child, in a panel on the single tab page
' that is shown. A set of Boolean flags records the current step, and each Next or Back branch
' clears one flag and sets its neighbour's. Next validates the current form, calls its save
' handler, then loads the next master's rows and builds the next form. Back rebuilds the previous
' step from freshly loaded rows without saving, and Finish on the device step saves, clears the
' global blnWizardOn and closes.
Imports BCLWeldaRo

Public Class frmWizard
    ''' <summary>
    ''' One embedded form per step. When a step is entered, any earlier instance of that step's form
    ''' is disposed and a new one is built, so these references are replaced on every visit.
    ''' </summary>
    Dim frmComapany As frm_Company
    Dim frmBranch As frm_BranchMaster
    Dim frmShift As frmShift_Master
    Dim frmShiftGrp As frmGroup_Assignment
    Dim frmEmpGroup As frm_CategoryMaster
    Dim frmDepartment As frm_CommonMaster
    Dim frmDesignation As frm_CommonMaster
    Dim frmGrade As frm_CommonMaster
    Dim frmDevice As frmDevice
    ''' <summary>
    ''' Shared scratch holder reused by every load; only its first table is handed to the embedded
    ''' form, and the next load overwrites it.
    ''' </summary>
    Dim objMasterDataSet As DataSet
    ''' <summary>
    ''' Step flags. The If/ElseIf chains in Next and Back test them in wizard order, so the first
    ''' true flag decides which branch runs.
    ''' </summary>
    Dim blnCompany, blnBranch, blnShift, blnShiftGrp, blnEmpGroup, blnDepartment As Boolean
    Dim blnDesignation, blnGrade, blnDevice As Boolean
    ''' <summary>
    ''' Passed to every data object, query and form constructor so all steps use the same database
    ''' type; defaults to "SQL" when the caller gives none.
    ''' </summary>
    Dim strDatabaseType As String

    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Starts the wizard on the company step. The company query is built without the trailing 1
    ''' that the other steps pass, and its object is disposed explicitly instead of through Using.
    ''' Back is disabled because company is the first step. Paint and Resize handlers are attached
    ''' here, so the custom border is drawn and redrawn after every size change.
    ''' </summary>
    Private Sub frmWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Clearing the tab collection and adding one page shows only the current step. The
            ' page objects remain members of the form, so later steps can add them back.
            TabControlWizard.TabPages.Clear()
            TabControlWizard.TabPages.Add(TabPage_company)
            Dim objMaster As New BCLCommonMaster(G_ConString, "COMPMST", strDatabaseType)
            objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
            objMaster.Dispose()
            objMaster = Nothing
            frmComapany = New frm_Company("MODIFY", , 1, objMasterDataSet.Tables(0), , strDatabaseType)
            ' A Form must have TopLevel set to False before it can be added to a panel's Controls;
            ' Windows Forms rejects a top-level control as a child.
            frmComapany.TopLevel = False
            frmComapany.Dock = DockStyle.Fill
            frmComapany.Show()
            pnl_Company.Controls.Add(frmComapany)
            blnCompany = True
            btn_back.Enabled = False
            AddHandler Me.Paint, AddressOf BorderPaint
            AddHandler Me.Resize, AddressOf Invalidate
        Catch ex As Exception
            ' A failed load is only reported. The wizard then has no current step flag set if the
            ' failure came before blnCompany was set.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Advances one step. Each branch follows the same order: validate with CheckControl and stay
    ''' put on False; call the current form's save handler, passing this button's sender and args;
    ''' dispose any stale form for the next step; clear the current flag; swap the visible tab; load
    ''' the next master's rows; embed the new form; set the next flag.
    ''' </summary>
    Private Sub btn_next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_next.Click
        Try
            If blnCompany = True Then
                ' CheckControl returning False leaves every flag and page unchanged, so the user
                ' stays on the company step to correct input.
                If frmComapany.CheckControl = False Then Exit Sub
                frmComapany.btn_Save_Click(sender, e)
                ' A branch form may already exist from an earlier Back/Next round trip, so it is
                ' disposed before a new one replaces it.
                If frmBranch IsNot Nothing Then frmBranch.Dispose()
                blnCompany = False
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Branch)
                ' Using disposes the data object even if GetMaster throws, which then jumps to the
                ' Catch with blnCompany already cleared.
                Using objMaster As New BCLCommonMaster(G_ConString, "BRANCH", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                frmBranch = New frm_BranchMaster("MODIFY", "", 1, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmBranch.TopLevel = False
                frmBranch.Dock = DockStyle.Fill
                frmBranch.Show()
                ' Clearing the panel first removes the previous, now disposed, instance so only
                ' the new form is hosted.
                pnl_Branch.Controls.Clear()
                pnl_Branch.Controls.Add(frmBranch)
                blnBranch = True
                ' Back becomes usable from the second step on; only the company step disables it.
                btn_back.Enabled = True
            ElseIf blnBranch = True Then
                If frmBranch.CheckControl = False Then Exit Sub
                frmBranch.btn_Save_Click(sender, e)
                If frmDepartment IsNot Nothing Then frmDepartment.Dispose()
                blnBranch = False
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Department)
                Using objMaster As New BCLCommonMaster(G_ConString, "DEPARTMENT", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                ' Department, designation and grade all reuse frm_CommonMaster. These three
                ' strings plus the numeric argument (1 here, 2 and 3 for the other two) are what
                ' distinguish the screens.
                Dim Text As String = "Department Master"
                Dim CaptionLabel As String = "Name"
                Dim msgLabel As String = "DEPARTMENT"
                frmDepartment = New frm_CommonMaster("MODIFY", Text, CaptionLabel, msgLabel, 1, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmDepartment.TopLevel = False
                frmDepartment.Dock = DockStyle.Fill
                frmDepartment.Show()
                pnl_Department.Controls.Clear()
                pnl_Department.Controls.Add(frmDepartment)
                blnDepartment = True

            ElseIf blnDepartment = True Then
                If frmDepartment.CheckControl = False Then Exit Sub
                frmDepartment.btn_Save_Click(sender, e)
                If frmDesignation IsNot Nothing Then frmDesignation.Dispose()
                blnDepartment = False
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Designation)
                Using objMaster As New BCLCommonMaster(G_ConString, "DESIGNATION", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                Dim Text As String = "Designation Master"
                Dim CaptionLabel As String = "Name"
                Dim msgLabel As String = "DESIGNATION"
                frmDesignation = New frm_CommonMaster("MODIFY", Text, CaptionLabel, msgLabel, 2, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmDesignation.TopLevel = False
                frmDesignation.Dock = DockStyle.Fill
                frmDesignation.Show()
                pnl_Designation.Controls.Clear()
                pnl_Designation.Controls.Add(frmDesignation)
                blnDesignation = True
            ElseIf blnDesignation = True Then
                If frmDesignation.CheckControl = False Then Exit Sub
                frmDesignation.btn_Save_Click(sender, e)
                If frmGrade IsNot Nothing Then frmGrade.Dispose()
                blnDesignation = False
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Grade)
                Using objMaster As New BCLCommonMaster(G_ConString, "GRADE", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                Dim Text As String = "Grade Master"
                Dim CaptionLabel As String = "Name"
                Dim msgLabel As String = "GRADE"
                frmGrade = New frm_CommonMaster("MODIFY", Text, CaptionLabel, msgLabel, 3, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmGrade.TopLevel = False
                frmGrade.Dock = DockStyle.Fill
                frmGrade.Show()
                pnl_Grade.Controls.Clear()
                pnl_Grade.Controls.Add(frmGrade)
                blnGrade = True
            ElseIf blnGrade = True Then
                If frmGrade.CheckControl = False Then Exit Sub
                frmGrade.btn_Save_Click(sender, e)
                If frmShift IsNot Nothing Then frmShift.Dispose()
                blnGrade = False
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Shift)
                Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTMASTER", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                ' The shift form takes the table before the numeric argument, unlike the master
                ' forms above.
                frmShift = New frmShift_Master("MODIFY", objMasterDataSet.Tables(0), 1, strDatabaseType)
                frmShift.TopLevel = False
                frmShift.Dock = DockStyle.Fill
                frmShift.Show()
                pnl_Shift.Controls.Clear()
                pnl_Shift.Controls.Add(frmShift)
                blnShift = True
            ElseIf blnShift = True Then
                If frmShift.CheckControl = False Then Exit Sub
                frmShift.btn_Save_Click(sender, e)
                If frmShiftGrp IsNot Nothing Then frmShiftGrp.Dispose()
                blnShift = False
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_shiftGroup)

                Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTGROUP", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                ' The shift-group form receives 0 where the other forms receive a nonzero number,
                ' plus a caption string.
                frmShiftGrp = New frmGroup_Assignment("MODIFY", objMasterDataSet.Tables(0), 0, "Group Details", strDatabaseType)
                frmShiftGrp.TopLevel = False
                frmShiftGrp.Dock = DockStyle.Fill
                frmShiftGrp.Show()
                pnl_ShiftGroup.Controls.Clear()
                pnl_ShiftGroup.Controls.Add(frmShiftGrp)
                blnShiftGrp = True

            ElseIf blnShiftGrp = True Then
                If frmShiftGrp.CheckControl = False Then Exit Sub
                frmShiftGrp.btn_Save_Click(sender, e)
                If frmEmpGroup IsNot Nothing Then frmEmpGroup.Dispose()
                blnShiftGrp = False
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_EmpGroup)

                Using objMaster As New BCLCommonMaster(G_ConString, "CATEGORY", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                frmEmpGroup = New frm_CategoryMaster("MODIFY", "", 1, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmEmpGroup.TopLevel = False
                frmEmpGroup.Dock = DockStyle.Fill
                frmEmpGroup.Show()
                pnl_EmpGroup.Controls.Clear()
                pnl_EmpGroup.Controls.Add(frmEmpGroup)
                blnEmpGroup = True
            ElseIf blnEmpGroup = True Then
                If frmEmpGroup.CheckControl = False Then Exit Sub
                frmEmpGroup.btn_Save_Click(sender, e)
                ' The device step is the only one loaded through BCLDevice and GetDevice rather
                ' than BCLCommonMaster.
                If frmDevice IsNot Nothing Then frmDevice.Dispose()
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Device)
                Using objBCLMaster As New BCLDevice(G_ConString, 0, strDatabaseType)
                    objMasterDataSet = objBCLMaster.GetDevice(strDatabaseType)
                End Using
                frmDevice = New frmDevice("MODIFY", 1, objMasterDataSet.Tables(0), strDatabaseType)
                frmDevice.TopLevel = False
                frmDevice.Dock = DockStyle.Fill
                frmDevice.Show()
                pnl_Device.Controls.Clear()
                pnl_Device.Controls.Add(frmDevice)
                blnEmpGroup = False
                ' The ampersand marks F as the Alt-key mnemonic. Back resets the caption to
                ' "&Next" when leaving this step.
                btn_next.Text = "&Finish"
                blnDevice = True
            ElseIf blnDevice = True Then
                If frmDevice.CheckControl = False Then Exit Sub
                ' The device form exposes its save handler as btnSave_Click, not btn_Save_Click
                ' like the other forms.
                frmDevice.btnSave_Click(sender, e)
                ' blnWizardOn is cleared both on a successful finish and in the Catch below, so
                ' any exception during Next also clears it while the form stays open.
                blnWizardOn = False
                blnDevice = False
                ' Close ends the dialog, and Dispose then releases this form; the embedded child
                ' forms are hosted as controls inside it.
                Close() : Dispose()
            End If
        Catch ex As Exception
            blnWizardOn = False
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Paint handler attached in Load. It draws a one-pixel DodgerBlue frame just inside the form's
    ''' edge and then forces a garbage collection on every paint.
    ''' </summary>
    Private Sub BorderPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim cntrl As Control = DirectCast(sender, Control)
        ' The handler reacts only when the sender is this form itself, identified by matching
        ' Name.
        If cntrl.Name = Name Then
            Using borderPen As New Pen(Color.DodgerBlue)
                ' DrawRectangle with a one-pixel pen covers width+1 by height+1 pixels, hence the
                ' minus one. A 400x300 form gets a frame from (0,0) to (399,299), fully inside the
                ' visible area.
                e.Graphics.DrawRectangle(borderPen, New Rectangle(0, 0, Width - 1, Height - 1))
            End Using
        End If
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Shadows Control.Invalidate with an event-handler signature so it can be attached to Resize.
    ''' It repaints the whole form so the border follows the new size instead of leaving stale
    ''' edges.
    ''' </summary>
    Private Sub Invalidate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MyBase.Invalidate()
    End Sub

    ''' <summary>
    ''' Standard Win32 values: WM_NCLBUTTONDOWN reports a left press in a window's non-client area,
    ''' and HT_CAPTION is the hit-test code for the title bar.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Int32 = &HA1
    Public Const HT_CAPTION As Int32 = &H2

    <Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    End Function

    <Runtime.InteropServices.DllImportAttribute("user32.dll")> _
    Public Shared Function ReleaseCapture() As Boolean
    End Function

    ''' <summary>
    ''' Despite its name, this handles pnl_Top. Releasing mouse capture and then sending a
    ''' caption-area press makes Windows start its own window-move loop, so dragging the top panel
    ''' moves the form.
    ''' </summary>
    Private Sub lbl_Header_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnl_Top.MouseDown
        ReleaseCapture()
        SendMessage(Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
    End Sub

    ''' <summary>
    ''' Moves back one step without calling CheckControl or any save handler, so edits on the
    ''' current step are dropped. The previous step's form is disposed and rebuilt from rows
    ''' reloaded from the database, showing what was last saved. No branch tests blnCompany, so on
    ''' the first step (where Back is disabled anyway) nothing happens.
    ''' </summary>
    Private Sub btn_back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_back.Click
        Try
            If blnBranch = True Then
                blnBranch = False
                If frmComapany IsNot Nothing Then frmComapany.Dispose()
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_company)
                ' Unlike Load, this company query passes the trailing 1 that the other steps use.
                Using objMaster As New BCLCommonMaster(G_ConString, "COMPMST", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                frmComapany = New frm_Company("MODIFY", "", 1, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmComapany.TopLevel = False
                frmComapany.Dock = DockStyle.Fill
                frmComapany.Show()
                pnl_Company.Controls.Clear()
                pnl_Company.Controls.Add(frmComapany)
                blnCompany = True
                ' Returning to the first step disables Back again, matching the state after Load.
                btn_back.Enabled = False
            ElseIf blnDepartment = True Then
                blnDepartment = False
                If frmBranch IsNot Nothing Then frmBranch.Dispose()
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Branch)
                Using objMaster As New BCLCommonMaster(G_ConString, "BRANCH", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                frmBranch = New frm_BranchMaster("MODIFY", "", 1, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmBranch.TopLevel = False
                frmBranch.Dock = DockStyle.Fill
                frmBranch.Show()
                pnl_Branch.Controls.Clear()
                pnl_Branch.Controls.Add(frmBranch)
                blnBranch = True
                btn_back.Enabled = True
            ElseIf blnDesignation = True Then
                ' From this branch onward, the current flag is cleared after the previous form is
                ' built, rather than before as in the two branches above.
                If frmDepartment IsNot Nothing Then frmDepartment.Dispose()
                blnDepartment = True
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Department)
                Using objMaster As New BCLCommonMaster(G_ConString, "DEPARTMENT", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                Dim Text As String = "Department Master"
                Dim CaptionLabel As String = "Name"
                Dim msgLabel As String = "DEPARTMENT"
                frmDepartment = New frm_CommonMaster("MODIFY", Text, CaptionLabel, msgLabel, 1, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmDepartment.TopLevel = False
                frmDepartment.Dock = DockStyle.Fill
                frmDepartment.Show()
                pnl_Department.Controls.Clear()
                pnl_Department.Controls.Add(frmDepartment)
                blnDesignation = False
            ElseIf blnGrade = True Then
                blnDesignation = True
                If frmDesignation IsNot Nothing Then frmDesignation.Dispose()
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Designation)
                Using objMaster As New BCLCommonMaster(G_ConString, "DESIGNATION", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                Dim Text As String = "Designation Master"
                Dim CaptionLabel As String = "Name"
                Dim msgLabel As String = "DESIGNATION"
                frmDesignation = New frm_CommonMaster("MODIFY", Text, CaptionLabel, msgLabel, 2, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmDesignation.TopLevel = False
                frmDesignation.Dock = DockStyle.Fill
                frmDesignation.Show()
                pnl_Designation.Controls.Clear()
                pnl_Designation.Controls.Add(frmDesignation)
                blnGrade = False
            ElseIf blnShift = True Then
                blnGrade = True
                If frmGrade IsNot Nothing Then frmGrade.Dispose()
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Grade)
                Using objMaster As New BCLCommonMaster(G_ConString, "GRADE", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                Dim Text As String = "Grade Master"
                Dim CaptionLabel As String = "Name"
                Dim msgLabel As String = "GRADE"
                frmGrade = New frm_CommonMaster("MODIFY", Text, CaptionLabel, msgLabel, 3, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmGrade.TopLevel = False
                frmGrade.Dock = DockStyle.Fill
                frmGrade.Show()
                pnl_Grade.Controls.Clear()
                pnl_Grade.Controls.Add(frmGrade)
                blnShift = False
            ElseIf blnShiftGrp = True Then
                blnShift = True
                If frmShift IsNot Nothing Then frmShift.Dispose()
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_Shift)

                Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTMASTER", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                frmShift = New frmShift_Master("MODIFY", objMasterDataSet.Tables(0), 1, strDatabaseType)
                frmShift.TopLevel = False
                frmShift.Dock = DockStyle.Fill
                frmShift.Show()
                pnl_Shift.Controls.Clear()
                pnl_Shift.Controls.Add(frmShift)
                blnShiftGrp = False
            ElseIf blnEmpGroup = True Then
                blnShiftGrp = True
                If frmShiftGrp IsNot Nothing Then frmShiftGrp.Dispose()
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_shiftGroup)

                Using objMaster As New BCLCommonMaster(G_ConString, "SHIFTGROUP", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                ' Caption "Group Detail" differs from the "Group Details" passed when this step is
                ' reached through Next.
                frmShiftGrp = New frmGroup_Assignment("MODIFY", objMasterDataSet.Tables(0), 0, "Group Detail", strDatabaseType)
                frmShiftGrp.TopLevel = False
                frmShiftGrp.Dock = DockStyle.Fill
                frmShiftGrp.Show()
                pnl_ShiftGroup.Controls.Clear()
                pnl_ShiftGroup.Controls.Add(frmShiftGrp)
                blnEmpGroup = False
            ElseIf blnDevice = True Then
                blnDevice = False
                ' Leaving the device step rebuilds the category form; the device form stays in its
                ' panel until the next Next disposes it.
                If frmEmpGroup IsNot Nothing Then frmEmpGroup.Dispose()
                TabControlWizard.TabPages.Clear()
                TabControlWizard.TabPages.Add(TabPage_EmpGroup)
                Using objMaster As New BCLCommonMaster(G_ConString, "CATEGORY", strDatabaseType, 1)
                    objMasterDataSet = objMaster.GetMaster(Nothing, strDatabaseType)
                End Using
                frmEmpGroup = New frm_CategoryMaster("MODIFY", "", 1, objMasterDataSet.Tables(0), "", strDatabaseType)
                frmEmpGroup.TopLevel = False
                frmEmpGroup.Dock = DockStyle.Fill
                frmEmpGroup.Show()
                pnl_EmpGroup.Controls.Clear()
                pnl_EmpGroup.Controls.Add(frmEmpGroup)
                blnEmpGroup = True
                blnDevice = False
                ' Leaving the last step restores the Next caption, since only the device step
                ' shows Finish.
                btn_next.Text = "&Next"
            End If
        Catch ex As Exception
            ' Errors are only reported. Flags keep whatever values were assigned before the
            ' failure, and blnWizardOn is not touched here.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
