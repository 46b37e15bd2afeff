Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Emp_LeaveDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnEmployee_Code = New Global.System.Data.DataColumn("Employee Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnEmployee_Code.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "Employee_Code")
            Me.columnEmployee_Code.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "Employee_CodeColumn")
            Me.columnEmployee_Code.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnEmployee_Code")
            Me.columnEmployee_Code.ExtendedProperties.Add("Generator_UserColumnName", "Employee Code")
            Me.Columns.Add(Me.columnEmployee_Code)
            Me.columnEmployee_Name = New Global.System.Data.DataColumn("Employee Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnEmployee_Name)
            Me.columnBranch = New Global.System.Data.DataColumn("Branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnBranch)
            Me.columnDepartment = New Global.System.Data.DataColumn("Department", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDepartment)
            Me.columnDesignation = New Global.System.Data.DataColumn("Designation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnDesignation)
            Me.columnMachine_No = New Global.System.Data.DataColumn("Machine No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMachine_No)
            Me.columnemployee_id = New Global.System.Data.DataColumn("employee_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnemployee_id)
            Me.columnleave_type = New Global.System.Data.DataColumn("leave_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnleave_type)
            Me.columnopening = New Global.System.Data.DataColumn("opening", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnopening)
            Me.columntaken = New Global.System.Data.DataColumn("taken", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columntaken)
            Me.columnyear = New Global.System.Data.DataColumn("year", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnyear)
            Me.columnbalance = New Global.System.Data.DataColumn("balance", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnbalance)
            Me.columnCompany_Name = New Global.System.Data.DataColumn("Company Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnCompany_Name)
            Me.columnComp_Address = New Global.System.Data.DataColumn("Comp_Address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnComp_Address)
            Me.columndisp_name = New Global.System.Data.DataColumn("disp_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columndisp_name)
            Me.columnFromDate = New Global.System.Data.DataColumn("FromDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnFromDate)
            Me.columnToDate = New Global.System.Data.DataColumn("ToDate", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnToDate)
            Me.columnleave_status = New Global.System.Data.DataColumn("leave_status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnleave_status)
            Me.columnMonthName = New Global.System.Data.DataColumn("MonthName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMonthName)
            Me.columnMonth = New Global.System.Data.DataColumn("Month", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnMonth)
            Me.columnreason = New Global.System.Data.DataColumn("reason", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnreason)
            Me.columnLeave_EnCash = New Global.System.Data.DataColumn("Leave EnCash", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnLeave_EnCash)
            Me.columnPrevious_Taken = New Global.System.Data.DataColumn("Previous Taken", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPrevious_Taken)
            Me.columnWO_H = New Global.System.Data.DataColumn("WO_H", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnWO_H)
            Me.columnrow_num = New Global.System.Data.DataColumn("row_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnrow_num)
            Me.columnleave_id = New Global.System.Data.DataColumn("leave_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnleave_id)
            Me.columnEmployee_Code.ReadOnly = true
            Me.columnEmployee_Code.MaxLength = 1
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
            Me.columnemployee_id.ReadOnly = true
            Me.columnleave_type.ReadOnly = true
            Me.columnleave_type.MaxLength = 1
            Me.columnopening.ReadOnly = true
            Me.columntaken.ReadOnly = true
            Me.columnyear.ReadOnly = true
            Me.columnbalance.ReadOnly = true
            Me.columnCompany_Name.ReadOnly = true
            Me.columnCompany_Name.MaxLength = 1
            Me.columnComp_Address.ReadOnly = true
            Me.columnComp_Address.MaxLength = 1
            Me.columndisp_name.ReadOnly = true
            Me.columndisp_name.MaxLength = 1
            Me.columnFromDate.ReadOnly = true
            Me.columnFromDate.MaxLength = 1
            Me.columnToDate.ReadOnly = true
            Me.columnToDate.MaxLength = 1
            Me.columnleave_status.ReadOnly = true
            Me.columnleave_status.MaxLength = 1
            Me.columnMonthName.ReadOnly = true
            Me.columnMonthName.MaxLength = 1
            Me.columnMonth.ReadOnly = true
            Me.columnreason.ReadOnly = true
            Me.columnreason.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewEmp_LeaveRow() As Emp_LeaveRow
            Return CType(Me.NewRow,Emp_LeaveRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Emp_LeaveRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Emp_LeaveRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Emp_LeaveRowChangedEvent) Is Nothing) Then
                RaiseEvent Emp_LeaveRowChanged(Me, New Emp_LeaveRowChangeEvent(CType(e.Row,Emp_LeaveRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Emp_LeaveRowChangingEvent) Is Nothing) Then
                RaiseEvent Emp_LeaveRowChanging(Me, New Emp_LeaveRowChangeEvent(CType(e.Row,Emp_LeaveRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Emp_LeaveRowDeletedEvent) Is Nothing) Then
                RaiseEvent Emp_LeaveRowDeleted(Me, New Emp_LeaveRowChangeEvent(CType(e.Row,Emp_LeaveRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Emp_LeaveRowDeletingEvent) Is Nothing) Then
                RaiseEvent Emp_LeaveRowDeleting(Me, New Emp_LeaveRowChangeEvent(CType(e.Row,Emp_LeaveRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveEmp_LeaveRow(ByVal row As Emp_LeaveRow)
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
            attribute2.FixedValue = "Emp_LeaveDataTable"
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
    Partial Public Class MasterDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columnname As Global.System.Data.DataColumn
        
        Private columndisp_name As Global.System.Data.DataColumn
        
        Private columnbranch_phoneno As Global.System.Data.DataColumn
        
        Private columnbranch_email As Global.System.Data.DataColumn
        
        Private columnbranch_mobileno As Global.System.Data.DataColumn
        
        Private columnaddress As Global.System.Data.DataColumn
        
        Private columnremarks As Global.System.Data.DataColumn
        
        Private columnapplicable_date As Global.System.Data.DataColumn
        
        Private columnfirst_weekly_off As Global.System.Data.DataColumn
        
        Private columnsecond_weekly_off As Global.System.Data.DataColumn
        
        Private columnapplicable_month As Global.System.Data.DataColumn
        
        Private columncategory_name As Global.System.Data.DataColumn
        
        Private columnshift_grp_name As Global.System.Data.DataColumn
        
        Private columnpattern_type As Global.System.Data.DataColumn
        
        Private columnstart_date As Global.System.Data.DataColumn
        
        Private columnend_date As Global.System.Data.DataColumn
        
        Private columnon_days As Global.System.Data.DataColumn
        
        Private columndays_status As Global.System.Data.DataColumn
        
        Private columncountry As Global.System.Data.DataColumn
        
        Private columnpin_code As Global.System.Data.DataColumn
        
        Private columnstd_code As Global.System.Data.DataColumn
        
        Private columnstate As Global.System.Data.DataColumn
        
        Private columncode As Global.System.Data.DataColumn
        
        Private columnwebsite As Global.System.Data.DataColumn
        
        Private columndeductvalue As Global.System.Data.DataColumn
        
        Private columnrules As Global.System.Data.DataColumn
        
        Private columntimevalue As Global.System.Data.DataColumn
        
        Private columnshift_start As Global.System.Data.DataColumn
        
        Private columnshift_end As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Master"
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
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnname
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property disp_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndisp_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property branch_phonenoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbranch_phoneno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property branch_emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbranch_email
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property branch_mobilenoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbranch_mobileno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property addressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property remarksColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremarks
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property applicable_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnapplicable_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property first_weekly_offColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfirst_weekly_off
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property second_weekly_offColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsecond_weekly_off
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property applicable_monthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnapplicable_month
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property category_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncategory_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shift_grp_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshift_grp_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pattern_typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpattern_type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property start_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstart_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property end_dateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnend_date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property on_daysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnon_days
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property days_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndays_status
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property countryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncountry
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pin_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpin_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property std_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstd_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property stateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnstate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property websiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwebsite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property deductvalueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndeductvalue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rulesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrules
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property timevalueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntimevalue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shift_startColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshift_start
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shift_endColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshift_end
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MasterRow
            Get
                Return CType(Me.Rows(index),MasterRow)
            End Get
        End Property
        
        Public Event MasterRowChanging As MasterRowChangeEventHandler
        
        Public Event MasterRowChanged As MasterRowChangeEventHandler
        
        Public Event MasterRowDeleting As MasterRowChangeEventHandler
        
        Public Event MasterRowDeleted As MasterRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddMasterRow(ByVal row As MasterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddMasterRow( _
                    ByVal id As Integer,  _
                    ByVal name As String,  _
                    ByVal disp_name As String,  _
                    ByVal branch_phoneno As String,  _
                    ByVal branch_email As String,  _
                    ByVal branch_mobileno As String,  _
                    ByVal address As String,  _
                    ByVal remarks As String,  _
                    ByVal applicable_date As String,  _
                    ByVal first_weekly_off As String,  _
                    ByVal second_weekly_off As String,  _
                    ByVal applicable_month As String,  _
                    ByVal category_name As String,  _
                    ByVal shift_grp_name As String,  _
                    ByVal pattern_type As String,  _
                    ByVal start_date As String,  _
                    ByVal end_date As String,  _
                    ByVal on_days As String,  _
                    ByVal days_status As String,  _
                    ByVal country As String,  _
                    ByVal pin_code As String,  _
                    ByVal std_code As String,  _
                    ByVal state As String,  _
                    ByVal code As String,  _
                    ByVal website As String,  _
                    ByVal deductvalue As Integer,  _
                    ByVal rules As String,  _
                    ByVal timevalue As Integer,  _
                    ByVal shift_start As String,  _
                    ByVal shift_end As String) As MasterRow
            Dim rowMasterRow As MasterRow = CType(Me.NewRow,MasterRow)
            Dim columnValuesArray() As Object = New Object() {id, name, disp_name, branch_phoneno, branch_email, branch_mobileno, address, remarks, applicable_date, first_weekly_off, second_weekly_off, applicable_month, category_name, shift_grp_name, pattern_type, start_date, end_date, on_days, days_status, country, pin_code, std_code, state, code, website, deductvalue, rules, timevalue, shift_start, shift_end}
            rowMasterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMasterRow)
            Return rowMasterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MasterDataTable = CType(MyBase.Clone,MasterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MasterDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid = MyBase.Columns("id")
            Me.columnname = MyBase.Columns("name")
            Me.columndisp_name = MyBase.Columns("disp_name")
            Me.columnbranch_phoneno = MyBase.Columns("branch_phoneno")
            Me.columnbranch_email = MyBase.Columns("branch_email")
            Me.columnbranch_mobileno = MyBase.Columns("branch_mobileno")
            Me.columnaddress = MyBase.Columns("address")
            Me.columnremarks = MyBase.Columns("remarks")
            Me.columnapplicable_date = MyBase.Columns("applicable_date")
            Me.columnfirst_weekly_off = MyBase.Columns("first_weekly_off")
            Me.columnsecond_weekly_off = MyBase.Columns("second_weekly_off")
            Me.columnapplicable_month = MyBase.Columns("applicable_month")
            Me.columncategory_name = MyBase.Columns("category_name")
            Me.columnshift_grp_name = MyBase.Columns("shift_grp_name")
            Me.columnpattern_type = MyBase.Columns("pattern_type")
            Me.columnstart_date = MyBase.Columns("start_date")
            Me.columnend_date = MyBase.Columns("end_date")
            Me.columnon_days = MyBase.Columns("on_days")
            Me.columndays_status = MyBase.Columns("days_status")
            Me.columncountry = MyBase.Columns("country")
            Me.columnpin_code = MyBase.Columns("pin_code")
            Me.columnstd_code = MyBase.Columns("std_code")
            Me.columnstate = MyBase.Columns("state")
            Me.columncode = MyBase.Columns("code")
            Me.columnwebsite = MyBase.Columns("website")
            Me.columndeductvalue = MyBase.Columns("deductvalue")
            Me.columnrules = MyBase.Columns("rules")
            Me.columntimevalue = MyBase.Columns("timevalue")
            Me.columnshift_start = MyBase.Columns("shift_start")
            Me.columnshift_end = MyBase.Columns("shift_end")
        End Sub
        
    End Class
    
End Class
