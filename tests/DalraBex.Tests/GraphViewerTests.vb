Imports AxMSChart20Lib
Imports DalraBex
Imports Xunit

''' <summary>
''' frmGraphViewer: the home dashboard's charts (today's presence, the working status) by company
''' and branch, the chart type, and a chart of the caller's own query.
''' </summary>
<Collection("Database")>
Public Class GraphViewerTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        ReportStaff.Ensure(db)
    End Sub

    ''' <summary>The chart's columns as "label" each, and its type.</summary>
    Private Shared Function Chart(ByVal frm As Form) As String
        Dim ch As AxMSChart = Ui.Find(Of AxMSChart)(frm, "ChartShow")
        Dim lst As New List(Of String)
        For i As Short = 1 To ch.ColumnCount
            ch.Column = i
            lst.Add(ch.ColumnLabel)
        Next
        Return CInt(ch.chartType) & ":" & String.Join(",", lst)
    End Function

    <Fact>
    Public Sub HomeCharts_CountByCompanyAndBranch_InTheChosenType()
        db.Execute("delete from Tran_DeviceAttRec where Emp_id=2101 and Att_PunchRecDate>='2025-01-01'")
        db.Execute("insert into Tran_DeviceAttRec (Emp_id, Card_Number, Att_PunchRecDate, Punch_RawDate, Dev_Id, Punch_Tag, temperature) values (2101, '21001', getdate(), getdate(), '21', 'Device', 38.2)")
        Dim lst As New List(Of String)
        Callers.Generate(New frmGraphViewer("TODAY_PRESENT", "Today Present/Absent", True, True, "SQL"), Sub(frm)
                                                                                                             Callers.Choose(frm, "ddl_Company", "Report Works")
                                                                                                             lst.Add(Chart(frm))
                                                                                                             Callers.Choose(frm, "ddl_ChartType", "BAR Chart")
                                                                                                             lst.Add(Chart(frm))
                                                                                                         End Sub, strButton:=Nothing)
        Callers.Generate(New frmGraphViewer("WORKING_STATUS", "Total Employee Status", True, True, "SQL"), Sub(frm)
                                                                                                               Callers.Choose(frm, "ddl_Company", "Report Works")
                                                                                                               lst.Add(Chart(frm))
                                                                                                               Callers.Choose(frm, "ddl_Master_1", "South")
                                                                                                               lst.Add(Chart(frm))
                                                                                                           End Sub, strButton:=Nothing)
        ' An Oracle database gets the temperature chart in its own dialect.
        Callers.Generate(New frmGraphViewer("TEMPERATURE_STATUS", "Temperature Status", True, True, "ORACLE"), Sub(frm)
                                                                                                               Callers.Choose(frm, "ddl_Company", "Report Works")
                                                                                                               lst.Add(Chart(frm))
                                                                                                           End Sub, strButton:=Nothing)
        ' Other tests may add employees of company 21; Anil alone punched today.
        Dim intLive As Integer = CInt(db.Query("select count(*) from employees where comp_id=21 and left_date='1900-01-01'").Rows(0)(0))
        Dim intSouth As Integer = CInt(db.Query("select count(*) from employees where comp_id=21 and branch_id=22 and left_date='1900-01-01'").Rows(0)(0))
        Assert.Equal("14:Absent : " & (intLive - 1) & ",Leave : 0,On Duty : 0,Present : 1", lst(0))
        Assert.StartsWith("0:", lst(1))
        Assert.Equal("14:Left Employee : 0,Live Employee : " & intLive, lst(2))
        Assert.Equal("14:Left Employee : 0,Live Employee : " & intSouth, lst(3))
        Assert.Equal("14:AbNormal : 1,Normal : 0", lst(4))
    End Sub

    ''' <summary>Exit ends the viewer the home's chart buttons show with ShowDialog, and the window behind it works again.</summary>
    <Fact>
    Public Sub Exit_EndsTheDialogAndEnablesTheWindowBehind()
        Dim blnEnabled As Boolean
        Ui.Run(Sub()
                   Using main As Form = Ui.Open(New Form)
                       Call New frmGraphViewer("TODAY_PRESENT", "Today Present/Absent", True, True, "SQL").ShowDialog()
                       blnEnabled = main.Enabled
                   End Using
               End Sub,
               Function(f)
                   If Not TypeOf f Is frmGraphViewer Then Return False
                   ' No DoEvents after it: that would take the message that ends the dialog's loop.
                   Ui.Find(Of Button)(f, "btn_Exit").PerformClick()
                   Return True
               End Function)
        Assert.True(blnEnabled)
    End Sub

    ''' <summary>A chart of the caller's query (the home's branch wise employees) redraws on Refresh.</summary>
    <Fact>
    Public Sub QueryChart_ShowsTheQuerysRows()
        Dim lst As New List(Of String)
        Callers.Generate(New frmGraphViewer("select b.name as objName, count(*) as ObjCnt from employees a inner join branch_master b on a.branch_id=b.id where b.id in (21, 22) group by b.name", "Branch Wise Employee Details"),
                         Sub(frm)
                             lst.Add(Chart(frm))
                             db.Execute("update employees set branch_id=22 where employee_id=2103")
                             Ui.Click(frm, "btn_Refresh")
                             lst.Add(Chart(frm))
                             db.Execute("update employees set branch_id=21 where employee_id=2103")
                         End Sub, strButton:=Nothing)
        Assert.Equal({"14:North : 2,South : 1", "14:North : 1,South : 2"}, lst)
    End Sub
End Class
