Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Emp_LeaveRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsreasonNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave.reasonColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetreasonNull()
            Me(Me.tableEmp_Leave.reasonColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLeave_EnCashNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave.Leave_EnCashColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLeave_EnCashNull()
            Me(Me.tableEmp_Leave.Leave_EnCashColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrevious_TakenNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave.Previous_TakenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrevious_TakenNull()
            Me(Me.tableEmp_Leave.Previous_TakenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWO_HNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave.WO_HColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWO_HNull()
            Me(Me.tableEmp_Leave.WO_HColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isrow_numNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave.row_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setrow_numNull()
            Me(Me.tableEmp_Leave.row_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isleave_idNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave.leave_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setleave_idNull()
            Me(Me.tableEmp_Leave.leave_idColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class MasterRow
        Inherits Global.System.Data.DataRow
        
        Private tableMaster As MasterDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMaster = CType(Me.Table,MasterDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMaster.idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'id' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property name() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'name' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property disp_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.disp_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'disp_name' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.disp_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property branch_phoneno() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.branch_phonenoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'branch_phoneno' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.branch_phonenoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property branch_email() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.branch_emailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'branch_email' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.branch_emailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property branch_mobileno() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.branch_mobilenoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'branch_mobileno' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.branch_mobilenoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property address() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.addressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'address' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.addressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property remarks() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.remarksColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'remarks' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.remarksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property applicable_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.applicable_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'applicable_date' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.applicable_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property first_weekly_off() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.first_weekly_offColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'first_weekly_off' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.first_weekly_offColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property second_weekly_off() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.second_weekly_offColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'second_weekly_off' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.second_weekly_offColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property applicable_month() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.applicable_monthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'applicable_month' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.applicable_monthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property category_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.category_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'category_name' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.category_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_grp_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.shift_grp_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_grp_name' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.shift_grp_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pattern_type() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.pattern_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pattern_type' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.pattern_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property start_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.start_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'start_date' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.start_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property end_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.end_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'end_date' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.end_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property on_days() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.on_daysColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'on_days' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.on_daysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property days_status() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.days_statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'days_status' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.days_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property country() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.countryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'country' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.countryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pin_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.pin_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pin_code' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.pin_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property std_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.std_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'std_code' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.std_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property state() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.stateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'state' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.stateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'code' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property website() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.websiteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'website' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.websiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property deductvalue() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMaster.deductvalueColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'deductvalue' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.deductvalueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rules() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.rulesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'rules' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.rulesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property timevalue() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMaster.timevalueColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'timevalue' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.timevalueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_start() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.shift_startColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_start' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.shift_startColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_end() As String
            Get
                Try 
                    Return CType(Me(Me.tableMaster.shift_endColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_end' in table 'Master' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMaster.shift_endColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidNull() As Boolean
            Return Me.IsNull(Me.tableMaster.idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidNull()
            Me(Me.tableMaster.idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnameNull() As Boolean
            Return Me.IsNull(Me.tableMaster.nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnameNull()
            Me(Me.tableMaster.nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdisp_nameNull() As Boolean
            Return Me.IsNull(Me.tableMaster.disp_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdisp_nameNull()
            Me(Me.tableMaster.disp_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isbranch_phonenoNull() As Boolean
            Return Me.IsNull(Me.tableMaster.branch_phonenoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setbranch_phonenoNull()
            Me(Me.tableMaster.branch_phonenoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isbranch_emailNull() As Boolean
            Return Me.IsNull(Me.tableMaster.branch_emailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setbranch_emailNull()
            Me(Me.tableMaster.branch_emailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isbranch_mobilenoNull() As Boolean
            Return Me.IsNull(Me.tableMaster.branch_mobilenoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setbranch_mobilenoNull()
            Me(Me.tableMaster.branch_mobilenoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsaddressNull() As Boolean
            Return Me.IsNull(Me.tableMaster.addressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetaddressNull()
            Me(Me.tableMaster.addressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsremarksNull() As Boolean
            Return Me.IsNull(Me.tableMaster.remarksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetremarksNull()
            Me(Me.tableMaster.remarksColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isapplicable_dateNull() As Boolean
            Return Me.IsNull(Me.tableMaster.applicable_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setapplicable_dateNull()
            Me(Me.tableMaster.applicable_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfirst_weekly_offNull() As Boolean
            Return Me.IsNull(Me.tableMaster.first_weekly_offColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfirst_weekly_offNull()
            Me(Me.tableMaster.first_weekly_offColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issecond_weekly_offNull() As Boolean
            Return Me.IsNull(Me.tableMaster.second_weekly_offColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsecond_weekly_offNull()
            Me(Me.tableMaster.second_weekly_offColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isapplicable_monthNull() As Boolean
            Return Me.IsNull(Me.tableMaster.applicable_monthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setapplicable_monthNull()
            Me(Me.tableMaster.applicable_monthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscategory_nameNull() As Boolean
            Return Me.IsNull(Me.tableMaster.category_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcategory_nameNull()
            Me(Me.tableMaster.category_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_grp_nameNull() As Boolean
            Return Me.IsNull(Me.tableMaster.shift_grp_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_grp_nameNull()
            Me(Me.tableMaster.shift_grp_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispattern_typeNull() As Boolean
            Return Me.IsNull(Me.tableMaster.pattern_typeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpattern_typeNull()
            Me(Me.tableMaster.pattern_typeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstart_dateNull() As Boolean
            Return Me.IsNull(Me.tableMaster.start_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstart_dateNull()
            Me(Me.tableMaster.start_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isend_dateNull() As Boolean
            Return Me.IsNull(Me.tableMaster.end_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setend_dateNull()
            Me(Me.tableMaster.end_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ison_daysNull() As Boolean
            Return Me.IsNull(Me.tableMaster.on_daysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Seton_daysNull()
            Me(Me.tableMaster.on_daysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdays_statusNull() As Boolean
            Return Me.IsNull(Me.tableMaster.days_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdays_statusNull()
            Me(Me.tableMaster.days_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscountryNull() As Boolean
            Return Me.IsNull(Me.tableMaster.countryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcountryNull()
            Me(Me.tableMaster.countryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispin_codeNull() As Boolean
            Return Me.IsNull(Me.tableMaster.pin_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpin_codeNull()
            Me(Me.tableMaster.pin_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isstd_codeNull() As Boolean
            Return Me.IsNull(Me.tableMaster.std_codeColumn)
        End Function
        
    End Class
    
End Class
