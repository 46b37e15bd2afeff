Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class Salary_Report_DubaiRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Gender() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.GenderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Gender' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.GenderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_Hr() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.tot_HrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_Hr' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.tot_HrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Inout() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.InoutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Inout' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.InoutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Category() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.CategoryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Category' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.CategoryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_late_arr() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.total_late_arrColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_late_arr' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.total_late_arrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_early_dep() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.total_early_depColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_early_dep' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.total_early_depColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_absent() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.total_absentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_absent' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.total_absentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DaysInMonth() As Long
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.DaysInMonthColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DaysInMonth' in table 'Salary_Report_Dubai' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.DaysInMonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property to_AvgIntime() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.to_AvgIntimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'to_AvgIntime' in table 'Salary_Report_Dubai' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.to_AvgIntimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property to_AvgOuttime() As String
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report_Dubai.to_AvgOuttimeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'to_AvgOuttime' in table 'Salary_Report_Dubai' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report_Dubai.to_AvgOuttimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismonth_dateNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.month_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmonth_dateNull()
            Me(Me.tableSalary_Report_Dubai.month_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemployee_idNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.employee_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemployee_idNull()
            Me(Me.tableSalary_Report_Dubai.employee_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_absentNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_absentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_absentNull()
            Me(Me.tableSalary_Report_Dubai.tot_absentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_presentNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_presentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_presentNull()
            Me(Me.tableSalary_Report_Dubai.tot_presentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_leaveNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_leaveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_leaveNull()
            Me(Me.tableSalary_Report_Dubai.tot_leaveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_holidayNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_holidayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_holidayNull()
            Me(Me.tableSalary_Report_Dubai.tot_holidayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_att_daysNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_att_daysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_att_daysNull()
            Me(Me.tableSalary_Report_Dubai.tot_att_daysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_weeklyoffNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_weeklyoffColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_weeklyoffNull()
            Me(Me.tableSalary_Report_Dubai.tot_weeklyoffColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_otNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_otColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_otNull()
            Me(Me.tableSalary_Report_Dubai.tot_otColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_minuteNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_minuteNull()
            Me(Me.tableSalary_Report_Dubai.tot_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_odNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.total_odColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_odNull()
            Me(Me.tableSalary_Report_Dubai.total_odColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_hourNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_hourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_hourNull()
            Me(Me.tableSalary_Report_Dubai.tot_hourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspaidNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.paidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpaidNull()
            Me(Me.tableSalary_Report_Dubai.paidColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_NameNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.Employee_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_NameNull()
            Me(Me.tableSalary_Report_Dubai.Employee_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isalw_idNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.alw_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setalw_idNull()
            Me(Me.tableSalary_Report_Dubai.alw_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isalw_nameNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.alw_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setalw_nameNull()
            Me(Me.tableSalary_Report_Dubai.alw_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isalw_natureNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.alw_natureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setalw_natureNull()
            Me(Me.tableSalary_Report_Dubai.alw_natureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnature_idNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.nature_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnature_idNull()
            Me(Me.tableSalary_Report_Dubai.nature_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isday_statusNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.day_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setday_statusNull()
            Me(Me.tableSalary_Report_Dubai.day_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.Machine_NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachine_NoNull()
            Me(Me.tableSalary_Report_Dubai.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssnoNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.snoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsnoNull()
            Me(Me.tableSalary_Report_Dubai.snoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsField_NameNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.Field_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetField_NameNull()
            Me(Me.tableSalary_Report_Dubai.Field_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsField_ValueNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.Field_ValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetField_ValueNull()
            Me(Me.tableSalary_Report_Dubai.Field_ValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVBranchNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.VBranchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVBranchNull()
            Me(Me.tableSalary_Report_Dubai.VBranchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDepartmentNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.VDepartmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDepartmentNull()
            Me(Me.tableSalary_Report_Dubai.VDepartmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVDesignationNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.VDesignationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVDesignationNull()
            Me(Me.tableSalary_Report_Dubai.VDesignationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.VMachine_NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVMachine_NoNull()
            Me(Me.tableSalary_Report_Dubai.VMachine_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_Employee_CodeNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai._Employee_CodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_Employee_CodeNull()
            Me(Me.tableSalary_Report_Dubai._Employee_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompany_NameNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.Company_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompany_NameNull()
            Me(Me.tableSalary_Report_Dubai.Company_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsComp_AddressNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.Comp_AddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetComp_AddressNull()
            Me(Me.tableSalary_Report_Dubai.Comp_AddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_otNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.total_otColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_otNull()
            Me(Me.tableSalary_Report_Dubai.total_otColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscard_noNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.card_noColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcard_noNull()
            Me(Me.tableSalary_Report_Dubai.card_noColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfather_nameNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.father_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfather_nameNull()
            Me(Me.tableSalary_Report_Dubai.father_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDaysnameNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.DaysnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDaysnameNull()
            Me(Me.tableSalary_Report_Dubai.DaysnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsI_II_halfNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.I_II_halfColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetI_II_halfNull()
            Me(Me.tableSalary_Report_Dubai.I_II_halfColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isrow_numNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.row_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setrow_numNull()
            Me(Me.tableSalary_Report_Dubai.row_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGenderNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.GenderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGenderNull()
            Me(Me.tableSalary_Report_Dubai.GenderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_HrNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.tot_HrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_HrNull()
            Me(Me.tableSalary_Report_Dubai.tot_HrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInoutNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.InoutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInoutNull()
            Me(Me.tableSalary_Report_Dubai.InoutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCategoryNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.CategoryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCategoryNull()
            Me(Me.tableSalary_Report_Dubai.CategoryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_late_arrNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.total_late_arrColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_late_arrNull()
            Me(Me.tableSalary_Report_Dubai.total_late_arrColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_early_depNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.total_early_depColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_early_depNull()
            Me(Me.tableSalary_Report_Dubai.total_early_depColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_absentNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.total_absentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_absentNull()
            Me(Me.tableSalary_Report_Dubai.total_absentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDaysInMonthNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.DaysInMonthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDaysInMonthNull()
            Me(Me.tableSalary_Report_Dubai.DaysInMonthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isto_AvgIntimeNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.to_AvgIntimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setto_AvgIntimeNull()
            Me(Me.tableSalary_Report_Dubai.to_AvgIntimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isto_AvgOuttimeNull() As Boolean
            Return Me.IsNull(Me.tableSalary_Report_Dubai.to_AvgOuttimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setto_AvgOuttimeNull()
            Me(Me.tableSalary_Report_Dubai.to_AvgOuttimeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Salary_ReportRow
        Inherits Global.System.Data.DataRow
        
        Private tableSalary_Report As Salary_ReportDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSalary_Report = CType(Me.Table,Salary_ReportDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property month_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.month_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'month_date' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.month_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.employee_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_id' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.employee_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_absent() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.tot_absentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_absent' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.tot_absentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_present() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSalary_Report.tot_presentColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_present' in table 'Salary_Report' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSalary_Report.tot_presentColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
