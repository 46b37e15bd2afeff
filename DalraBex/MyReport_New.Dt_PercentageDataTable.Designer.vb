Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Dt_Late_OverstayDataTable
        Inherits Global.System.Data.DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
            attribute2.FixedValue = "Dt_Late_OverstayDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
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
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Dt_PercentageDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnemployee_id As Global.System.Data.DataColumn
        
        Private columnEmployee_Code As Global.System.Data.DataColumn
        
        Private columnCard_no As Global.System.Data.DataColumn
        
        Private columnEmployee_Name As Global.System.Data.DataColumn
        
        Private columnBranch As Global.System.Data.DataColumn
        
        Private columnDepartment As Global.System.Data.DataColumn
        
        Private columnDesignation As Global.System.Data.DataColumn
        
        Private columnMachine_No As Global.System.Data.DataColumn
        
        Private columnCompany_Name As Global.System.Data.DataColumn
        
        Private columntot_present As Global.System.Data.DataColumn
        
        Private columnpresnt_per As Global.System.Data.DataColumn
        
        Private columntot_absent As Global.System.Data.DataColumn
        
        Private columnabsnt_per As Global.System.Data.DataColumn
        
        Private columntot_leave As Global.System.Data.DataColumn
        
        Private columnleave_per As Global.System.Data.DataColumn
        
        Private columntot_holiday As Global.System.Data.DataColumn
        
        Private columnholiday_per As Global.System.Data.DataColumn
        
        Private columntot_weeklyoff As Global.System.Data.DataColumn
        
        Private columnweeklyoff_per As Global.System.Data.DataColumn
        
        Private columntot_ot As Global.System.Data.DataColumn
        
        Private columntotal_od As Global.System.Data.DataColumn
        
        Private columnOd_per As Global.System.Data.DataColumn
        
        Private columntot_att_days As Global.System.Data.DataColumn
        
        Private columntotalDay_per As Global.System.Data.DataColumn
        
        Private columntot_hour As Global.System.Data.DataColumn
        
        Private columntotal_emp As Global.System.Data.DataColumn
        
        Private columnShift As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Dt_Percentage"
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
        Public ReadOnly Property employee_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemployee_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Employee_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployee_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Card_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCard_no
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
        Public ReadOnly Property Machine_NoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachine_No
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Company_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompany_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_presentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_present
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property presnt_perColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpresnt_per
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_absentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_absent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property absnt_perColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnabsnt_per
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_leaveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_leave
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property leave_perColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnleave_per
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_holidayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_holiday
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property holiday_perColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnholiday_per
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_weeklyoffColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_weeklyoff
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property weeklyoff_perColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnweeklyoff_per
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_otColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_ot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_odColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_od
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Od_perColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOd_per
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_att_daysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_att_days
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property totalDay_perColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotalDay_per
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_hourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_hour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_empColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_emp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShiftColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShift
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As Dt_PercentageRow
            Get
                Return CType(Me.Rows(index),Dt_PercentageRow)
            End Get
        End Property
        
        Public Event Dt_PercentageRowChanging As Dt_PercentageRowChangeEventHandler
        
        Public Event Dt_PercentageRowChanged As Dt_PercentageRowChangeEventHandler
        
        Public Event Dt_PercentageRowDeleting As Dt_PercentageRowChangeEventHandler
        
        Public Event Dt_PercentageRowDeleted As Dt_PercentageRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddDt_PercentageRow(ByVal row As Dt_PercentageRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddDt_PercentageRow( _
                    ByVal employee_id As Integer,  _
                    ByVal Employee_Code As String,  _
                    ByVal Card_no As Integer,  _
                    ByVal Employee_Name As String,  _
                    ByVal Branch As String,  _
                    ByVal Department As String,  _
                    ByVal Designation As String,  _
                    ByVal Machine_No As String,  _
                    ByVal Company_Name As String,  _
                    ByVal tot_present As Integer,  _
                    ByVal presnt_per As Decimal,  _
                    ByVal tot_absent As Integer,  _
                    ByVal absnt_per As Decimal,  _
                    ByVal tot_leave As Integer,  _
                    ByVal leave_per As Decimal,  _
                    ByVal tot_holiday As Integer,  _
                    ByVal holiday_per As Decimal,  _
                    ByVal tot_weeklyoff As Integer,  _
                    ByVal weeklyoff_per As Decimal,  _
                    ByVal tot_ot As Integer,  _
                    ByVal total_od As Integer,  _
                    ByVal Od_per As Decimal,  _
                    ByVal tot_att_days As Integer,  _
                    ByVal totalDay_per As Decimal,  _
                    ByVal tot_hour As Decimal,  _
                    ByVal total_emp As Integer,  _
                    ByVal Shift As String) As Dt_PercentageRow
            Dim rowDt_PercentageRow As Dt_PercentageRow = CType(Me.NewRow,Dt_PercentageRow)
            Dim columnValuesArray() As Object = New Object() {employee_id, Employee_Code, Card_no, Employee_Name, Branch, Department, Designation, Machine_No, Company_Name, tot_present, presnt_per, tot_absent, absnt_per, tot_leave, leave_per, tot_holiday, holiday_per, tot_weeklyoff, weeklyoff_per, tot_ot, total_od, Od_per, tot_att_days, totalDay_per, tot_hour, total_emp, Shift}
            rowDt_PercentageRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDt_PercentageRow)
            Return rowDt_PercentageRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Dt_PercentageDataTable = CType(MyBase.Clone,Dt_PercentageDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Dt_PercentageDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnemployee_id = MyBase.Columns("employee_id")
            Me.columnEmployee_Code = MyBase.Columns("Employee_Code")
            Me.columnCard_no = MyBase.Columns("Card_no")
            Me.columnEmployee_Name = MyBase.Columns("Employee Name")
            Me.columnBranch = MyBase.Columns("Branch")
            Me.columnDepartment = MyBase.Columns("Department")
            Me.columnDesignation = MyBase.Columns("Designation")
            Me.columnMachine_No = MyBase.Columns("Machine No")
            Me.columnCompany_Name = MyBase.Columns("Company Name")
            Me.columntot_present = MyBase.Columns("tot_present")
            Me.columnpresnt_per = MyBase.Columns("presnt_per")
            Me.columntot_absent = MyBase.Columns("tot_absent")
            Me.columnabsnt_per = MyBase.Columns("absnt_per")
            Me.columntot_leave = MyBase.Columns("tot_leave")
            Me.columnleave_per = MyBase.Columns("leave_per")
            Me.columntot_holiday = MyBase.Columns("tot_holiday")
            Me.columnholiday_per = MyBase.Columns("holiday_per")
            Me.columntot_weeklyoff = MyBase.Columns("tot_weeklyoff")
            Me.columnweeklyoff_per = MyBase.Columns("weeklyoff_per")
            Me.columntot_ot = MyBase.Columns("tot_ot")
            Me.columntotal_od = MyBase.Columns("total_od")
            Me.columnOd_per = MyBase.Columns("Od_per")
            Me.columntot_att_days = MyBase.Columns("tot_att_days")
            Me.columntotalDay_per = MyBase.Columns("totalDay_per")
            Me.columntot_hour = MyBase.Columns("tot_hour")
            Me.columntotal_emp = MyBase.Columns("total_emp")
            Me.columnShift = MyBase.Columns("Shift")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnemployee_id = New Global.System.Data.DataColumn("employee_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemployee_id)
            Me.columnEmployee_Code = New Global.System.Data.DataColumn("Employee_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployee_Code)
            Me.columnCard_no = New Global.System.Data.DataColumn("Card_no", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCard_no)
            Me.columnEmployee_Name = New Global.System.Data.DataColumn("Employee Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployee_Name)
            Me.columnBranch = New Global.System.Data.DataColumn("Branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch)
            Me.columnDepartment = New Global.System.Data.DataColumn("Department", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartment)
            Me.columnDesignation = New Global.System.Data.DataColumn("Designation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesignation)
            Me.columnMachine_No = New Global.System.Data.DataColumn("Machine No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachine_No)
            Me.columnCompany_Name = New Global.System.Data.DataColumn("Company Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompany_Name)
            Me.columntot_present = New Global.System.Data.DataColumn("tot_present", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_present)
            Me.columnpresnt_per = New Global.System.Data.DataColumn("presnt_per", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpresnt_per)
            Me.columntot_absent = New Global.System.Data.DataColumn("tot_absent", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_absent)
            Me.columnabsnt_per = New Global.System.Data.DataColumn("absnt_per", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnabsnt_per)
            Me.columntot_leave = New Global.System.Data.DataColumn("tot_leave", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_leave)
            Me.columnleave_per = New Global.System.Data.DataColumn("leave_per", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnleave_per)
            Me.columntot_holiday = New Global.System.Data.DataColumn("tot_holiday", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_holiday)
            Me.columnholiday_per = New Global.System.Data.DataColumn("holiday_per", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnholiday_per)
            Me.columntot_weeklyoff = New Global.System.Data.DataColumn("tot_weeklyoff", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_weeklyoff)
            Me.columnweeklyoff_per = New Global.System.Data.DataColumn("weeklyoff_per", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnweeklyoff_per)
            Me.columntot_ot = New Global.System.Data.DataColumn("tot_ot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_ot)
            Me.columntotal_od = New Global.System.Data.DataColumn("total_od", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_od)
            Me.columnOd_per = New Global.System.Data.DataColumn("Od_per", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOd_per)
            Me.columntot_att_days = New Global.System.Data.DataColumn("tot_att_days", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_att_days)
            Me.columntotalDay_per = New Global.System.Data.DataColumn("totalDay_per", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotalDay_per)
            Me.columntot_hour = New Global.System.Data.DataColumn("tot_hour", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_hour)
            Me.columntotal_emp = New Global.System.Data.DataColumn("total_emp", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_emp)
            Me.columnShift = New Global.System.Data.DataColumn("Shift", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift)
            Me.columnemployee_id.ReadOnly = true
            Me.columnEmployee_Code.ReadOnly = true
            Me.columnEmployee_Code.MaxLength = 1
            Me.columnCard_no.ReadOnly = true
            Me.columnEmployee_Name.ReadOnly = true
            Me.columnEmployee_Name.MaxLength = 1
            Me.columnBranch.ReadOnly = true
            Me.columnBranch.MaxLength = 1
            Me.columnDepartment.ReadOnly = true
            Me.columnDepartment.MaxLength = 1
            Me.columnDesignation.ReadOnly = true
            Me.columnDesignation.MaxLength = 1
            Me.columnMachine_No.ReadOnly = true
            Me.columnMachine_No.MaxLength = 1
            Me.columnCompany_Name.ReadOnly = true
            Me.columnCompany_Name.MaxLength = 1
            Me.columntot_present.ReadOnly = true
            Me.columnpresnt_per.ReadOnly = true
            Me.columntot_absent.ReadOnly = true
            Me.columnabsnt_per.ReadOnly = true
            Me.columntot_leave.ReadOnly = true
            Me.columnleave_per.ReadOnly = true
            Me.columntot_holiday.ReadOnly = true
            Me.columnholiday_per.ReadOnly = true
            Me.columntot_weeklyoff.ReadOnly = true
            Me.columnweeklyoff_per.ReadOnly = true
            Me.columntot_ot.ReadOnly = true
            Me.columntotal_od.ReadOnly = true
            Me.columnOd_per.ReadOnly = true
            Me.columntot_att_days.ReadOnly = true
            Me.columntotalDay_per.ReadOnly = true
            Me.columntot_hour.ReadOnly = true
            Me.columntotal_emp.ReadOnly = true
            Me.columnShift.ReadOnly = true
            Me.columnShift.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewDt_PercentageRow() As Dt_PercentageRow
            Return CType(Me.NewRow,Dt_PercentageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Dt_PercentageRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Dt_PercentageRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent Dt_PercentageRowChanged(Me, New Dt_PercentageRowChangeEvent(CType(e.Row,Dt_PercentageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent Dt_PercentageRowChanging(Me, New Dt_PercentageRowChangeEvent(CType(e.Row,Dt_PercentageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent Dt_PercentageRowDeleted(Me, New Dt_PercentageRowChangeEvent(CType(e.Row,Dt_PercentageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent Dt_PercentageRowDeleting(Me, New Dt_PercentageRowChangeEvent(CType(e.Row,Dt_PercentageRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveDt_PercentageRow(ByVal row As Dt_PercentageRow)
            Me.Rows.Remove(row)
        End Sub
        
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
            attribute2.FixedValue = "Dt_PercentageDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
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
    
End Class
