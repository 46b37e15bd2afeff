Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Emp_Att_SummaryDataTable
        Inherits Global.System.Data.DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Emp_Att_SummaryRowDeletingEvent) Is Nothing) Then
                RaiseEvent Emp_Att_SummaryRowDeleting(Me, New Emp_Att_SummaryRowChangeEvent(CType(e.Row,Emp_Att_SummaryRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveEmp_Att_SummaryRow(ByVal row As Emp_Att_SummaryRow)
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
            attribute2.FixedValue = "Emp_Att_SummaryDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class Emp_Info_PaySlipDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnemployee_id As Global.System.Data.DataColumn
        
        Private columnEmployee_Code As Global.System.Data.DataColumn
        
        Private columnCard_No As Global.System.Data.DataColumn
        
        Private columnEmployee_Name As Global.System.Data.DataColumn
        
        Private columnFather_Name As Global.System.Data.DataColumn
        
        Private columnLocation As Global.System.Data.DataColumn
        
        Private columnDepartment As Global.System.Data.DataColumn
        
        Private columnDesignation As Global.System.Data.DataColumn
        
        Private columnJoining_Date As Global.System.Data.DataColumn
        
        Private columnbank_account As Global.System.Data.DataColumn
        
        Private columnAddress As Global.System.Data.DataColumn
        
        Private columnMobile_No As Global.System.Data.DataColumn
        
        Private columntot_hour As Global.System.Data.DataColumn
        
        Private columnpaid As Global.System.Data.DataColumn
        
        Private columnsno As Global.System.Data.DataColumn
        
        Private columnday_status As Global.System.Data.DataColumn
        
        Private columndays As Global.System.Data.DataColumn
        
        Private columndob As Global.System.Data.DataColumn
        
        Private columnemail As Global.System.Data.DataColumn
        
        Private columnComp_ID As Global.System.Data.DataColumn
        
        Private columnCompany_Name As Global.System.Data.DataColumn
        
        Private columnComp_Address As Global.System.Data.DataColumn
        
        Private columnimg_data As Global.System.Data.DataColumn
        
        Private columnalw_rate As Global.System.Data.DataColumn
        
        Private columnded_rate As Global.System.Data.DataColumn
        
        Private columnded_amt As Global.System.Data.DataColumn
        
        Private columnLeft_Date As Global.System.Data.DataColumn
        
        Private columngender As Global.System.Data.DataColumn
        
        Private columnConfirm_Date As Global.System.Data.DataColumn
        
        Private columnRetire_Date As Global.System.Data.DataColumn
        
        Private columnEmployeement_Type As Global.System.Data.DataColumn
        
        Private columnBirth_Place As Global.System.Data.DataColumn
        
        Private columnPermanent_Address As Global.System.Data.DataColumn
        
        Private columnMother_Name As Global.System.Data.DataColumn
        
        Private columnEmp_Group As Global.System.Data.DataColumn
        
        Private columnGrade As Global.System.Data.DataColumn
        
        Private columnPermanent As Global.System.Data.DataColumn
        
        Private columnProbation As Global.System.Data.DataColumn
        
        Private columnrow_num As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Emp_Info_PaySlip"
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
        Public ReadOnly Property Card_NoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCard_No
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Employee_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployee_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Father_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFather_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LocationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocation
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
        Public ReadOnly Property Joining_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoining_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property bank_accountColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbank_account
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mobile_NoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMobile_No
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
        Public ReadOnly Property snoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property day_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnday_status
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property daysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndays
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dobColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndob
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Comp_IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComp_ID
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
        Public ReadOnly Property img_dataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnimg_data
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property alw_rateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnalw_rate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ded_rateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnded_rate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ded_amtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnded_amt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Left_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLeft_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property genderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columngender
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Confirm_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConfirm_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Retire_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRetire_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Employeement_TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployeement_Type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Birth_PlaceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBirth_Place
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Permanent_AddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPermanent_Address
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mother_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMother_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Emp_GroupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmp_Group
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GradeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGrade
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PermanentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPermanent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProbationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProbation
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As Emp_Info_PaySlipRow
            Get
                Return CType(Me.Rows(index),Emp_Info_PaySlipRow)
            End Get
        End Property
        
        Public Event Emp_Info_PaySlipRowChanging As Emp_Info_PaySlipRowChangeEventHandler
        
        Public Event Emp_Info_PaySlipRowChanged As Emp_Info_PaySlipRowChangeEventHandler
        
        Public Event Emp_Info_PaySlipRowDeleting As Emp_Info_PaySlipRowChangeEventHandler
        
        Public Event Emp_Info_PaySlipRowDeleted As Emp_Info_PaySlipRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddEmp_Info_PaySlipRow(ByVal row As Emp_Info_PaySlipRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddEmp_Info_PaySlipRow( _
                    ByVal employee_id As Integer,  _
                    ByVal Employee_Code As String,  _
                    ByVal Card_No As String,  _
                    ByVal Employee_Name As String,  _
                    ByVal Father_Name As String,  _
                    ByVal Location As String,  _
                    ByVal Department As String,  _
                    ByVal Designation As String,  _
                    ByVal Joining_Date As String,  _
                    ByVal bank_account As String,  _
                    ByVal Address As String,  _
                    ByVal Mobile_No As String,  _
                    ByVal tot_hour As String,  _
                    ByVal paid As Decimal,  _
                    ByVal sno As Integer,  _
                    ByVal day_status As String,  _
                    ByVal days As Decimal,  _
                    ByVal dob As Date,  _
                    ByVal email As String,  _
                    ByVal Comp_ID As Integer,  _
                    ByVal Company_Name As String,  _
                    ByVal Comp_Address As String,  _
                    ByVal img_data() As Byte,  _
                    ByVal alw_rate As Decimal,  _
                    ByVal ded_rate As Decimal,  _
                    ByVal ded_amt As Decimal,  _
                    ByVal Left_Date As String,  _
                    ByVal gender As String,  _
                    ByVal Confirm_Date As String,  _
                    ByVal Retire_Date As String,  _
                    ByVal Employeement_Type As String,  _
                    ByVal Birth_Place As String,  _
                    ByVal Permanent_Address As String,  _
                    ByVal Mother_Name As String,  _
                    ByVal Emp_Group As String,  _
                    ByVal Grade As String,  _
                    ByVal Permanent As Integer,  _
                    ByVal Probation As Integer,  _
                    ByVal row_num As String) As Emp_Info_PaySlipRow
            Dim rowEmp_Info_PaySlipRow As Emp_Info_PaySlipRow = CType(Me.NewRow,Emp_Info_PaySlipRow)
            Dim columnValuesArray() As Object = New Object() {employee_id, Employee_Code, Card_No, Employee_Name, Father_Name, Location, Department, Designation, Joining_Date, bank_account, Address, Mobile_No, tot_hour, paid, sno, day_status, days, dob, email, Comp_ID, Company_Name, Comp_Address, img_data, alw_rate, ded_rate, ded_amt, Left_Date, gender, Confirm_Date, Retire_Date, Employeement_Type, Birth_Place, Permanent_Address, Mother_Name, Emp_Group, Grade, Permanent, Probation, row_num}
            rowEmp_Info_PaySlipRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowEmp_Info_PaySlipRow)
            Return rowEmp_Info_PaySlipRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByemployee_id(ByVal employee_id As Integer) As Emp_Info_PaySlipRow
            Return CType(Me.Rows.Find(New Object() {employee_id}),Emp_Info_PaySlipRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Emp_Info_PaySlipDataTable = CType(MyBase.Clone,Emp_Info_PaySlipDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Emp_Info_PaySlipDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnemployee_id = MyBase.Columns("employee_id")
            Me.columnEmployee_Code = MyBase.Columns("Employee_Code")
            Me.columnCard_No = MyBase.Columns("Card No")
            Me.columnEmployee_Name = MyBase.Columns("Employee Name")
            Me.columnFather_Name = MyBase.Columns("Father Name")
            Me.columnLocation = MyBase.Columns("Location")
            Me.columnDepartment = MyBase.Columns("Department")
            Me.columnDesignation = MyBase.Columns("Designation")
            Me.columnJoining_Date = MyBase.Columns("Joining Date")
            Me.columnbank_account = MyBase.Columns("bank_account")
            Me.columnAddress = MyBase.Columns("Address")
            Me.columnMobile_No = MyBase.Columns("Mobile No")
            Me.columntot_hour = MyBase.Columns("tot_hour")
            Me.columnpaid = MyBase.Columns("paid")
            Me.columnsno = MyBase.Columns("sno")
            Me.columnday_status = MyBase.Columns("day_status")
            Me.columndays = MyBase.Columns("days")
            Me.columndob = MyBase.Columns("dob")
            Me.columnemail = MyBase.Columns("email")
            Me.columnComp_ID = MyBase.Columns("Comp_ID")
            Me.columnCompany_Name = MyBase.Columns("Company Name")
            Me.columnComp_Address = MyBase.Columns("Comp_Address")
            Me.columnimg_data = MyBase.Columns("img_data")
            Me.columnalw_rate = MyBase.Columns("alw_rate")
            Me.columnded_rate = MyBase.Columns("ded_rate")
            Me.columnded_amt = MyBase.Columns("ded_amt")
            Me.columnLeft_Date = MyBase.Columns("Left Date")
            Me.columngender = MyBase.Columns("gender")
            Me.columnConfirm_Date = MyBase.Columns("Confirm Date")
            Me.columnRetire_Date = MyBase.Columns("Retire Date")
            Me.columnEmployeement_Type = MyBase.Columns("Employeement Type")
            Me.columnBirth_Place = MyBase.Columns("Birth_Place")
            Me.columnPermanent_Address = MyBase.Columns("Permanent Address")
            Me.columnMother_Name = MyBase.Columns("Mother Name")
            Me.columnEmp_Group = MyBase.Columns("Emp Group")
            Me.columnGrade = MyBase.Columns("Grade")
            Me.columnPermanent = MyBase.Columns("Permanent")
            Me.columnProbation = MyBase.Columns("Probation")
            Me.columnrow_num = MyBase.Columns("row_num")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnemployee_id = New Global.System.Data.DataColumn("employee_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemployee_id)
            Me.columnEmployee_Code = New Global.System.Data.DataColumn("Employee_Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployee_Code)
            Me.columnCard_No = New Global.System.Data.DataColumn("Card No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCard_No)
            Me.columnEmployee_Name = New Global.System.Data.DataColumn("Employee Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployee_Name)
            Me.columnFather_Name = New Global.System.Data.DataColumn("Father Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFather_Name)
            Me.columnLocation = New Global.System.Data.DataColumn("Location", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocation)
            Me.columnDepartment = New Global.System.Data.DataColumn("Department", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartment)
            Me.columnDesignation = New Global.System.Data.DataColumn("Designation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesignation)
            Me.columnJoining_Date = New Global.System.Data.DataColumn("Joining Date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoining_Date)
            Me.columnbank_account = New Global.System.Data.DataColumn("bank_account", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbank_account)
            Me.columnAddress = New Global.System.Data.DataColumn("Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAddress)
            Me.columnMobile_No = New Global.System.Data.DataColumn("Mobile No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMobile_No)
            Me.columntot_hour = New Global.System.Data.DataColumn("tot_hour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_hour)
            Me.columnpaid = New Global.System.Data.DataColumn("paid", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpaid)
            Me.columnsno = New Global.System.Data.DataColumn("sno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsno)
            Me.columnday_status = New Global.System.Data.DataColumn("day_status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnday_status)
            Me.columndays = New Global.System.Data.DataColumn("days", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndays)
            Me.columndob = New Global.System.Data.DataColumn("dob", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndob)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnComp_ID = New Global.System.Data.DataColumn("Comp_ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComp_ID)
            Me.columnCompany_Name = New Global.System.Data.DataColumn("Company Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompany_Name)
            Me.columnComp_Address = New Global.System.Data.DataColumn("Comp_Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComp_Address)
            Me.columnimg_data = New Global.System.Data.DataColumn("img_data", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnimg_data)
            Me.columnalw_rate = New Global.System.Data.DataColumn("alw_rate", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnalw_rate)
            Me.columnded_rate = New Global.System.Data.DataColumn("ded_rate", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnded_rate)
            Me.columnded_amt = New Global.System.Data.DataColumn("ded_amt", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnded_amt)
            Me.columnLeft_Date = New Global.System.Data.DataColumn("Left Date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLeft_Date)
            Me.columngender = New Global.System.Data.DataColumn("gender", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columngender)
            Me.columnConfirm_Date = New Global.System.Data.DataColumn("Confirm Date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConfirm_Date)
            Me.columnRetire_Date = New Global.System.Data.DataColumn("Retire Date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRetire_Date)
            Me.columnEmployeement_Type = New Global.System.Data.DataColumn("Employeement Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployeement_Type)
            Me.columnBirth_Place = New Global.System.Data.DataColumn("Birth_Place", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBirth_Place)
            Me.columnPermanent_Address = New Global.System.Data.DataColumn("Permanent Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPermanent_Address)
            Me.columnMother_Name = New Global.System.Data.DataColumn("Mother Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMother_Name)
            Me.columnEmp_Group = New Global.System.Data.DataColumn("Emp Group", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmp_Group)
            Me.columnGrade = New Global.System.Data.DataColumn("Grade", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGrade)
            Me.columnPermanent = New Global.System.Data.DataColumn("Permanent", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPermanent)
            Me.columnProbation = New Global.System.Data.DataColumn("Probation", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProbation)
            Me.columnrow_num = New Global.System.Data.DataColumn("row_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrow_num)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnemployee_id}, true))
            Me.columnemployee_id.AllowDBNull = false
            Me.columnemployee_id.Unique = true
            Me.columnEmployee_Code.AllowDBNull = false
            Me.columnEmployee_Code.MaxLength = 50
            Me.columnCard_No.ReadOnly = true
            Me.columnCard_No.MaxLength = 50
            Me.columnEmployee_Name.ReadOnly = true
            Me.columnEmployee_Name.MaxLength = 101
            Me.columnFather_Name.ReadOnly = true
            Me.columnFather_Name.MaxLength = 101
            Me.columnLocation.ReadOnly = true
            Me.columnLocation.MaxLength = 100
            Me.columnDepartment.ReadOnly = true
            Me.columnDepartment.MaxLength = 100
            Me.columnDesignation.ReadOnly = true
            Me.columnDesignation.MaxLength = 100
            Me.columnJoining_Date.ReadOnly = true
            Me.columnJoining_Date.MaxLength = 10
            Me.columnbank_account.ReadOnly = true
            Me.columnbank_account.MaxLength = 50
            Me.columnAddress.ReadOnly = true
            Me.columnAddress.MaxLength = 528
            Me.columnMobile_No.MaxLength = 50
            Me.columntot_hour.ReadOnly = true
            Me.columntot_hour.MaxLength = 33
            Me.columnemail.MaxLength = 50
            Me.columnCompany_Name.MaxLength = 100
            Me.columnComp_Address.MaxLength = 500
        End Sub
        
    End Class
    
End Class
