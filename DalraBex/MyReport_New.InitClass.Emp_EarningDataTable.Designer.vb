Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableEmp_Earning = CType(MyBase.Tables("Emp_Earning"),Emp_EarningDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmp_Earning) Is Nothing) Then
                Me.tableEmp_Earning.InitVars
            End If
        End If
        Me.tableEmp_Deduction = CType(MyBase.Tables("Emp_Deduction"),Emp_DeductionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmp_Deduction) Is Nothing) Then
                Me.tableEmp_Deduction.InitVars
            End If
        End If
        Me.tableEmp_Att_Summary = CType(MyBase.Tables("Emp_Att_Summary"),Emp_Att_SummaryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmp_Att_Summary) Is Nothing) Then
                Me.tableEmp_Att_Summary.InitVars
            End If
        End If
        Me.tableEmp_Info_PaySlip = CType(MyBase.Tables("Emp_Info_PaySlip"),Emp_Info_PaySlipDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmp_Info_PaySlip) Is Nothing) Then
                Me.tableEmp_Info_PaySlip.InitVars
            End If
        End If
        Me.tableCompany_Image = CType(MyBase.Tables("Company_Image"),Company_ImageDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCompany_Image) Is Nothing) Then
                Me.tableCompany_Image.InitVars
            End If
        End If
        Me.tableShift_Schedule = CType(MyBase.Tables("Shift_Schedule"),Shift_ScheduleDataTable)
        If (initTable = true) Then
            If (Not (Me.tableShift_Schedule) Is Nothing) Then
                Me.tableShift_Schedule.InitVars
            End If
        End If
        Me.tableEmp_Leave = CType(MyBase.Tables("Emp_Leave"),Emp_LeaveDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmp_Leave) Is Nothing) Then
                Me.tableEmp_Leave.InitVars
            End If
        End If
        Me.tableMaster = CType(MyBase.Tables("Master"),MasterDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMaster) Is Nothing) Then
                Me.tableMaster.InitVars
            End If
        End If
        Me.tableTimeLoss_Daily = CType(MyBase.Tables("TimeLoss_Daily"),TimeLoss_DailyDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimeLoss_Daily) Is Nothing) Then
                Me.tableTimeLoss_Daily.InitVars
            End If
        End If
        Me.tableTemplate = CType(MyBase.Tables("Template"),TemplateDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTemplate) Is Nothing) Then
                Me.tableTemplate.InitVars
            End If
        End If
        Me.tableEmp_Leave_Detail = CType(MyBase.Tables("Emp_Leave_Detail"),Emp_Leave_DetailDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEmp_Leave_Detail) Is Nothing) Then
                Me.tableEmp_Leave_Detail.InitVars
            End If
        End If
        Me.tableDt_Summery = CType(MyBase.Tables("Dt_Summery"),Dt_SummeryDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDt_Summery) Is Nothing) Then
                Me.tableDt_Summery.InitVars
            End If
        End If
        Me.tableDt_Late_Overstay = CType(MyBase.Tables("Dt_Late_Overstay"),Dt_Late_OverstayDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDt_Late_Overstay) Is Nothing) Then
                Me.tableDt_Late_Overstay.InitVars
            End If
        End If
        Me.tableDt_Percentage = CType(MyBase.Tables("Dt_Percentage"),Dt_PercentageDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDt_Percentage) Is Nothing) Then
                Me.tableDt_Percentage.InitVars
            End If
        End If
        Me.tableCommand = CType(MyBase.Tables("Command"),CommandDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCommand) Is Nothing) Then
                Me.tableCommand.InitVars
            End If
        End If
        Me.tableDaily_Attendance = CType(MyBase.Tables("Daily_Attendance"),Daily_AttendanceDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDaily_Attendance) Is Nothing) Then
                Me.tableDaily_Attendance.InitVars
            End If
        End If
        Me.tablePresent_Absent = CType(MyBase.Tables("Present_Absent"),Present_AbsentDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePresent_Absent) Is Nothing) Then
                Me.tablePresent_Absent.InitVars
            End If
        End If
        Me.tableSchedulerReport = CType(MyBase.Tables("SchedulerReport"),SchedulerReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSchedulerReport) Is Nothing) Then
                Me.tableSchedulerReport.InitVars
            End If
        End If
        Me.tableDt_Emp_Status = CType(MyBase.Tables("Dt_Emp_Status"),Dt_Emp_StatusDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDt_Emp_Status) Is Nothing) Then
                Me.tableDt_Emp_Status.InitVars
            End If
        End If
        Me.tableMonthly_Lunch = CType(MyBase.Tables("Monthly_Lunch"),Monthly_LunchDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMonthly_Lunch) Is Nothing) Then
                Me.tableMonthly_Lunch.InitVars
            End If
        End If
        Me.tableSalary_Report_Dubai = CType(MyBase.Tables("Salary_Report_Dubai"),Salary_Report_DubaiDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSalary_Report_Dubai) Is Nothing) Then
                Me.tableSalary_Report_Dubai.InitVars
            End If
        End If
        Me.tableSalary_Report = CType(MyBase.Tables("Salary_Report"),Salary_ReportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSalary_Report) Is Nothing) Then
                Me.tableSalary_Report.InitVars
            End If
        End If
        Me.tableIrregular = CType(MyBase.Tables("Irregular"),IrregularDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIrregular) Is Nothing) Then
                Me.tableIrregular.InitVars
            End If
        End If
        Me.tableRestorePunchRec = CType(MyBase.Tables("RestorePunchRec"),RestorePunchRecDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRestorePunchRec) Is Nothing) Then
                Me.tableRestorePunchRec.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "MyReport_New"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/MyReport_New.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableEmp_Earning = New Emp_EarningDataTable()
        MyBase.Tables.Add(Me.tableEmp_Earning)
        Me.tableEmp_Deduction = New Emp_DeductionDataTable()
        MyBase.Tables.Add(Me.tableEmp_Deduction)
        Me.tableEmp_Att_Summary = New Emp_Att_SummaryDataTable()
        MyBase.Tables.Add(Me.tableEmp_Att_Summary)
        Me.tableEmp_Info_PaySlip = New Emp_Info_PaySlipDataTable()
        MyBase.Tables.Add(Me.tableEmp_Info_PaySlip)
        Me.tableCompany_Image = New Company_ImageDataTable()
        MyBase.Tables.Add(Me.tableCompany_Image)
        Me.tableShift_Schedule = New Shift_ScheduleDataTable()
        MyBase.Tables.Add(Me.tableShift_Schedule)
        Me.tableEmp_Leave = New Emp_LeaveDataTable()
        MyBase.Tables.Add(Me.tableEmp_Leave)
        Me.tableMaster = New MasterDataTable()
        MyBase.Tables.Add(Me.tableMaster)
        Me.tableTimeLoss_Daily = New TimeLoss_DailyDataTable()
        MyBase.Tables.Add(Me.tableTimeLoss_Daily)
        Me.tableTemplate = New TemplateDataTable()
        MyBase.Tables.Add(Me.tableTemplate)
        Me.tableEmp_Leave_Detail = New Emp_Leave_DetailDataTable()
        MyBase.Tables.Add(Me.tableEmp_Leave_Detail)
        Me.tableDt_Summery = New Dt_SummeryDataTable()
        MyBase.Tables.Add(Me.tableDt_Summery)
        Me.tableDt_Late_Overstay = New Dt_Late_OverstayDataTable()
        MyBase.Tables.Add(Me.tableDt_Late_Overstay)
        Me.tableDt_Percentage = New Dt_PercentageDataTable()
        MyBase.Tables.Add(Me.tableDt_Percentage)
        Me.tableCommand = New CommandDataTable()
        MyBase.Tables.Add(Me.tableCommand)
        Me.tableDaily_Attendance = New Daily_AttendanceDataTable()
        MyBase.Tables.Add(Me.tableDaily_Attendance)
        Me.tablePresent_Absent = New Present_AbsentDataTable()
        MyBase.Tables.Add(Me.tablePresent_Absent)
        Me.tableSchedulerReport = New SchedulerReportDataTable()
        MyBase.Tables.Add(Me.tableSchedulerReport)
        Me.tableDt_Emp_Status = New Dt_Emp_StatusDataTable()
        MyBase.Tables.Add(Me.tableDt_Emp_Status)
        Me.tableMonthly_Lunch = New Monthly_LunchDataTable()
        MyBase.Tables.Add(Me.tableMonthly_Lunch)
        Me.tableSalary_Report_Dubai = New Salary_Report_DubaiDataTable()
        MyBase.Tables.Add(Me.tableSalary_Report_Dubai)
        Me.tableSalary_Report = New Salary_ReportDataTable()
        MyBase.Tables.Add(Me.tableSalary_Report)
        Me.tableIrregular = New IrregularDataTable()
        MyBase.Tables.Add(Me.tableIrregular)
        Me.tableRestorePunchRec = New RestorePunchRecDataTable()
        MyBase.Tables.Add(Me.tableRestorePunchRec)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEmp_Earning() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEmp_Deduction() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEmp_Att_Summary() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEmp_Info_PaySlip() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCompany_Image() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeShift_Schedule() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEmp_Leave() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeMaster() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTimeLoss_Daily() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTemplate() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeEmp_Leave_Detail() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDt_Summery() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDt_Late_Overstay() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDt_Percentage() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeCommand() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDaily_Attendance() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializePresent_Absent() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSchedulerReport() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeDt_Emp_Status() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeMonthly_Lunch() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSalary_Report_Dubai() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSalary_Report() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeIrregular() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRestorePunchRec() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As MyReport_New = New MyReport_New()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class Emp_EarningDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnmonth_date As Global.System.Data.DataColumn
        
        Private columnemployee_id As Global.System.Data.DataColumn
        
        Private columnalw_id As Global.System.Data.DataColumn
        
        Private columnalw_name As Global.System.Data.DataColumn
        
        Private columnrate As Global.System.Data.DataColumn
        
        Private columnpaid As Global.System.Data.DataColumn
        
        Private columnEmployee_Name As Global.System.Data.DataColumn
        
        Private columnBranch As Global.System.Data.DataColumn
        
        Private columnDepartment As Global.System.Data.DataColumn
        
        Private columnDesignation As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Emp_Earning"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property month_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmonth_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property employee_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemployee_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property alw_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnalw_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property alw_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnalw_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpaid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Employee_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployee_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BranchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBranch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepartmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepartment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DesignationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDesignation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As Emp_EarningRow
            Get
                Return CType(Me.Rows(index),Emp_EarningRow)
            End Get
        End Property
        
        Public Event Emp_EarningRowChanging As Emp_EarningRowChangeEventHandler
        
        Public Event Emp_EarningRowChanged As Emp_EarningRowChangeEventHandler
        
        Public Event Emp_EarningRowDeleting As Emp_EarningRowChangeEventHandler
        
        Public Event Emp_EarningRowDeleted As Emp_EarningRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddEmp_EarningRow(ByVal row As Emp_EarningRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddEmp_EarningRow(ByVal month_date As Date, ByVal employee_id As Integer, ByVal alw_id As Integer, ByVal alw_name As String, ByVal rate As Decimal, ByVal paid As Decimal, ByVal Employee_Name As String, ByVal Branch As String, ByVal Department As String, ByVal Designation As String) As Emp_EarningRow
            Dim rowEmp_EarningRow As Emp_EarningRow = CType(Me.NewRow,Emp_EarningRow)
            Dim columnValuesArray() As Object = New Object() {month_date, employee_id, alw_id, alw_name, rate, paid, Employee_Name, Branch, Department, Designation}
            rowEmp_EarningRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowEmp_EarningRow)
            Return rowEmp_EarningRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Emp_EarningDataTable = CType(MyBase.Clone,Emp_EarningDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Emp_EarningDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnmonth_date = Me.Columns("month_date")
            Me.columnemployee_id = Me.Columns("employee_id")
            Me.columnalw_id = Me.Columns("alw_id")
            Me.columnalw_name = Me.Columns("alw_name")
            Me.columnrate = Me.Columns("rate")
            Me.columnpaid = Me.Columns("paid")
            Me.columnEmployee_Name = Me.Columns("Employee Name")
            Me.columnBranch = Me.Columns("Branch")
            Me.columnDepartment = Me.Columns("Department")
            Me.columnDesignation = Me.Columns("Designation")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnmonth_date = New Global.System.Data.DataColumn("month_date", GetType(Global.System.DateTime), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmonth_date)
            Me.columnemployee_id = New Global.System.Data.DataColumn("employee_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemployee_id)
            Me.columnalw_id = New Global.System.Data.DataColumn("alw_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnalw_id)
            Me.columnalw_name = New Global.System.Data.DataColumn("alw_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnalw_name)
            Me.columnrate = New Global.System.Data.DataColumn("rate", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrate)
            Me.columnpaid = New Global.System.Data.DataColumn("paid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpaid)
            Me.columnEmployee_Name = New Global.System.Data.DataColumn("Employee Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployee_Name)
            Me.columnBranch = New Global.System.Data.DataColumn("Branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch)
            Me.columnDepartment = New Global.System.Data.DataColumn("Department", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartment)
            Me.columnDesignation = New Global.System.Data.DataColumn("Designation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesignation)
            Me.columnemployee_id.AllowDBNull = false
            Me.columnalw_id.ReadOnly = true
            Me.columnalw_name.ReadOnly = true
            Me.columnalw_name.MaxLength = 50
            Me.columnrate.ReadOnly = true
            Me.columnpaid.ReadOnly = true
            Me.columnEmployee_Name.MaxLength = 50
            Me.columnBranch.MaxLength = 100
            Me.columnDepartment.MaxLength = 100
            Me.columnDesignation.MaxLength = 100
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewEmp_EarningRow() As Emp_EarningRow
            Return CType(Me.NewRow,Emp_EarningRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Emp_EarningRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Emp_EarningRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Emp_EarningRowChangedEvent) Is Nothing) Then
                RaiseEvent Emp_EarningRowChanged(Me, New Emp_EarningRowChangeEvent(CType(e.Row,Emp_EarningRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Emp_EarningRowChangingEvent) Is Nothing) Then
                RaiseEvent Emp_EarningRowChanging(Me, New Emp_EarningRowChangeEvent(CType(e.Row,Emp_EarningRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Emp_EarningRowDeletedEvent) Is Nothing) Then
                RaiseEvent Emp_EarningRowDeleted(Me, New Emp_EarningRowChangeEvent(CType(e.Row,Emp_EarningRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Emp_EarningRowDeletingEvent) Is Nothing) Then
                RaiseEvent Emp_EarningRowDeleting(Me, New Emp_EarningRowChangeEvent(CType(e.Row,Emp_EarningRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveEmp_EarningRow(ByVal row As Emp_EarningRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
