Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class Monthly_LunchDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As Monthly_LunchRow
            Get
                Return CType(Me.Rows(index),Monthly_LunchRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddMonthly_LunchRow(ByVal row As Monthly_LunchRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddMonthly_LunchRow( _
                    ByVal Company_Name As String,  _
                    ByVal Employee_Code As String,  _
                    ByVal Employee_Name As String,  _
                    ByVal Branch As String,  _
                    ByVal Machine_No As String,  _
                    ByVal att_month As Date,  _
                    ByVal emp_id As String,  _
                    ByVal card_number As String,  _
                    ByVal in_time As String,  _
                    ByVal out_time As String,  _
                    ByVal dev_id As String,  _
                    ByVal shiftgroup_id As String,  _
                    ByVal shift_id As String,  _
                    ByVal tot_min As String,  _
                    ByVal ot_minute As String,  _
                    ByVal tot_hrs As String,  _
                    ByVal shift_late_minute As String,  _
                    ByVal early_dep_minute As String,  _
                    ByVal work_id As String,  _
                    ByVal day_status As String,  _
                    ByVal shift As String,  _
                    ByVal shift_start As String,  _
                    ByVal shift_end As String,  _
                    ByVal shift_minute As String,  _
                    ByVal work_status As String,  _
                    ByVal Shift_Group As String,  _
                    ByVal remarks_ As String,  _
                    ByVal LUNCH_IN As String,  _
                    ByVal LUNCH_OUT As String,  _
                    ByVal lunch_break As String,  _
                    ByVal ACTUAL_BREAK As String,  _
                    ByVal SHORT_DAY As String,  _
                    ByVal EXECC_TIME As String,  _
                    ByVal row_num As String,  _
                    ByVal Actual_working_less As String,  _
                    ByVal tot_present As String,  _
                    ByVal tot_absent As Double,  _
                    ByVal tot_holiday As String,  _
                    ByVal MIS_PUNCH As Integer,  _
                    ByVal Short_total As Integer,  _
                    ByVal EXCESS_TOTAL As Integer,  _
                    ByVal total_actual_hour As String,  _
                    ByVal Department As String,  _
                    ByVal Sick_leave As String,  _
                    ByVal Comp_leave As String,  _
                    ByVal Approved_leave As String,  _
                    ByVal Annual_leave As String,  _
                    ByVal Annual_balance As String) As Monthly_LunchRow
            Dim rowMonthly_LunchRow As Monthly_LunchRow = CType(Me.NewRow,Monthly_LunchRow)
            Dim columnValuesArray() As Object = New Object() {Company_Name, Employee_Code, Employee_Name, Branch, Machine_No, att_month, emp_id, card_number, in_time, out_time, dev_id, shiftgroup_id, shift_id, tot_min, ot_minute, tot_hrs, shift_late_minute, early_dep_minute, work_id, day_status, shift, shift_start, shift_end, shift_minute, work_status, Shift_Group, remarks_, LUNCH_IN, LUNCH_OUT, lunch_break, ACTUAL_BREAK, SHORT_DAY, EXECC_TIME, row_num, Actual_working_less, tot_present, tot_absent, tot_holiday, MIS_PUNCH, Short_total, EXCESS_TOTAL, total_actual_hour, Department, Sick_leave, Comp_leave, Approved_leave, Annual_leave, Annual_balance}
            rowMonthly_LunchRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMonthly_LunchRow)
            Return rowMonthly_LunchRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Monthly_LunchDataTable = CType(MyBase.Clone,Monthly_LunchDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Monthly_LunchDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCompany_Name = MyBase.Columns("Company Name")
            Me.columnEmployee_Code = MyBase.Columns("Employee Code")
            Me.columnEmployee_Name = MyBase.Columns("Employee Name")
            Me.columnBranch = MyBase.Columns("Branch")
            Me.columnMachine_No = MyBase.Columns("Machine No")
            Me.columnatt_month = MyBase.Columns("att_month")
            Me.columnemp_id = MyBase.Columns("emp_id")
            Me.columncard_number = MyBase.Columns("card_number")
            Me.columnin_time = MyBase.Columns("in_time")
            Me.columnout_time = MyBase.Columns("out_time")
            Me.columndev_id = MyBase.Columns("dev_id")
            Me.columnshiftgroup_id = MyBase.Columns("shiftgroup_id")
            Me.columnshift_id = MyBase.Columns("shift_id")
            Me.columntot_min = MyBase.Columns("tot_min")
            Me.columnot_minute = MyBase.Columns("ot_minute")
            Me.columntot_hrs = MyBase.Columns("tot_hrs")
            Me.columnshift_late_minute = MyBase.Columns("shift_late_minute")
            Me.columnearly_dep_minute = MyBase.Columns("early_dep_minute")
            Me.columnwork_id = MyBase.Columns("work_id")
            Me.columnday_status = MyBase.Columns("day_status")
            Me.columnshift = MyBase.Columns("shift")
            Me.columnshift_start = MyBase.Columns("shift_start")
            Me.columnshift_end = MyBase.Columns("shift_end")
            Me.columnshift_minute = MyBase.Columns("shift_minute")
            Me.columnwork_status = MyBase.Columns("work_status")
            Me.columnShift_Group = MyBase.Columns("Shift_Group")
            Me.columnremarks_ = MyBase.Columns("remarks ")
            Me.columnLUNCH_IN = MyBase.Columns("LUNCH_IN")
            Me.columnLUNCH_OUT = MyBase.Columns("LUNCH_OUT")
            Me.columnlunch_break = MyBase.Columns("lunch_break")
            Me.columnACTUAL_BREAK = MyBase.Columns("ACTUAL_BREAK")
            Me.columnSHORT_DAY = MyBase.Columns("SHORT_DAY")
            Me.columnEXECC_TIME = MyBase.Columns("EXECC_TIME")
            Me.columnrow_num = MyBase.Columns("row_num")
            Me.columnActual_working_less = MyBase.Columns("Actual_working_less")
            Me.columntot_present = MyBase.Columns("tot_present")
            Me.columntot_absent = MyBase.Columns("tot_absent")
            Me.columntot_holiday = MyBase.Columns("tot_holiday")
            Me.columnMIS_PUNCH = MyBase.Columns("MIS_PUNCH")
            Me.columnShort_total = MyBase.Columns("Short_total")
            Me.columnEXCESS_TOTAL = MyBase.Columns("EXCESS_TOTAL")
            Me.columntotal_actual_hour = MyBase.Columns("total_actual_hour")
            Me._column_Department_ = MyBase.Columns("[Department]")
            Me.columnSick_leave = MyBase.Columns("Sick_leave")
            Me.columnComp_leave = MyBase.Columns("Comp_leave")
            Me.columnApproved_leave = MyBase.Columns("Approved_leave")
            Me.columnAnnual_leave = MyBase.Columns("Annual_leave")
            Me.columnAnnual_balance = MyBase.Columns("Annual_balance")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCompany_Name = New Global.System.Data.DataColumn("Company Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompany_Name)
            Me.columnEmployee_Code = New Global.System.Data.DataColumn("Employee Code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnEmployee_Code.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "Employee_Code")
            Me.columnEmployee_Code.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "Employee_CodeColumn")
            Me.columnEmployee_Code.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnEmployee_Code")
            Me.columnEmployee_Code.ExtendedProperties.Add("Generator_UserColumnName", "Employee Code")
            MyBase.Columns.Add(Me.columnEmployee_Code)
            Me.columnEmployee_Name = New Global.System.Data.DataColumn("Employee Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEmployee_Name)
            Me.columnBranch = New Global.System.Data.DataColumn("Branch", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBranch)
            Me.columnMachine_No = New Global.System.Data.DataColumn("Machine No", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachine_No)
            Me.columnatt_month = New Global.System.Data.DataColumn("att_month", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnatt_month)
            Me.columnemp_id = New Global.System.Data.DataColumn("emp_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemp_id)
            Me.columncard_number = New Global.System.Data.DataColumn("card_number", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncard_number)
            Me.columnin_time = New Global.System.Data.DataColumn("in_time", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnin_time)
            Me.columnout_time = New Global.System.Data.DataColumn("out_time", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnout_time)
            Me.columndev_id = New Global.System.Data.DataColumn("dev_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndev_id)
            Me.columnshiftgroup_id = New Global.System.Data.DataColumn("shiftgroup_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshiftgroup_id)
            Me.columnshift_id = New Global.System.Data.DataColumn("shift_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_id)
            Me.columntot_min = New Global.System.Data.DataColumn("tot_min", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_min)
            Me.columnot_minute = New Global.System.Data.DataColumn("ot_minute", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnot_minute)
            Me.columntot_hrs = New Global.System.Data.DataColumn("tot_hrs", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_hrs)
            Me.columnshift_late_minute = New Global.System.Data.DataColumn("shift_late_minute", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_late_minute)
            Me.columnearly_dep_minute = New Global.System.Data.DataColumn("early_dep_minute", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnearly_dep_minute)
            Me.columnwork_id = New Global.System.Data.DataColumn("work_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwork_id)
            Me.columnday_status = New Global.System.Data.DataColumn("day_status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnday_status)
            Me.columnshift = New Global.System.Data.DataColumn("shift", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift)
            Me.columnshift_start = New Global.System.Data.DataColumn("shift_start", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_start)
            Me.columnshift_end = New Global.System.Data.DataColumn("shift_end", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_end)
            Me.columnshift_minute = New Global.System.Data.DataColumn("shift_minute", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnshift_minute)
            Me.columnwork_status = New Global.System.Data.DataColumn("work_status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwork_status)
            Me.columnShift_Group = New Global.System.Data.DataColumn("Shift_Group", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShift_Group)
            Me.columnremarks_ = New Global.System.Data.DataColumn("remarks ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnremarks_)
            Me.columnLUNCH_IN = New Global.System.Data.DataColumn("LUNCH_IN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLUNCH_IN)
            Me.columnLUNCH_OUT = New Global.System.Data.DataColumn("LUNCH_OUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLUNCH_OUT)
            Me.columnlunch_break = New Global.System.Data.DataColumn("lunch_break", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlunch_break)
            Me.columnACTUAL_BREAK = New Global.System.Data.DataColumn("ACTUAL_BREAK", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACTUAL_BREAK)
            Me.columnSHORT_DAY = New Global.System.Data.DataColumn("SHORT_DAY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSHORT_DAY)
            Me.columnEXECC_TIME = New Global.System.Data.DataColumn("EXECC_TIME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXECC_TIME)
            Me.columnrow_num = New Global.System.Data.DataColumn("row_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrow_num)
            Me.columnActual_working_less = New Global.System.Data.DataColumn("Actual_working_less", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActual_working_less)
            Me.columntot_present = New Global.System.Data.DataColumn("tot_present", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_present)
            Me.columntot_absent = New Global.System.Data.DataColumn("tot_absent", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_absent)
            Me.columntot_holiday = New Global.System.Data.DataColumn("tot_holiday", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_holiday)
            Me.columnMIS_PUNCH = New Global.System.Data.DataColumn("MIS_PUNCH", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMIS_PUNCH)
            Me.columnShort_total = New Global.System.Data.DataColumn("Short_total", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShort_total)
            Me.columnEXCESS_TOTAL = New Global.System.Data.DataColumn("EXCESS_TOTAL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXCESS_TOTAL)
            Me.columntotal_actual_hour = New Global.System.Data.DataColumn("total_actual_hour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_actual_hour)
            Me._column_Department_ = New Global.System.Data.DataColumn("[Department]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_Department_)
            Me.columnSick_leave = New Global.System.Data.DataColumn("Sick_leave", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSick_leave)
            Me.columnComp_leave = New Global.System.Data.DataColumn("Comp_leave", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComp_leave)
            Me.columnApproved_leave = New Global.System.Data.DataColumn("Approved_leave", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnApproved_leave)
            Me.columnAnnual_leave = New Global.System.Data.DataColumn("Annual_leave", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnnual_leave)
            Me.columnAnnual_balance = New Global.System.Data.DataColumn("Annual_balance", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAnnual_balance)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewMonthly_LunchRow() As Monthly_LunchRow
            Return CType(Me.NewRow,Monthly_LunchRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Monthly_LunchRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Monthly_LunchRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent Monthly_LunchRowChanged(Me, New Monthly_LunchRowChangeEvent(CType(e.Row,Monthly_LunchRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent Monthly_LunchRowChanging(Me, New Monthly_LunchRowChangeEvent(CType(e.Row,Monthly_LunchRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent Monthly_LunchRowDeleted(Me, New Monthly_LunchRowChangeEvent(CType(e.Row,Monthly_LunchRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent Monthly_LunchRowDeleting(Me, New Monthly_LunchRowChangeEvent(CType(e.Row,Monthly_LunchRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveMonthly_LunchRow(ByVal row As Monthly_LunchRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As MyReport_New = New MyReport_New
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Monthly_LunchDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class Salary_Report_DubaiDataTable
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
        
        Private columnDaysname As Global.System.Data.DataColumn
        
        Private columnI_II_half As Global.System.Data.DataColumn
        
        Private columnrow_num As Global.System.Data.DataColumn
        
        Private columnGender As Global.System.Data.DataColumn
        
        Private columntot_Hr As Global.System.Data.DataColumn
        
        Private columnInout As Global.System.Data.DataColumn
        
        Private columnCategory As Global.System.Data.DataColumn
        
        Private columntotal_late_arr As Global.System.Data.DataColumn
        
        Private columntotal_early_dep As Global.System.Data.DataColumn
        
        Private columntotal_absent As Global.System.Data.DataColumn
        
        Private columnDaysInMonth As Global.System.Data.DataColumn
        
        Private columnto_AvgIntime As Global.System.Data.DataColumn
        
        Private columnto_AvgOuttime As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Salary_Report_Dubai"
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
        
    End Class
    
End Class
