Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Dt_Emp_StatusRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_9Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_9Null()
            Me(Me.tableDt_Emp_Status._9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_10Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_10Null()
            Me(Me.tableDt_Emp_Status._10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_11Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_11Null()
            Me(Me.tableDt_Emp_Status._11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_12Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_12Null()
            Me(Me.tableDt_Emp_Status._12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_13Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_13Null()
            Me(Me.tableDt_Emp_Status._13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_14Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_14Null()
            Me(Me.tableDt_Emp_Status._14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_15Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_15Null()
            Me(Me.tableDt_Emp_Status._15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_16Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_16Null()
            Me(Me.tableDt_Emp_Status._16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_17Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_17Null()
            Me(Me.tableDt_Emp_Status._17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_18Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_18Null()
            Me(Me.tableDt_Emp_Status._18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_19Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_19Null()
            Me(Me.tableDt_Emp_Status._19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_20Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._20Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_20Null()
            Me(Me.tableDt_Emp_Status._20Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_21Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._21Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_21Null()
            Me(Me.tableDt_Emp_Status._21Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_22Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._22Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_22Null()
            Me(Me.tableDt_Emp_Status._22Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_23Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._23Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_23Null()
            Me(Me.tableDt_Emp_Status._23Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_24Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._24Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_24Null()
            Me(Me.tableDt_Emp_Status._24Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_25Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._25Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_25Null()
            Me(Me.tableDt_Emp_Status._25Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_26Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._26Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_26Null()
            Me(Me.tableDt_Emp_Status._26Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_27Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._27Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_27Null()
            Me(Me.tableDt_Emp_Status._27Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_28Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._28Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_28Null()
            Me(Me.tableDt_Emp_Status._28Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_29Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._29Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_29Null()
            Me(Me.tableDt_Emp_Status._29Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_30Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._30Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_30Null()
            Me(Me.tableDt_Emp_Status._30Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_31Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._31Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_31Null()
            Me(Me.tableDt_Emp_Status._31Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isrow_numNull() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status.row_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setrow_numNull()
            Me(Me.tableDt_Emp_Status.row_numColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Monthly_LunchRow
        Inherits Global.System.Data.DataRow
        
        Private tableMonthly_Lunch As Monthly_LunchDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMonthly_Lunch = CType(Me.Table,Monthly_LunchDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Company_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Company_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company Name' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Company_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Employee_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Code' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Employee_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Employee_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Name' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Employee_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Branch() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.BranchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Branch' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.BranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Machine_No() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Machine_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine No' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Machine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property att_month() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.att_monthColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'att_month' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.att_monthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property emp_id() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.emp_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'emp_id' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.emp_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property card_number() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.card_numberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'card_number' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.card_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property in_time() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.in_timeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'in_time' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.in_timeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property out_time() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.out_timeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'out_time' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.out_timeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dev_id() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.dev_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dev_id' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.dev_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shiftgroup_id() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.shiftgroup_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shiftgroup_id' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.shiftgroup_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_id() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.shift_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_id' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.shift_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_min() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.tot_minColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_min' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.tot_minColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ot_minute() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.ot_minuteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ot_minute' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.ot_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tot_hrs() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.tot_hrsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tot_hrs' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.tot_hrsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_late_minute() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.shift_late_minuteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_late_minute' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.shift_late_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property early_dep_minute() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.early_dep_minuteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'early_dep_minute' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.early_dep_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property work_id() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.work_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'work_id' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.work_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property day_status() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.day_statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'day_status' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.day_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.shiftColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.shiftColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_start() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.shift_startColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_start' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.shift_startColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_end() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.shift_endColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_end' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.shift_endColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_minute() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.shift_minuteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_minute' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.shift_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property work_status() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.work_statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'work_status' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.work_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Shift_Group() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.Shift_GroupColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Shift_Group' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.Shift_GroupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property remarks_() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.remarks_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'remarks ' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.remarks_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property [LUNCH_IN]() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.LUNCH_INColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LUNCH_IN' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.LUNCH_INColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property [LUNCH_OUT]() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.LUNCH_OUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LUNCH_OUT' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.LUNCH_OUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lunch_break() As String
            Get
                Try 
                    Return CType(Me(Me.tableMonthly_Lunch.lunch_breakColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'lunch_break' in table 'Monthly_Lunch' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMonthly_Lunch.lunch_breakColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
