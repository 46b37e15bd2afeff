Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Salary_Report_DubaiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As MyReport_New = New MyReport_New()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Salary_Report_DubaiDataTable"
            type.Attributes.Add(attribute2)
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
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class Salary_ReportDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnmonth_date As Global.System.Data.DataColumn
        
        Private columnemployee_id As Global.System.Data.DataColumn
        
        Private columntot_absent As Global.System.Data.DataColumn
        
        Private columntot_present As Global.System.Data.DataColumn
        
        Private columntot_leave As Global.System.Data.DataColumn
        
        Private columntot_holiday As Global.System.Data.DataColumn
        
        Private columntot_att_days As Global.System.Data.DataColumn
        
        Private columntot_weeklyoff As Global.System.Data.DataColumn
        
        Private columntot_ot As Global.System.Data.DataColumn
        
        Private columntot_minute As Global.System.Data.DataColumn
        
        Private columntotal_od As Global.System.Data.DataColumn
        
        Private columntot_hour As Global.System.Data.DataColumn
        
        Private columnpaid As Global.System.Data.DataColumn
        
        Private columnemployee_code As Global.System.Data.DataColumn
        
        Private columnEmployee_Name As Global.System.Data.DataColumn
        
        Private columnBranch As Global.System.Data.DataColumn
        
        Private columnDepartment As Global.System.Data.DataColumn
        
        Private columnDesignation As Global.System.Data.DataColumn
        
        Private columnalw_id As Global.System.Data.DataColumn
        
        Private columnalw_name As Global.System.Data.DataColumn
        
        Private columnalw_nature As Global.System.Data.DataColumn
        
        Private columnnature_id As Global.System.Data.DataColumn
        
        Private columnday_status As Global.System.Data.DataColumn
        
        Private columnMachine_No As Global.System.Data.DataColumn
        
        Private columnsno As Global.System.Data.DataColumn
        
        Private columnField_Name As Global.System.Data.DataColumn
        
        Private columnField_Value As Global.System.Data.DataColumn
        
        Private columnVBranch As Global.System.Data.DataColumn
        
        Private columnVDepartment As Global.System.Data.DataColumn
        
        Private columnVDesignation As Global.System.Data.DataColumn
        
        Private columnVMachine_No As Global.System.Data.DataColumn
        
        Private _columnEmployee_Code As Global.System.Data.DataColumn
        
        Private columnCompany_Name As Global.System.Data.DataColumn
        
        Private columnComp_Address As Global.System.Data.DataColumn
        
        Private columntotal_ot As Global.System.Data.DataColumn
        
        Private columncard_no As Global.System.Data.DataColumn
        
        Private columnfather_name As Global.System.Data.DataColumn
        
        Private columnI_II_half As Global.System.Data.DataColumn
        
        Private columnrow_num As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Salary_Report"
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
        Public ReadOnly Property tot_absentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_absent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_presentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_present
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_leaveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_leave
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_holidayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_holiday
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_att_daysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_att_days
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_weeklyoffColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_weeklyoff
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_otColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_ot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_minuteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_minute
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_odColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_od
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_hourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_hour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpaid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property employee_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemployee_code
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
        Public ReadOnly Property alw_natureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnalw_nature
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nature_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnature_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property day_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnday_status
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Machine_NoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachine_No
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property snoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Field_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnField_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Field_ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnField_Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VBranchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVBranch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDepartmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDepartment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VDesignationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVDesignation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VMachine_NoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVMachine_No
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _Employee_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me._columnEmployee_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Company_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompany_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Comp_AddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComp_Address
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_otColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_ot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property card_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncard_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property father_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfather_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property I_II_halfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnI_II_half
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property row_numColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrow_num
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As Salary_ReportRow
            Get
                Return CType(Me.Rows(index),Salary_ReportRow)
            End Get
        End Property
        
        Public Event Salary_ReportRowChanging As Salary_ReportRowChangeEventHandler
        
        Public Event Salary_ReportRowChanged As Salary_ReportRowChangeEventHandler
        
        Public Event Salary_ReportRowDeleting As Salary_ReportRowChangeEventHandler
        
        Public Event Salary_ReportRowDeleted As Salary_ReportRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSalary_ReportRow(ByVal row As Salary_ReportRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSalary_ReportRow( _
                    ByVal month_date As Date,  _
                    ByVal employee_id As Integer,  _
                    ByVal tot_absent As Decimal,  _
                    ByVal tot_present As Decimal,  _
                    ByVal tot_leave As Decimal,  _
                    ByVal tot_holiday As Decimal,  _
                    ByVal tot_att_days As Decimal,  _
                    ByVal tot_weeklyoff As Decimal,  _
                    ByVal tot_ot As Decimal,  _
                    ByVal tot_minute As Decimal,  _
                    ByVal total_od As Decimal,  _
                    ByVal tot_hour As String,  _
                    ByVal paid As Decimal,  _
                    ByVal employee_code As String,  _
                    ByVal Employee_Name As String,  _
                    ByVal Branch As String,  _
                    ByVal Department As String,  _
                    ByVal Designation As String,  _
                    ByVal alw_id As Integer,  _
                    ByVal alw_name As String,  _
                    ByVal alw_nature As String,  _
                    ByVal nature_id As Integer,  _
                    ByVal day_status As String,  _
                    ByVal Machine_No As String,  _
                    ByVal sno As Integer,  _
                    ByVal Field_Name As String,  _
                    ByVal Field_Value As String,  _
                    ByVal VBranch As String,  _
                    ByVal VDepartment As String,  _
                    ByVal VDesignation As String,  _
                    ByVal VMachine_No As String,  _
                    ByVal _Employee_Code As String,  _
                    ByVal Company_Name As String,  _
                    ByVal Comp_Address As String,  _
                    ByVal total_ot As Decimal,  _
                    ByVal card_no As String,  _
                    ByVal father_name As String,  _
                    ByVal I_II_half As String,  _
                    ByVal row_num As String) As Salary_ReportRow
            Dim rowSalary_ReportRow As Salary_ReportRow = CType(Me.NewRow,Salary_ReportRow)
            Dim columnValuesArray() As Object = New Object() {month_date, employee_id, tot_absent, tot_present, tot_leave, tot_holiday, tot_att_days, tot_weeklyoff, tot_ot, tot_minute, total_od, tot_hour, paid, employee_code, Employee_Name, Branch, Department, Designation, alw_id, alw_name, alw_nature, nature_id, day_status, Machine_No, sno, Field_Name, Field_Value, VBranch, VDepartment, VDesignation, VMachine_No, _Employee_Code, Company_Name, Comp_Address, total_ot, card_no, father_name, I_II_half, row_num}
            rowSalary_ReportRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSalary_ReportRow)
            Return rowSalary_ReportRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Salary_ReportDataTable = CType(MyBase.Clone,Salary_ReportDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Salary_ReportDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnmonth_date = MyBase.Columns("month_date")
            Me.columnemployee_id = MyBase.Columns("employee_id")
            Me.columntot_absent = MyBase.Columns("tot_absent")
            Me.columntot_present = MyBase.Columns("tot_present")
            Me.columntot_leave = MyBase.Columns("tot_leave")
            Me.columntot_holiday = MyBase.Columns("tot_holiday")
            Me.columntot_att_days = MyBase.Columns("tot_att_days")
            Me.columntot_weeklyoff = MyBase.Columns("tot_weeklyoff")
            Me.columntot_ot = MyBase.Columns("tot_ot")
            Me.columntot_minute = MyBase.Columns("tot_minute")
            Me.columntotal_od = MyBase.Columns("total_od")
            Me.columntot_hour = MyBase.Columns("tot_hour")
            Me.columnpaid = MyBase.Columns("paid")
            Me.columnemployee_code = MyBase.Columns("employee_code")
            Me.columnEmployee_Name = MyBase.Columns("Employee Name")
            Me.columnBranch = MyBase.Columns("Branch")
            Me.columnDepartment = MyBase.Columns("Department")
            Me.columnDesignation = MyBase.Columns("Designation")
            Me.columnalw_id = MyBase.Columns("alw_id")
            Me.columnalw_name = MyBase.Columns("alw_name")
            Me.columnalw_nature = MyBase.Columns("alw_nature")
            Me.columnnature_id = MyBase.Columns("nature_id")
            Me.columnday_status = MyBase.Columns("day_status")
            Me.columnMachine_No = MyBase.Columns("Machine No")
            Me.columnsno = MyBase.Columns("sno")
            Me.columnField_Name = MyBase.Columns("Field_Name")
            Me.columnField_Value = MyBase.Columns("Field_Value")
            Me.columnVBranch = MyBase.Columns("VBranch")
            Me.columnVDepartment = MyBase.Columns("VDepartment")
            Me.columnVDesignation = MyBase.Columns("VDesignation")
            Me.columnVMachine_No = MyBase.Columns("VMachine No")
            Me._columnEmployee_Code = MyBase.Columns("Employee Code")
            Me.columnCompany_Name = MyBase.Columns("Company Name")
            Me.columnComp_Address = MyBase.Columns("Comp_Address")
            Me.columntotal_ot = MyBase.Columns("total_ot")
            Me.columncard_no = MyBase.Columns("card_no")
            Me.columnfather_name = MyBase.Columns("father_name")
            Me.columnI_II_half = MyBase.Columns("I_II_half")
            Me.columnrow_num = MyBase.Columns("row_num")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnmonth_date = New Global.System.Data.DataColumn("month_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmonth_date)
            Me.columnemployee_id = New Global.System.Data.DataColumn("employee_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemployee_id)
            Me.columntot_absent = New Global.System.Data.DataColumn("tot_absent", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_absent)
            Me.columntot_present = New Global.System.Data.DataColumn("tot_present", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_present)
            Me.columntot_leave = New Global.System.Data.DataColumn("tot_leave", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_leave)
            Me.columntot_holiday = New Global.System.Data.DataColumn("tot_holiday", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_holiday)
            Me.columntot_att_days = New Global.System.Data.DataColumn("tot_att_days", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_att_days)
            Me.columntot_weeklyoff = New Global.System.Data.DataColumn("tot_weeklyoff", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_weeklyoff)
            Me.columntot_ot = New Global.System.Data.DataColumn("tot_ot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_ot)
            Me.columntot_minute = New Global.System.Data.DataColumn("tot_minute", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_minute)
            Me.columntotal_od = New Global.System.Data.DataColumn("total_od", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_od)
            Me.columntot_hour = New Global.System.Data.DataColumn("tot_hour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_hour)
            Me.columnpaid = New Global.System.Data.DataColumn("paid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpaid)
            Me.columnemployee_code = New Global.System.Data.DataColumn("employee_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemployee_code)
            Me.columnEmployee_Name = New Global.System.Data.DataColumn("Employee Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployee_Name)
            Me.columnBranch = New Global.System.Data.DataColumn("Branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch)
            Me.columnDepartment = New Global.System.Data.DataColumn("Department", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartment)
            Me.columnDesignation = New Global.System.Data.DataColumn("Designation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesignation)
            Me.columnalw_id = New Global.System.Data.DataColumn("alw_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnalw_id)
            Me.columnalw_name = New Global.System.Data.DataColumn("alw_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnalw_name)
            Me.columnalw_nature = New Global.System.Data.DataColumn("alw_nature", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnalw_nature)
            Me.columnnature_id = New Global.System.Data.DataColumn("nature_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnature_id)
            Me.columnday_status = New Global.System.Data.DataColumn("day_status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnday_status)
            Me.columnMachine_No = New Global.System.Data.DataColumn("Machine No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachine_No)
            Me.columnsno = New Global.System.Data.DataColumn("sno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsno)
            Me.columnField_Name = New Global.System.Data.DataColumn("Field_Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnField_Name)
            Me.columnField_Value = New Global.System.Data.DataColumn("Field_Value", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnField_Value)
            Me.columnVBranch = New Global.System.Data.DataColumn("VBranch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVBranch)
            Me.columnVDepartment = New Global.System.Data.DataColumn("VDepartment", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDepartment)
            Me.columnVDesignation = New Global.System.Data.DataColumn("VDesignation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVDesignation)
            Me.columnVMachine_No = New Global.System.Data.DataColumn("VMachine No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVMachine_No)
            Me._columnEmployee_Code = New Global.System.Data.DataColumn("Employee Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._columnEmployee_Code.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnEmployee_Code")
            Me._columnEmployee_Code.ExtendedProperties.Add("Generator_UserColumnName", "Employee Code")
            MyBase.Columns.Add(Me._columnEmployee_Code)
            Me.columnCompany_Name = New Global.System.Data.DataColumn("Company Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompany_Name)
            Me.columnComp_Address = New Global.System.Data.DataColumn("Comp_Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComp_Address)
            Me.columntotal_ot = New Global.System.Data.DataColumn("total_ot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_ot)
            Me.columncard_no = New Global.System.Data.DataColumn("card_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncard_no)
            Me.columnfather_name = New Global.System.Data.DataColumn("father_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfather_name)
            Me.columnI_II_half = New Global.System.Data.DataColumn("I_II_half", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnI_II_half)
            Me.columnrow_num = New Global.System.Data.DataColumn("row_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrow_num)
            Me.columntot_hour.ReadOnly = true
            Me.columntot_hour.MaxLength = 33
            Me.columnpaid.ReadOnly = true
            Me.columnemployee_code.AllowDBNull = false
            Me.columnemployee_code.MaxLength = 50
            Me.columnEmployee_Name.MaxLength = 101
            Me.columnBranch.AllowDBNull = false
            Me.columnBranch.MaxLength = 100
            Me.columnDepartment.AllowDBNull = false
            Me.columnDepartment.MaxLength = 100
            Me.columnDesignation.AllowDBNull = false
            Me.columnDesignation.MaxLength = 100
            Me.columnalw_nature.MaxLength = 20
            Me.columnday_status.MaxLength = 20
            Me.columnMachine_No.MaxLength = 50
            Me.columnField_Name.MaxLength = 50
            Me.columnField_Value.MaxLength = 300
            Me.columnVBranch.MaxLength = 100
            Me.columnVDepartment.MaxLength = 100
            Me.columnVDesignation.MaxLength = 100
            Me.columnVMachine_No.MaxLength = 50
            Me._columnEmployee_Code.MaxLength = 50
            Me.columnCompany_Name.MaxLength = 100
            Me.columnComp_Address.MaxLength = 500
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSalary_ReportRow() As Salary_ReportRow
            Return CType(Me.NewRow,Salary_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Salary_ReportRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Salary_ReportRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Salary_ReportRowChangedEvent) Is Nothing) Then
                RaiseEvent Salary_ReportRowChanged(Me, New Salary_ReportRowChangeEvent(CType(e.Row,Salary_ReportRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Salary_ReportRowChangingEvent) Is Nothing) Then
                RaiseEvent Salary_ReportRowChanging(Me, New Salary_ReportRowChangeEvent(CType(e.Row,Salary_ReportRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
