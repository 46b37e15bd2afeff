Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Salary_ReportRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_leave() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.tot_leaveColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_leave' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.tot_leaveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_holiday() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.tot_holidayColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_holiday' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.tot_holidayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_att_days() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.tot_att_daysColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_att_days' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.tot_att_daysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_weeklyoff() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.tot_weeklyoffColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_weeklyoff' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.tot_weeklyoffColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_ot() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.tot_otColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_ot' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.tot_otColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_minute() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.tot_minuteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_minute' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.tot_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_od() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.total_odColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_od' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.total_odColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_hour() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.tot_hourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_hour' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.tot_hourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property paid() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.paidColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'paid' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.paidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_code() As String
            Get
                Return CType(Me(Me.tableSalary_Report.employee_codeColumn),String)
            End Get
            Set
                Me(Me.tableSalary_Report.employee_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.Employee_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Name' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.Employee_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Branch() As String
            Get
                Return CType(Me(Me.tableSalary_Report.BranchColumn),String)
            End Get
            Set
                Me(Me.tableSalary_Report.BranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Department() As String
            Get
                Return CType(Me(Me.tableSalary_Report.DepartmentColumn),String)
            End Get
            Set
                Me(Me.tableSalary_Report.DepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Designation() As String
            Get
                Return CType(Me(Me.tableSalary_Report.DesignationColumn),String)
            End Get
            Set
                Me(Me.tableSalary_Report.DesignationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property alw_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.alw_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alw_id' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.alw_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property alw_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.alw_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alw_name' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.alw_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property alw_nature() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.alw_natureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alw_nature' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.alw_natureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nature_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.nature_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'nature_id' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.nature_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property day_status() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.day_statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'day_status' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.day_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Machine_No() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.Machine_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine No' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.Machine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sno() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.snoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sno' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.snoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Field_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.Field_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Field_Name' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.Field_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Field_Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.Field_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Field_Value' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.Field_ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VBranch() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.VBranchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VBranch' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.VBranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDepartment() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.VDepartmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDepartment' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.VDepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VDesignation() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.VDesignationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VDesignation' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.VDesignationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VMachine_No() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.VMachine_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VMachine No' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.VMachine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _Employee_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report._Employee_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Code' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report._Employee_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Company_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.Company_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company Name' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.Company_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comp_Address() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.Comp_AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comp_Address' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.Comp_AddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_ot() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.total_otColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_ot' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.total_otColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property card_no() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.card_noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'card_no' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.card_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property father_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.father_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'father_name' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.father_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property I_II_half() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.I_II_halfColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'I_II_half' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.I_II_halfColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property row_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.row_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'row_num' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.row_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismonth_dateNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.month_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmonth_dateNull()
            Me(Me.tableSalary_Report.month_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemployee_idNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.employee_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemployee_idNull()
            Me(Me.tableSalary_Report.employee_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_absentNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.tot_absentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_absentNull()
            Me(Me.tableSalary_Report.tot_absentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_presentNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.tot_presentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_presentNull()
            Me(Me.tableSalary_Report.tot_presentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_leaveNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.tot_leaveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_leaveNull()
            Me(Me.tableSalary_Report.tot_leaveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_holidayNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.tot_holidayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_holidayNull()
            Me(Me.tableSalary_Report.tot_holidayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_att_daysNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.tot_att_daysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_att_daysNull()
            Me(Me.tableSalary_Report.tot_att_daysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_weeklyoffNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.tot_weeklyoffColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_weeklyoffNull()
            Me(Me.tableSalary_Report.tot_weeklyoffColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_otNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.tot_otColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_otNull()
            Me(Me.tableSalary_Report.tot_otColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_minuteNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.tot_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_minuteNull()
            Me(Me.tableSalary_Report.tot_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_odNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.total_odColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_odNull()
            Me(Me.tableSalary_Report.total_odColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_hourNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.tot_hourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_hourNull()
            Me(Me.tableSalary_Report.tot_hourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspaidNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.paidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpaidNull()
            Me(Me.tableSalary_Report.paidColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_NameNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.Employee_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_NameNull()
            Me(Me.tableSalary_Report.Employee_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isalw_idNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.alw_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setalw_idNull()
            Me(Me.tableSalary_Report.alw_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isalw_nameNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.alw_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setalw_nameNull()
            Me(Me.tableSalary_Report.alw_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isalw_natureNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.alw_natureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setalw_natureNull()
            Me(Me.tableSalary_Report.alw_natureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnature_idNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.nature_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnature_idNull()
            Me(Me.tableSalary_Report.nature_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isday_statusNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.day_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setday_statusNull()
            Me(Me.tableSalary_Report.day_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.Machine_NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachine_NoNull()
            Me(Me.tableSalary_Report.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssnoNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report.snoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsnoNull()
            Me(Me.tableSalary_Report.snoColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
