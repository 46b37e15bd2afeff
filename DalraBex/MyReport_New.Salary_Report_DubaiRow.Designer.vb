Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Public Partial Class Monthly_LunchRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_actual_hourNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.total_actual_hourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_actual_hourNull()
            Me(Me.tableMonthly_Lunch.total_actual_hourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_Department_Null() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.__Department_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_Department_Null()
            Me(Me.tableMonthly_Lunch.__Department_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSick_leaveNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Sick_leaveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSick_leaveNull()
            Me(Me.tableMonthly_Lunch.Sick_leaveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsComp_leaveNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Comp_leaveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetComp_leaveNull()
            Me(Me.tableMonthly_Lunch.Comp_leaveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsApproved_leaveNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Approved_leaveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetApproved_leaveNull()
            Me(Me.tableMonthly_Lunch.Approved_leaveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAnnual_leaveNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Annual_leaveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAnnual_leaveNull()
            Me(Me.tableMonthly_Lunch.Annual_leaveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAnnual_balanceNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Annual_balanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAnnual_balanceNull()
            Me(Me.tableMonthly_Lunch.Annual_balanceColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Salary_Report_DubaiRow
        Inherits Global.System.Data.DataRow
        
        Private tableSalary_Report_Dubai As Salary_Report_DubaiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSalary_Report_Dubai = CType(Me.Table,Salary_Report_DubaiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property month_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.month_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'month_date' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.month_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.employee_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_id' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.employee_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_absent() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_absentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_absent' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_absentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_present() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_presentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_present' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_presentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_leave() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_leaveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_leave' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_leaveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_holiday() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_holidayColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_holiday' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_holidayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_att_days() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_att_daysColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_att_days' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_att_daysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_weeklyoff() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_weeklyoffColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_weeklyoff' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_weeklyoffColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_ot() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_otColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_ot' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_otColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_minute() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_minuteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_minute' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_od() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.total_odColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_od' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.total_odColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_hour() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_hourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_hour' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_hourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property paid() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.paidColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'paid' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.paidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_code() As String
            Get
                Return CType(Me(Me.tableSalary_Report_Dubai.employee_codeColumn),String)
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.employee_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.Employee_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Name' in table 'Salary_Report_Dubai' is DBNull" & _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.Employee_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Branch() As String
            Get
                Return CType(Me(Me.tableSalary_Report_Dubai.BranchColumn),String)
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.BranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Department() As String
            Get
                Return CType(Me(Me.tableSalary_Report_Dubai.DepartmentColumn),String)
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.DepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Designation() As String
            Get
                Return CType(Me(Me.tableSalary_Report_Dubai.DesignationColumn),String)
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.DesignationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property alw_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.alw_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alw_id' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.alw_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property alw_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.alw_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alw_name' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.alw_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property alw_nature() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.alw_natureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alw_nature' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.alw_natureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nature_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.nature_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nature_id' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.nature_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property day_status() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.day_statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'day_status' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.day_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Machine_No() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.Machine_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine No' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.Machine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sno() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.snoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sno' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.snoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Field_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.Field_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Field_Name' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.Field_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Field_Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.Field_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Field_Value' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.Field_ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VBranch() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.VBranchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VBranch' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.VBranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDepartment() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.VDepartmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDepartment' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.VDepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDesignation() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.VDesignationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDesignation' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.VDesignationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VMachine_No() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.VMachine_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VMachine No' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.VMachine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Employee_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai._Employee_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Code' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai._Employee_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Company_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.Company_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company Name' in table 'Salary_Report_Dubai' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.Company_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comp_Address() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.Comp_AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comp_Address' in table 'Salary_Report_Dubai' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.Comp_AddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_ot() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.total_otColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_ot' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.total_otColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property card_no() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.card_noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'card_no' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.card_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property father_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.father_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'father_name' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.father_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Daysname() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.DaysnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Daysname' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.DaysnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property I_II_half() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.I_II_halfColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'I_II_half' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.I_II_halfColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property row_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.row_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'row_num' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.row_numColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
