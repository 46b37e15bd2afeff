Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Dt_PercentageRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemployee_idNull()
            Me(Me.tableDt_Percentage.employee_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_CodeNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.Employee_CodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_CodeNull()
            Me(Me.tableDt_Percentage.Employee_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCard_noNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.Card_noColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCard_noNull()
            Me(Me.tableDt_Percentage.Card_noColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_NameNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.Employee_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_NameNull()
            Me(Me.tableDt_Percentage.Employee_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBranchNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.BranchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBranchNull()
            Me(Me.tableDt_Percentage.BranchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDepartmentNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.DepartmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDepartmentNull()
            Me(Me.tableDt_Percentage.DepartmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDesignationNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.DesignationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDesignationNull()
            Me(Me.tableDt_Percentage.DesignationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.Machine_NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachine_NoNull()
            Me(Me.tableDt_Percentage.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompany_NameNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.Company_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompany_NameNull()
            Me(Me.tableDt_Percentage.Company_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_presentNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.tot_presentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_presentNull()
            Me(Me.tableDt_Percentage.tot_presentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispresnt_perNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.presnt_perColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpresnt_perNull()
            Me(Me.tableDt_Percentage.presnt_perColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_absentNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.tot_absentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_absentNull()
            Me(Me.tableDt_Percentage.tot_absentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isabsnt_perNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.absnt_perColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setabsnt_perNull()
            Me(Me.tableDt_Percentage.absnt_perColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_leaveNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.tot_leaveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_leaveNull()
            Me(Me.tableDt_Percentage.tot_leaveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isleave_perNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.leave_perColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setleave_perNull()
            Me(Me.tableDt_Percentage.leave_perColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_holidayNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.tot_holidayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_holidayNull()
            Me(Me.tableDt_Percentage.tot_holidayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isholiday_perNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.holiday_perColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setholiday_perNull()
            Me(Me.tableDt_Percentage.holiday_perColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_weeklyoffNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.tot_weeklyoffColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_weeklyoffNull()
            Me(Me.tableDt_Percentage.tot_weeklyoffColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isweeklyoff_perNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.weeklyoff_perColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setweeklyoff_perNull()
            Me(Me.tableDt_Percentage.weeklyoff_perColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_otNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.tot_otColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_otNull()
            Me(Me.tableDt_Percentage.tot_otColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_odNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.total_odColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_odNull()
            Me(Me.tableDt_Percentage.total_odColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOd_perNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.Od_perColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOd_perNull()
            Me(Me.tableDt_Percentage.Od_perColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_att_daysNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.tot_att_daysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_att_daysNull()
            Me(Me.tableDt_Percentage.tot_att_daysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstotalDay_perNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.totalDay_perColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettotalDay_perNull()
            Me(Me.tableDt_Percentage.totalDay_perColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_hourNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.tot_hourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_hourNull()
            Me(Me.tableDt_Percentage.tot_hourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_empNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.total_empColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_empNull()
            Me(Me.tableDt_Percentage.total_empColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftNull() As Boolean
            Return Me.IsNull(Me.tableDt_Percentage.ShiftColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftNull()
            Me(Me.tableDt_Percentage.ShiftColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CommandRow
        Inherits Global.System.Data.DataRow
        
        Private tableCommand As CommandDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCommand = CType(Me.Table,CommandDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALUE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCommand.VALUEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VALUE' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.VALUEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OFFTYPE() As String
            Get
                Try 
                    Return CType(Me(Me.tableCommand.OFFTYPEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OFFTYPE' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.OFFTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ABSENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCommand.ABSENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ABSENT' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.ABSENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRESENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCommand.PRESENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PRESENT' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.PRESENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Weekly_Off() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCommand.Weekly_OffColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Weekly_Off' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.Weekly_OffColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMPID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCommand.COMPIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COMPID' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.COMPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMPNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableCommand.COMPNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'COMPNAME' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.COMPNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BRANCHID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCommand.BRANCHIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BRANCHID' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.BRANCHIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BRANCHNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableCommand.BRANCHNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BRANCHNAME' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.BRANCHNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEPTID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCommand.DEPTIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DEPTID' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.DEPTIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEPTNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableCommand.DEPTNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DEPTNAME' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.DEPTNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESIGID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCommand.DESIGIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DESIGID' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.DESIGIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESIGNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableCommand.DESIGNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DESIGNAME' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.DESIGNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EARLYHOUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCommand.EARLYHOURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EARLYHOUR' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.EARLYHOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LATEHOUR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCommand.LATEHOURColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LATEHOUR' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.LATEHOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOOFPERSON() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCommand.NOOFPERSONColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NOOFPERSON' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.NOOFPERSONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LEAVENAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableCommand.LEAVENAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LEAVENAME' in table 'Command' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCommand.LEAVENAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALUENull() As Boolean
            Return Me.IsNull(Me.tableCommand.VALUEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALUENull()
            Me(Me.tableCommand.VALUEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOFFTYPENull() As Boolean
            Return Me.IsNull(Me.tableCommand.OFFTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOFFTYPENull()
            Me(Me.tableCommand.OFFTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsABSENTNull() As Boolean
            Return Me.IsNull(Me.tableCommand.ABSENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetABSENTNull()
            Me(Me.tableCommand.ABSENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRESENTNull() As Boolean
            Return Me.IsNull(Me.tableCommand.PRESENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRESENTNull()
            Me(Me.tableCommand.PRESENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWeekly_OffNull() As Boolean
            Return Me.IsNull(Me.tableCommand.Weekly_OffColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWeekly_OffNull()
            Me(Me.tableCommand.Weekly_OffColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMPIDNull() As Boolean
            Return Me.IsNull(Me.tableCommand.COMPIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMPIDNull()
            Me(Me.tableCommand.COMPIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMPNAMENull() As Boolean
            Return Me.IsNull(Me.tableCommand.COMPNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMPNAMENull()
            Me(Me.tableCommand.COMPNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBRANCHIDNull() As Boolean
            Return Me.IsNull(Me.tableCommand.BRANCHIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBRANCHIDNull()
            Me(Me.tableCommand.BRANCHIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBRANCHNAMENull() As Boolean
            Return Me.IsNull(Me.tableCommand.BRANCHNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBRANCHNAMENull()
            Me(Me.tableCommand.BRANCHNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEPTIDNull() As Boolean
            Return Me.IsNull(Me.tableCommand.DEPTIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEPTIDNull()
            Me(Me.tableCommand.DEPTIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEPTNAMENull() As Boolean
            Return Me.IsNull(Me.tableCommand.DEPTNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEPTNAMENull()
            Me(Me.tableCommand.DEPTNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESIGIDNull() As Boolean
            Return Me.IsNull(Me.tableCommand.DESIGIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESIGIDNull()
            Me(Me.tableCommand.DESIGIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESIGNAMENull() As Boolean
            Return Me.IsNull(Me.tableCommand.DESIGNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESIGNAMENull()
            Me(Me.tableCommand.DESIGNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEARLYHOURNull() As Boolean
            Return Me.IsNull(Me.tableCommand.EARLYHOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEARLYHOURNull()
            Me(Me.tableCommand.EARLYHOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLATEHOURNull() As Boolean
            Return Me.IsNull(Me.tableCommand.LATEHOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLATEHOURNull()
            Me(Me.tableCommand.LATEHOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOOFPERSONNull() As Boolean
            Return Me.IsNull(Me.tableCommand.NOOFPERSONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOOFPERSONNull()
            Me(Me.tableCommand.NOOFPERSONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLEAVENAMENull() As Boolean
            Return Me.IsNull(Me.tableCommand.LEAVENAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLEAVENAMENull()
            Me(Me.tableCommand.LEAVENAMEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Daily_AttendanceRow
        Inherits Global.System.Data.DataRow
        
        Private tableDaily_Attendance As Daily_AttendanceDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDaily_Attendance = CType(Me.Table,Daily_AttendanceDataTable)
        End Sub
    End Class
    
End Class
