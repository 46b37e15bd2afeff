Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MasterDataTable
        Inherits Global.System.Data.DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columnname = New Global.System.Data.DataColumn("name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnname)
            Me.columndisp_name = New Global.System.Data.DataColumn("disp_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndisp_name)
            Me.columnbranch_phoneno = New Global.System.Data.DataColumn("branch_phoneno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbranch_phoneno)
            Me.columnbranch_email = New Global.System.Data.DataColumn("branch_email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbranch_email)
            Me.columnbranch_mobileno = New Global.System.Data.DataColumn("branch_mobileno", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbranch_mobileno)
            Me.columnaddress = New Global.System.Data.DataColumn("address", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaddress)
            Me.columnremarks = New Global.System.Data.DataColumn("remarks", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremarks)
            Me.columnapplicable_date = New Global.System.Data.DataColumn("applicable_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnapplicable_date)
            Me.columnfirst_weekly_off = New Global.System.Data.DataColumn("first_weekly_off", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfirst_weekly_off)
            Me.columnsecond_weekly_off = New Global.System.Data.DataColumn("second_weekly_off", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsecond_weekly_off)
            Me.columnapplicable_month = New Global.System.Data.DataColumn("applicable_month", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnapplicable_month)
            Me.columncategory_name = New Global.System.Data.DataColumn("category_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncategory_name)
            Me.columnshift_grp_name = New Global.System.Data.DataColumn("shift_grp_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_grp_name)
            Me.columnpattern_type = New Global.System.Data.DataColumn("pattern_type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpattern_type)
            Me.columnstart_date = New Global.System.Data.DataColumn("start_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstart_date)
            Me.columnend_date = New Global.System.Data.DataColumn("end_date", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnend_date)
            Me.columnon_days = New Global.System.Data.DataColumn("on_days", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnon_days)
            Me.columndays_status = New Global.System.Data.DataColumn("days_status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndays_status)
            Me.columncountry = New Global.System.Data.DataColumn("country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncountry)
            Me.columnpin_code = New Global.System.Data.DataColumn("pin_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpin_code)
            Me.columnstd_code = New Global.System.Data.DataColumn("std_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstd_code)
            Me.columnstate = New Global.System.Data.DataColumn("state", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnstate)
            Me.columncode = New Global.System.Data.DataColumn("code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode)
            Me.columnwebsite = New Global.System.Data.DataColumn("website", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwebsite)
            Me.columndeductvalue = New Global.System.Data.DataColumn("deductvalue", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndeductvalue)
            Me.columnrules = New Global.System.Data.DataColumn("rules", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrules)
            Me.columntimevalue = New Global.System.Data.DataColumn("timevalue", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntimevalue)
            Me.columnshift_start = New Global.System.Data.DataColumn("shift_start", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_start)
            Me.columnshift_end = New Global.System.Data.DataColumn("shift_end", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_end)
            Me.columnid.ReadOnly = true
            Me.columnname.ReadOnly = true
            Me.columnname.MaxLength = 1
            Me.columndisp_name.ReadOnly = true
            Me.columndisp_name.MaxLength = 1
            Me.columnbranch_phoneno.ReadOnly = true
            Me.columnbranch_phoneno.MaxLength = 1
            Me.columnbranch_email.ReadOnly = true
            Me.columnbranch_email.MaxLength = 1
            Me.columnbranch_mobileno.ReadOnly = true
            Me.columnbranch_mobileno.MaxLength = 1
            Me.columnaddress.ReadOnly = true
            Me.columnaddress.MaxLength = 1
            Me.columnremarks.ReadOnly = true
            Me.columnremarks.MaxLength = 1
            Me.columnapplicable_date.ReadOnly = true
            Me.columnapplicable_date.MaxLength = 1
            Me.columnfirst_weekly_off.ReadOnly = true
            Me.columnfirst_weekly_off.MaxLength = 1
            Me.columnsecond_weekly_off.ReadOnly = true
            Me.columnsecond_weekly_off.MaxLength = 1
            Me.columnapplicable_month.ReadOnly = true
            Me.columnapplicable_month.MaxLength = 1
            Me.columncategory_name.ReadOnly = true
            Me.columncategory_name.MaxLength = 1
            Me.columnshift_grp_name.ReadOnly = true
            Me.columnshift_grp_name.MaxLength = 1
            Me.columnpattern_type.ReadOnly = true
            Me.columnpattern_type.MaxLength = 1
            Me.columnstart_date.ReadOnly = true
            Me.columnstart_date.MaxLength = 1
            Me.columnend_date.ReadOnly = true
            Me.columnend_date.MaxLength = 1
            Me.columnon_days.ReadOnly = true
            Me.columnon_days.MaxLength = 1
            Me.columndays_status.ReadOnly = true
            Me.columndays_status.MaxLength = 1
            Me.columncountry.ReadOnly = true
            Me.columncountry.MaxLength = 1
            Me.columnpin_code.ReadOnly = true
            Me.columnpin_code.MaxLength = 1
            Me.columnstd_code.ReadOnly = true
            Me.columnstd_code.MaxLength = 1
            Me.columnstate.ReadOnly = true
            Me.columnstate.MaxLength = 1
            Me.columncode.ReadOnly = true
            Me.columncode.MaxLength = 1
            Me.columnwebsite.ReadOnly = true
            Me.columnwebsite.MaxLength = 1
            Me.columndeductvalue.ReadOnly = true
            Me.columnrules.ReadOnly = true
            Me.columnrules.MaxLength = 1
            Me.columntimevalue.ReadOnly = true
            Me.columnshift_start.ReadOnly = true
            Me.columnshift_start.MaxLength = 1
            Me.columnshift_end.ReadOnly = true
            Me.columnshift_end.MaxLength = 1
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewMasterRow() As MasterRow
            Return CType(Me.NewRow,MasterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MasterRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MasterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MasterRowChanged(Me, New MasterRowChangeEvent(CType(e.Row,MasterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MasterRowChanging(Me, New MasterRowChangeEvent(CType(e.Row,MasterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MasterRowDeleted(Me, New MasterRowChangeEvent(CType(e.Row,MasterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MasterRowDeleting(Me, New MasterRowChangeEvent(CType(e.Row,MasterRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveMasterRow(ByVal row As MasterRow)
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
            attribute2.FixedValue = "MasterDataTable"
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
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TimeLoss_DailyDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnemployee_code As Global.System.Data.DataColumn
        
        Private columnemployee_name As Global.System.Data.DataColumn
        
        Private columnBranch As Global.System.Data.DataColumn
        
        Private columnDepartment As Global.System.Data.DataColumn
        
        Private columnDesignation As Global.System.Data.DataColumn
        
        Private columnMachine_No As Global.System.Data.DataColumn
        
        Private columnCompany_Name As Global.System.Data.DataColumn
        
        Private columncard_no As Global.System.Data.DataColumn
        
        Private columntotal_loss As Global.System.Data.DataColumn
        
        Private columnExcessHour As Global.System.Data.DataColumn
        
        Private columnEarly_hour As Global.System.Data.DataColumn
        
        Private columnOverStay As Global.System.Data.DataColumn
        
        Private columnday_status As Global.System.Data.DataColumn
        
        Private columndisp_name As Global.System.Data.DataColumn
        
        Private columnshift_start As Global.System.Data.DataColumn
        
        Private columnshift_end As Global.System.Data.DataColumn
        
        Private columnAtt_Month As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TimeLoss_Daily"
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
        Public ReadOnly Property employee_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemployee_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property employee_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemployee_name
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
        Public ReadOnly Property card_noColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncard_no
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_lossColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_loss
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExcessHourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExcessHour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Early_hourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEarly_hour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OverStayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOverStay
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property day_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnday_status
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property disp_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndisp_name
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Att_MonthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAtt_Month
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TimeLoss_DailyRow
            Get
                Return CType(Me.Rows(index),TimeLoss_DailyRow)
            End Get
        End Property
        
        Public Event TimeLoss_DailyRowChanging As TimeLoss_DailyRowChangeEventHandler
        
        Public Event TimeLoss_DailyRowChanged As TimeLoss_DailyRowChangeEventHandler
        
        Public Event TimeLoss_DailyRowDeleting As TimeLoss_DailyRowChangeEventHandler
        
        Public Event TimeLoss_DailyRowDeleted As TimeLoss_DailyRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTimeLoss_DailyRow(ByVal row As TimeLoss_DailyRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTimeLoss_DailyRow( _
                    ByVal employee_code As String,  _
                    ByVal employee_name As String,  _
                    ByVal Branch As String,  _
                    ByVal Department As String,  _
                    ByVal Designation As String,  _
                    ByVal Machine_No As Integer,  _
                    ByVal Company_Name As String,  _
                    ByVal card_no As String,  _
                    ByVal total_loss As Decimal,  _
                    ByVal ExcessHour As Decimal,  _
                    ByVal Early_hour As Decimal,  _
                    ByVal OverStay As Decimal,  _
                    ByVal day_status As Decimal,  _
                    ByVal disp_name As String,  _
                    ByVal shift_start As String,  _
                    ByVal shift_end As String,  _
                    ByVal Att_Month As Date) As TimeLoss_DailyRow
            Dim rowTimeLoss_DailyRow As TimeLoss_DailyRow = CType(Me.NewRow,TimeLoss_DailyRow)
            Dim columnValuesArray() As Object = New Object() {employee_code, employee_name, Branch, Department, Designation, Machine_No, Company_Name, card_no, total_loss, ExcessHour, Early_hour, OverStay, day_status, disp_name, shift_start, shift_end, Att_Month}
            rowTimeLoss_DailyRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTimeLoss_DailyRow)
            Return rowTimeLoss_DailyRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TimeLoss_DailyDataTable = CType(MyBase.Clone,TimeLoss_DailyDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TimeLoss_DailyDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnemployee_code = MyBase.Columns("employee_code")
            Me.columnemployee_name = MyBase.Columns("employee name")
            Me.columnBranch = MyBase.Columns("Branch")
            Me.columnDepartment = MyBase.Columns("Department")
            Me.columnDesignation = MyBase.Columns("Designation")
            Me.columnMachine_No = MyBase.Columns("Machine No")
            Me.columnCompany_Name = MyBase.Columns("Company Name")
            Me.columncard_no = MyBase.Columns("card_no")
            Me.columntotal_loss = MyBase.Columns("total_loss")
            Me.columnExcessHour = MyBase.Columns("ExcessHour")
            Me.columnEarly_hour = MyBase.Columns("Early_hour")
            Me.columnOverStay = MyBase.Columns("OverStay")
            Me.columnday_status = MyBase.Columns("day_status")
            Me.columndisp_name = MyBase.Columns("disp_name")
            Me.columnshift_start = MyBase.Columns("shift_start")
            Me.columnshift_end = MyBase.Columns("shift_end")
            Me.columnAtt_Month = MyBase.Columns("Att_Month")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnemployee_code = New Global.System.Data.DataColumn("employee_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemployee_code)
            Me.columnemployee_name = New Global.System.Data.DataColumn("employee name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemployee_name)
            Me.columnBranch = New Global.System.Data.DataColumn("Branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch)
            Me.columnDepartment = New Global.System.Data.DataColumn("Department", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartment)
            Me.columnDesignation = New Global.System.Data.DataColumn("Designation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesignation)
            Me.columnMachine_No = New Global.System.Data.DataColumn("Machine No", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachine_No)
            Me.columnCompany_Name = New Global.System.Data.DataColumn("Company Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompany_Name)
            Me.columncard_no = New Global.System.Data.DataColumn("card_no", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncard_no)
            Me.columntotal_loss = New Global.System.Data.DataColumn("total_loss", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_loss)
            Me.columnExcessHour = New Global.System.Data.DataColumn("ExcessHour", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExcessHour)
            Me.columnEarly_hour = New Global.System.Data.DataColumn("Early_hour", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEarly_hour)
            Me.columnOverStay = New Global.System.Data.DataColumn("OverStay", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOverStay)
            Me.columnday_status = New Global.System.Data.DataColumn("day_status", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnday_status)
            Me.columndisp_name = New Global.System.Data.DataColumn("disp_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndisp_name)
            Me.columnshift_start = New Global.System.Data.DataColumn("shift_start", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_start)
            Me.columnshift_end = New Global.System.Data.DataColumn("shift_end", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_end)
            Me.columnAtt_Month = New Global.System.Data.DataColumn("Att_Month", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAtt_Month)
            Me.columnemployee_code.ReadOnly = true
            Me.columnemployee_name.ReadOnly = true
            Me.columnBranch.ReadOnly = true
            Me.columnDepartment.ReadOnly = true
            Me.columnDesignation.ReadOnly = true
            Me.columnMachine_No.ReadOnly = true
            Me.columnCompany_Name.ReadOnly = true
            Me.columncard_no.ReadOnly = true
            Me.columntotal_loss.ReadOnly = true
            Me.columnExcessHour.ReadOnly = true
            Me.columnEarly_hour.ReadOnly = true
            Me.columnOverStay.ReadOnly = true
            Me.columnday_status.ReadOnly = true
            Me.columndisp_name.ReadOnly = true
            Me.columnshift_start.ReadOnly = true
            Me.columnshift_end.ReadOnly = true
            Me.columnAtt_Month.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTimeLoss_DailyRow() As TimeLoss_DailyRow
            Return CType(Me.NewRow,TimeLoss_DailyRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TimeLoss_DailyRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TimeLoss_DailyRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TimeLoss_DailyRowChanged(Me, New TimeLoss_DailyRowChangeEvent(CType(e.Row,TimeLoss_DailyRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TimeLoss_DailyRowChanging(Me, New TimeLoss_DailyRowChangeEvent(CType(e.Row,TimeLoss_DailyRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TimeLoss_DailyRowDeleted(Me, New TimeLoss_DailyRowChangeEvent(CType(e.Row,TimeLoss_DailyRow), e.Action))
        End Sub
        
    End Class
    
End Class
