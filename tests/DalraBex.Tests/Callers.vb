Imports CrystalDecisions.CrystalReports.Engine
Imports DalraBex

''' <summary>
''' Drives a report screen as a user does: shows it, sets it up, presses its Generate button and
''' takes what opens: the report viewer (its layout and rows are kept), a save dialog (answered with
''' the file given), the question whether to open the file (answered No), message boxes (kept and
''' answered OK); onOther may take any other window first.
''' </summary>
Public Module Callers

    Public Function Generate(ByVal frm As Form, ByVal setup As Action(Of Form), Optional ByVal strFile As String = Nothing, Optional ByVal intType As Integer = 1,
                             Optional ByVal strButton As String = "btn_Generate", Optional ByVal onOther As Func(Of Form, Boolean) = Nothing) As ReportViewerTests.Shown
        Dim res As New ReportViewerTests.Shown
        Dim seen As List(Of String) = Ui.Run(
            Sub()
                frm.Show()
                Application.DoEvents()
                setup(frm)
                If strButton IsNot Nothing Then Ui.Click(frm, strButton)
                If Not frm.IsDisposed Then frm.Close()
            End Sub,
            Function(f)
                If TypeOf f Is frmReportsViewer Then
                    Dim rd As ReportDocument = TryCast(ReportViewerTests.Viewer(f).ReportSource, ReportDocument)
                    If rd IsNot Nothing Then
                        res.Report = rd.GetType.Name
                        res.Text = ReportViewerTests.ReportText(rd)
                    End If
                    f.Close()
                    Return True
                End If
                If SaveAs(f, strFile, intType) Then Return True
                If onOther IsNot Nothing AndAlso onOther(f) Then Return True
                If f.Text.StartsWith("Record Exported") Then
                    Ui.Answer(f, "No")
                    Return True
                End If
                Return False
            End Function)
        res.Messages = seen.Where(Function(m) Not m.EndsWith(": frmReportsViewer") AndAlso Not m.EndsWith(": ") AndAlso Not m.StartsWith("Record Exported")).ToList
        Return res
    End Function

    ''' <summary>Answers a save dialog with strFile and file type intType (from 1); False when f is none.</summary>
    Public Function SaveAs(ByVal f As Form, ByVal strFile As String, ByVal intType As Integer) As Boolean
        If Not f.Controls.OfType(Of Button).Any(Function(b) b.Text = "Save") Then Return False
        Dim combos As List(Of ComboBox) = f.Controls.OfType(Of ComboBox).ToList
        If intType > 0 Then combos.First(Function(c) c.Items.Count > 0 AndAlso c.Text <> "").SelectedIndex = intType - 1
        combos.First(Function(c) c.Text = "" OrElse c.Items.Count = 0).Text = strFile
        f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
        Return True
    End Function

    ''' <summary>Ticks (1) or unticks (0) the rows of a grid whose column strColumn holds one of the values.</summary>
    Public Sub Tick(ByVal frm As Form, ByVal strGrid As String, ByVal strColumn As String, ByVal intValue As Integer, ByVal ParamArray values() As Object)
        Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, strGrid)
        For Each row As DataGridViewRow In grid.Rows
            If values.Length = 0 OrElse values.Any(Function(v) v.ToString = row.Cells(strColumn).Value.ToString) Then row.Cells("chk").Value = intValue
        Next
    End Sub

    ''' <summary>The values of column strColumn in the rows the grid shows.</summary>
    Public Function Shown(ByVal frm As Form, ByVal strGrid As String, ByVal strColumn As String) As String()
        Return Ui.Find(Of DataGridView)(frm, strGrid).Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(strColumn).Value.ToString).ToArray
    End Function

    Public Sub Check(ByVal frm As Form, ByVal strName As String, Optional ByVal blnValue As Boolean = True)
        Dim ctl As Control = Ui.Find(Of Control)(frm, strName)
        If TypeOf ctl Is RadioButton Then CType(ctl, RadioButton).Checked = blnValue Else CType(ctl, CheckBox).Checked = blnValue
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks the tick box of the row of grid strGrid whose column strColumn holds value, leaving it intValue.</summary>
    Public Sub Click(ByVal frm As Form, ByVal strGrid As String, ByVal strColumn As String, ByVal value As Object, ByVal intValue As Integer)
        Dim grid As DataGridView = Ui.Find(Of DataGridView)(frm, strGrid)
        Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(strColumn).Value.ToString = value.ToString)
        grid.CurrentCell = row.Cells("chk")
        row.Cells("chk").Value = intValue
        Application.DoEvents()
    End Sub

    ''' <summary>Brings the tab page holding ctl to the front, as a user does before using it.</summary>
    Public Sub ShowPageOf(ByVal ctl As Control)
        Dim page As Control = ctl
        While page IsNot Nothing AndAlso Not TypeOf page Is TabPage
            page = page.Parent
        End While
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        Application.DoEvents()
    End Sub

    ''' <summary>Picks the entry strText of a combo box.</summary>
    Public Sub Choose(ByVal frm As Form, ByVal strName As String, ByVal strText As String)
        Dim cbo As ComboBox = Ui.Find(Of ComboBox)(frm, strName)
        For i As Integer = 0 To cbo.Items.Count - 1
            If cbo.GetItemText(cbo.Items(i)) = strText Then cbo.SelectedIndex = i
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Types into the search box beside each clear button of the screen and presses the button;
    ''' returns "button=text left in the box" for each.
    ''' </summary>
    Public Function ClearSearches(ByVal frm As Form) As List(Of String)
        Dim lst As New List(Of String)
        Dim pairs As String(,) = {{"btn_Clear", "txt_Search"}, {"btn_ClearComp", "txt_SearchComp"}, {"btn_ClearBranch", "txt_SearchBranch"}, {"btn_ClarDept", "txt_SearchDept"},
            {"btn_ClearDesig", "txt_SearchDesig"}, {"btn_ClearGrade", "txt_SearchGrade"}, {"btn_ClearShiftGroup", "txt_SearchShiftGroup"}, {"btn_ClearShift", "txt_SearchShift"}}
        For i As Integer = 0 To pairs.GetUpperBound(0)
            For Each btn As Button In frm.Controls.Find(pairs(i, 0), True).OfType(Of Button)
                ShowPageOf(btn)
                Dim txt As Control = Ui.Find(Of Control)(frm, pairs(i, 1))
                txt.Text = "x"
                btn.PerformClick()
                Application.DoEvents()
                lst.Add(pairs(i, 0) & "=" & txt.Text)
            Next
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Uses the filters of a report screen: ticks every filter grid with its select-all box,
    ''' unticks department Sales21, ticks it again and picks branch South, unticks all departments,
    ''' and empties each search box with its clear button. Returns the employees 210x listed after
    ''' each of the first two steps, the department ticks after the third, then "button=text left".
    ''' </summary>
    Public Function UseFilters(ByVal frm As Form) As List(Of String)
        Dim lst As New List(Of String)
        For Each strAll As String In {"chk_AllComp", "chk_AllBranch", "chk_AllDept", "chk_AllDesig", "chk_AllGrade", "chk_AllShiftGroup", "chk_AllShift"}
            If frm.Controls.Find(strAll, True).Length = 0 Then Continue For
            Check(frm, strAll, False)
            Check(frm, strAll)
        Next
        Click(frm, "dgv_Department", "name", "Sales21", 0)
        lst.Add(Listed(frm))
        Click(frm, "dgv_Department", "name", "Sales21", 1)
        Choose(frm, "ddl_Branch", "South")
        lst.Add(Listed(frm))
        Check(frm, "chk_AllDept", False)
        lst.Add(String.Join(",", Shown(frm, "dgv_Department", "chk")))
        lst.AddRange(ClearSearches(frm))
        Return lst
    End Function

    Private Function Listed(ByVal frm As Form) As String
        Return String.Join(",", Shown(frm, "dgv_EmpList", "employee_id").Where(Function(id) id.StartsWith("210")))
    End Function
End Module
