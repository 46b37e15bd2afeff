Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Salary_Report_DubaiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
        Public ReadOnly Property DaysnameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDaysname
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGender
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_HrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_Hr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property InoutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInout
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CategoryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategory
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_late_arrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_late_arr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_early_depColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_early_dep
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property total_absentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntotal_absent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DaysInMonthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDaysInMonth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property to_AvgIntimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnto_AvgIntime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property to_AvgOuttimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnto_AvgOuttime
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As Salary_Report_DubaiRow
            Get
                Return CType(Me.Rows(index),Salary_Report_DubaiRow)
            End Get
        End Property
        
        Public Event Salary_Report_DubaiRowChanging As Salary_Report_DubaiRowChangeEventHandler
        
        Public Event Salary_Report_DubaiRowChanged As Salary_Report_DubaiRowChangeEventHandler
        
        Public Event Salary_Report_DubaiRowDeleting As Salary_Report_DubaiRowChangeEventHandler
        
        Public Event Salary_Report_DubaiRowDeleted As Salary_Report_DubaiRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSalary_Report_DubaiRow(ByVal row As Salary_Report_DubaiRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSalary_Report_DubaiRow( _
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
                    ByVal Daysname As String,  _
                    ByVal I_II_half As String,  _
                    ByVal row_num As String,  _
                    ByVal Gender As String,  _
                    ByVal tot_Hr As String,  _
                    ByVal Inout As String,  _
                    ByVal Category As String,  _
                    ByVal total_late_arr As String,  _
                    ByVal total_early_dep As String,  _
                    ByVal total_absent As String,  _
                    ByVal DaysInMonth As Long,  _
                    ByVal to_AvgIntime As String,  _
                    ByVal to_AvgOuttime As String) As Salary_Report_DubaiRow
            Dim rowSalary_Report_DubaiRow As Salary_Report_DubaiRow = CType(Me.NewRow,Salary_Report_DubaiRow)
            Dim columnValuesArray() As Object = New Object() {month_date, employee_id, tot_absent, tot_present, tot_leave, tot_holiday, tot_att_days, tot_weeklyoff, tot_ot, tot_minute, total_od, tot_hour, paid, employee_code, Employee_Name, Branch, Department, Designation, alw_id, alw_name, alw_nature, nature_id, day_status, Machine_No, sno, Field_Name, Field_Value, VBranch, VDepartment, VDesignation, VMachine_No, _Employee_Code, Company_Name, Comp_Address, total_ot, card_no, father_name, Daysname, I_II_half, row_num, Gender, tot_Hr, Inout, Category, total_late_arr, total_early_dep, total_absent, DaysInMonth, to_AvgIntime, to_AvgOuttime}
            rowSalary_Report_DubaiRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSalary_Report_DubaiRow)
            Return rowSalary_Report_DubaiRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Salary_Report_DubaiDataTable = CType(MyBase.Clone,Salary_Report_DubaiDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Salary_Report_DubaiDataTable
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
            Me.columnDaysname = MyBase.Columns("Daysname")
            Me.columnI_II_half = MyBase.Columns("I_II_half")
            Me.columnrow_num = MyBase.Columns("row_num")
            Me.columnGender = MyBase.Columns("Gender")
            Me.columntot_Hr = MyBase.Columns("tot_Hr")
            Me.columnInout = MyBase.Columns("Inout")
            Me.columnCategory = MyBase.Columns("Category")
            Me.columntotal_late_arr = MyBase.Columns("total_late_arr")
            Me.columntotal_early_dep = MyBase.Columns("total_early_dep")
            Me.columntotal_absent = MyBase.Columns("total_absent")
            Me.columnDaysInMonth = MyBase.Columns("DaysInMonth")
            Me.columnto_AvgIntime = MyBase.Columns("to_AvgIntime")
            Me.columnto_AvgOuttime = MyBase.Columns("to_AvgOuttime")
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
            Me.columnDaysname = New Global.System.Data.DataColumn("Daysname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDaysname)
            Me.columnI_II_half = New Global.System.Data.DataColumn("I_II_half", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnI_II_half)
            Me.columnrow_num = New Global.System.Data.DataColumn("row_num", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrow_num)
            Me.columnGender = New Global.System.Data.DataColumn("Gender", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGender)
            Me.columntot_Hr = New Global.System.Data.DataColumn("tot_Hr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntot_Hr)
            Me.columnInout = New Global.System.Data.DataColumn("Inout", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInout)
            Me.columnCategory = New Global.System.Data.DataColumn("Category", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategory)
            Me.columntotal_late_arr = New Global.System.Data.DataColumn("total_late_arr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_late_arr)
            Me.columntotal_early_dep = New Global.System.Data.DataColumn("total_early_dep", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_early_dep)
            Me.columntotal_absent = New Global.System.Data.DataColumn("total_absent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntotal_absent)
            Me.columnDaysInMonth = New Global.System.Data.DataColumn("DaysInMonth", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDaysInMonth)
            Me.columnto_AvgIntime = New Global.System.Data.DataColumn("to_AvgIntime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnto_AvgIntime)
            Me.columnto_AvgOuttime = New Global.System.Data.DataColumn("to_AvgOuttime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnto_AvgOuttime)
            Me.columntot_weeklyoff.DefaultValue = CType(0,Decimal)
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
        Public Function NewSalary_Report_DubaiRow() As Salary_Report_DubaiRow
            Return CType(Me.NewRow,Salary_Report_DubaiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Salary_Report_DubaiRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Salary_Report_DubaiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.Salary_Report_DubaiRowChangedEvent) Is Nothing) Then
                RaiseEvent Salary_Report_DubaiRowChanged(Me, New Salary_Report_DubaiRowChangeEvent(CType(e.Row,Salary_Report_DubaiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.Salary_Report_DubaiRowChangingEvent) Is Nothing) Then
                RaiseEvent Salary_Report_DubaiRowChanging(Me, New Salary_Report_DubaiRowChangeEvent(CType(e.Row,Salary_Report_DubaiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.Salary_Report_DubaiRowDeletedEvent) Is Nothing) Then
                RaiseEvent Salary_Report_DubaiRowDeleted(Me, New Salary_Report_DubaiRowChangeEvent(CType(e.Row,Salary_Report_DubaiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.Salary_Report_DubaiRowDeletingEvent) Is Nothing) Then
                RaiseEvent Salary_Report_DubaiRowDeleting(Me, New Salary_Report_DubaiRowChangeEvent(CType(e.Row,Salary_Report_DubaiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSalary_Report_DubaiRow(ByVal row As Salary_Report_DubaiRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
