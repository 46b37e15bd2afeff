Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Present_AbsentRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property temperature() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.temperatureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'temperature' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.temperatureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_CodeNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.Employee_CodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_CodeNull()
            Me(Me.tablePresent_Absent.Employee_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_NameNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.Employee_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_NameNull()
            Me(Me.tablePresent_Absent.Employee_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBranchNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.BranchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBranchNull()
            Me(Me.tablePresent_Absent.BranchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDepartmentNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.DepartmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDepartmentNull()
            Me(Me.tablePresent_Absent.DepartmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDesignationNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.DesignationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDesignationNull()
            Me(Me.tablePresent_Absent.DesignationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGradeNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.GradeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGradeNull()
            Me(Me.tablePresent_Absent.GradeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCard_NoNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.Card_NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCard_NoNull()
            Me(Me.tablePresent_Absent.Card_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.Machine_NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachine_NoNull()
            Me(Me.tablePresent_Absent.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isatt_punchrecdateNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.att_punchrecdateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setatt_punchrecdateNull()
            Me(Me.tablePresent_Absent.att_punchrecdateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsremarksNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.remarksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetremarksNull()
            Me(Me.tablePresent_Absent.remarksColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPunch_DateNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.Punch_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPunch_DateNull()
            Me(Me.tablePresent_Absent.Punch_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSr_NONull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.Sr_NOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSr_NONull()
            Me(Me.tablePresent_Absent.Sr_NOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsInOutNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.InOutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetInOutNull()
            Me(Me.tablePresent_Absent.InOutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompany_NameNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.Company_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompany_NameNull()
            Me(Me.tablePresent_Absent.Company_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsComp_AddressNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.Comp_AddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetComp_AddressNull()
            Me(Me.tablePresent_Absent.Comp_AddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispunch_fromNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.punch_fromColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpunch_fromNull()
            Me(Me.tablePresent_Absent.punch_fromColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isaprved_tagNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.aprved_tagColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setaprved_tagNull()
            Me(Me.tablePresent_Absent.aprved_tagColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsshiftNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.shiftColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetshiftNull()
            Me(Me.tablePresent_Absent.shiftColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isin_timeNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.in_timeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setin_timeNull()
            Me(Me.tablePresent_Absent.in_timeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isout_timeNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.out_timeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setout_timeNull()
            Me(Me.tablePresent_Absent.out_timeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispunch_imgNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.punch_imgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpunch_imgNull()
            Me(Me.tablePresent_Absent.punch_imgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemp_imgNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.emp_imgColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemp_imgNull()
            Me(Me.tablePresent_Absent.emp_imgColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isrow_numNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.row_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setrow_numNull()
            Me(Me.tablePresent_Absent.row_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstemperatureNull() As Boolean
            Return Me.IsNull(Me.tablePresent_Absent.temperatureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettemperatureNull()
            Me(Me.tablePresent_Absent.temperatureColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SchedulerReportRow
        Inherits Global.System.Data.DataRow
        
        Private tableSchedulerReport As SchedulerReportDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSchedulerReport = CType(Me.Table,SchedulerReportDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property att_month() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.att_monthColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'att_month' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.att_monthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property emp_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.emp_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'emp_code' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.emp_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property emp_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.emp_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'emp_name' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.emp_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Location() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.LocationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Location' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.LocationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Department() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.DepartmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Department' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.DepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property In_Time() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.In_TimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'In_Time' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.In_TimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Out_Time() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.Out_TimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Out_Time' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.Out_TimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Work_Hrs() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.Work_HrsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Work_Hrs' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.Work_HrsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property late_minute() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.late_minuteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'late_minute' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.late_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property early_dep_minute() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.early_dep_minuteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'early_dep_minute' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.early_dep_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property count_days() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.count_daysColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'count_days' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.count_daysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property highlight() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.highlightColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'highlight' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.highlightColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property day_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.day_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'day_name' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.day_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property col_sno() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.col_snoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'col_sno' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.col_snoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property row_sno() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSchedulerReport.row_snoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'row_sno' in table 'SchedulerReport' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSchedulerReport.row_snoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isatt_monthNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.att_monthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setatt_monthNull()
            Me(Me.tableSchedulerReport.att_monthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemp_codeNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.emp_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemp_codeNull()
            Me(Me.tableSchedulerReport.emp_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemp_nameNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.emp_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemp_nameNull()
            Me(Me.tableSchedulerReport.emp_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLocationNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.LocationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLocationNull()
            Me(Me.tableSchedulerReport.LocationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDepartmentNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.DepartmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDepartmentNull()
            Me(Me.tableSchedulerReport.DepartmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIn_TimeNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.In_TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIn_TimeNull()
            Me(Me.tableSchedulerReport.In_TimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOut_TimeNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.Out_TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOut_TimeNull()
            Me(Me.tableSchedulerReport.Out_TimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWork_HrsNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.Work_HrsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWork_HrsNull()
            Me(Me.tableSchedulerReport.Work_HrsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islate_minuteNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.late_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlate_minuteNull()
            Me(Me.tableSchedulerReport.late_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isearly_dep_minuteNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.early_dep_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setearly_dep_minuteNull()
            Me(Me.tableSchedulerReport.early_dep_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscount_daysNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.count_daysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcount_daysNull()
            Me(Me.tableSchedulerReport.count_daysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IshighlightNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.highlightColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SethighlightNull()
            Me(Me.tableSchedulerReport.highlightColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isday_nameNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.day_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setday_nameNull()
            Me(Me.tableSchedulerReport.day_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscol_snoNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.col_snoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcol_snoNull()
            Me(Me.tableSchedulerReport.col_snoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isrow_snoNull() As Boolean
            Return Me.IsNull(Me.tableSchedulerReport.row_snoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setrow_snoNull()
            Me(Me.tableSchedulerReport.row_snoColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Dt_Emp_StatusRow
        Inherits Global.System.Data.DataRow
        
        Private tableDt_Emp_Status As Dt_Emp_StatusDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDt_Emp_Status = CType(Me.Table,Dt_Emp_StatusDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property emp_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status.emp_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'emp_id' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status.emp_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status.employee_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_code' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status.employee_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property emp_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status.emp_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'emp_name' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status.emp_nameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
