Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Monthly_LunchRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ACTUAL_BREAK() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.ACTUAL_BREAKColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACTUAL_BREAK' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.ACTUAL_BREAKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SHORT_DAY() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.SHORT_DAYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SHORT_DAY' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.SHORT_DAYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXECC_TIME() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.EXECC_TIMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EXECC_TIME' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.EXECC_TIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property row_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.row_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'row_num' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.row_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Actual_working_less() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Actual_working_lessColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Actual_working_less' in table 'Monthly_Lunch' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Actual_working_lessColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_present() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.tot_presentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_present' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.tot_presentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_absent() As Double
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.tot_absentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_absent' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.tot_absentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_holiday() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.tot_holidayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_holiday' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.tot_holidayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MIS_PUNCH() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.MIS_PUNCHColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MIS_PUNCH' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.MIS_PUNCHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Short_total() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Short_totalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Short_total' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Short_totalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXCESS_TOTAL() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.EXCESS_TOTALColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EXCESS_TOTAL' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.EXCESS_TOTALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_actual_hour() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.total_actual_hourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_actual_hour' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.total_actual_hourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Department() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.__Department_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '[Department]' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.__Department_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sick_leave() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Sick_leaveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sick_leave' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Sick_leaveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comp_leave() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Comp_leaveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comp_leave' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Comp_leaveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Approved_leave() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Approved_leaveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Approved_leave' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Approved_leaveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Annual_leave() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Annual_leaveColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Annual_leave' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Annual_leaveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Annual_balance() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Annual_balanceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Annual_balance' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Annual_balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompany_NameNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Company_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompany_NameNull()
            Me(Me.tableMonthly_Lunch.Company_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_CodeNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Employee_CodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_CodeNull()
            Me(Me.tableMonthly_Lunch.Employee_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_NameNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Employee_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_NameNull()
            Me(Me.tableMonthly_Lunch.Employee_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBranchNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.BranchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBranchNull()
            Me(Me.tableMonthly_Lunch.BranchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Machine_NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachine_NoNull()
            Me(Me.tableMonthly_Lunch.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isatt_monthNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.att_monthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setatt_monthNull()
            Me(Me.tableMonthly_Lunch.att_monthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemp_idNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.emp_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemp_idNull()
            Me(Me.tableMonthly_Lunch.emp_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscard_numberNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.card_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcard_numberNull()
            Me(Me.tableMonthly_Lunch.card_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isin_timeNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.in_timeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setin_timeNull()
            Me(Me.tableMonthly_Lunch.in_timeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isout_timeNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.out_timeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setout_timeNull()
            Me(Me.tableMonthly_Lunch.out_timeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdev_idNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.dev_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdev_idNull()
            Me(Me.tableMonthly_Lunch.dev_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshiftgroup_idNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.shiftgroup_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshiftgroup_idNull()
            Me(Me.tableMonthly_Lunch.shiftgroup_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_idNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.shift_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_idNull()
            Me(Me.tableMonthly_Lunch.shift_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_minNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.tot_minColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_minNull()
            Me(Me.tableMonthly_Lunch.tot_minColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isot_minuteNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.ot_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setot_minuteNull()
            Me(Me.tableMonthly_Lunch.ot_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_hrsNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.tot_hrsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_hrsNull()
            Me(Me.tableMonthly_Lunch.tot_hrsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_late_minuteNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.shift_late_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_late_minuteNull()
            Me(Me.tableMonthly_Lunch.shift_late_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isearly_dep_minuteNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.early_dep_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setearly_dep_minuteNull()
            Me(Me.tableMonthly_Lunch.early_dep_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iswork_idNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.work_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setwork_idNull()
            Me(Me.tableMonthly_Lunch.work_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isday_statusNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.day_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setday_statusNull()
            Me(Me.tableMonthly_Lunch.day_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsshiftNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.shiftColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetshiftNull()
            Me(Me.tableMonthly_Lunch.shiftColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_startNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.shift_startColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_startNull()
            Me(Me.tableMonthly_Lunch.shift_startColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_endNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.shift_endColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_endNull()
            Me(Me.tableMonthly_Lunch.shift_endColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_minuteNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.shift_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_minuteNull()
            Me(Me.tableMonthly_Lunch.shift_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iswork_statusNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.work_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setwork_statusNull()
            Me(Me.tableMonthly_Lunch.work_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShift_GroupNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Shift_GroupColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShift_GroupNull()
            Me(Me.tableMonthly_Lunch.Shift_GroupColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isremarks_Null() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.remarks_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setremarks_Null()
            Me(Me.tableMonthly_Lunch.remarks_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLUNCH_INNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.LUNCH_INColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLUNCH_INNull()
            Me(Me.tableMonthly_Lunch.LUNCH_INColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLUNCH_OUTNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.LUNCH_OUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLUNCH_OUTNull()
            Me(Me.tableMonthly_Lunch.LUNCH_OUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islunch_breakNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.lunch_breakColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlunch_breakNull()
            Me(Me.tableMonthly_Lunch.lunch_breakColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsACTUAL_BREAKNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.ACTUAL_BREAKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetACTUAL_BREAKNull()
            Me(Me.tableMonthly_Lunch.ACTUAL_BREAKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSHORT_DAYNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.SHORT_DAYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSHORT_DAYNull()
            Me(Me.tableMonthly_Lunch.SHORT_DAYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXECC_TIMENull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.EXECC_TIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXECC_TIMENull()
            Me(Me.tableMonthly_Lunch.EXECC_TIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isrow_numNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.row_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setrow_numNull()
            Me(Me.tableMonthly_Lunch.row_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsActual_working_lessNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Actual_working_lessColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetActual_working_lessNull()
            Me(Me.tableMonthly_Lunch.Actual_working_lessColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_presentNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.tot_presentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_presentNull()
            Me(Me.tableMonthly_Lunch.tot_presentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_absentNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.tot_absentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_absentNull()
            Me(Me.tableMonthly_Lunch.tot_absentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_holidayNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.tot_holidayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_holidayNull()
            Me(Me.tableMonthly_Lunch.tot_holidayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMIS_PUNCHNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.MIS_PUNCHColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMIS_PUNCHNull()
            Me(Me.tableMonthly_Lunch.MIS_PUNCHColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShort_totalNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.Short_totalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShort_totalNull()
            Me(Me.tableMonthly_Lunch.Short_totalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXCESS_TOTALNull() As Boolean
            Return Me.IsNull(Me.tableMonthly_Lunch.EXCESS_TOTALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXCESS_TOTALNull()
            Me(Me.tableMonthly_Lunch.EXCESS_TOTALColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
