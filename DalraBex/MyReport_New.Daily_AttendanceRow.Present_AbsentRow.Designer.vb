Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Daily_AttendanceRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachine_NoNull()
            Me(Me.tableDaily_Attendance.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isin_timeNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.in_timeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setin_timeNull()
            Me(Me.tableDaily_Attendance.in_timeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isout_timeNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.out_timeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setout_timeNull()
            Me(Me.tableDaily_Attendance.out_timeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispunch_tagNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.punch_tagColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpunch_tagNull()
            Me(Me.tableDaily_Attendance.punch_tagColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshiftgroup_idNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.shiftgroup_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshiftgroup_idNull()
            Me(Me.tableDaily_Attendance.shiftgroup_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_idNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.shift_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_idNull()
            Me(Me.tableDaily_Attendance.shift_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_minNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.tot_minColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_minNull()
            Me(Me.tableDaily_Attendance.tot_minColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isot_minuteNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.ot_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setot_minuteNull()
            Me(Me.tableDaily_Attendance.ot_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_late_minuteNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.shift_late_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_late_minuteNull()
            Me(Me.tableDaily_Attendance.shift_late_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isearly_dep_minuteNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.early_dep_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setearly_dep_minuteNull()
            Me(Me.tableDaily_Attendance.early_dep_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iswork_idNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.work_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setwork_idNull()
            Me(Me.tableDaily_Attendance.work_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isday_statusNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.day_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setday_statusNull()
            Me(Me.tableDaily_Attendance.day_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsshiftNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.shiftColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetshiftNull()
            Me(Me.tableDaily_Attendance.shiftColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_startNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.shift_startColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_startNull()
            Me(Me.tableDaily_Attendance.shift_startColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_endNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.shift_endColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_endNull()
            Me(Me.tableDaily_Attendance.shift_endColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iswork_statusNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.work_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setwork_statusNull()
            Me(Me.tableDaily_Attendance.work_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShift_GroupNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Shift_GroupColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShift_GroupNull()
            Me(Me.tableDaily_Attendance.Shift_GroupColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscard_numberNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.card_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcard_numberNull()
            Me(Me.tableDaily_Attendance.card_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAtt_DateNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Att_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAtt_DateNull()
            Me(Me.tableDaily_Attendance.Att_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsremarksNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.remarksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetremarksNull()
            Me(Me.tableDaily_Attendance.remarksColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istot_hrsNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.tot_hrsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settot_hrsNull()
            Me(Me.tableDaily_Attendance.tot_hrsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompany_NameNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Company_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompany_NameNull()
            Me(Me.tableDaily_Attendance.Company_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsComp_AddressNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Comp_AddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetComp_AddressNull()
            Me(Me.tableDaily_Attendance.Comp_AddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispunch_fromNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.punch_fromColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpunch_fromNull()
            Me(Me.tableDaily_Attendance.punch_fromColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isaprved_tagNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.aprved_tagColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setaprved_tagNull()
            Me(Me.tableDaily_Attendance.aprved_tagColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsI_HalfNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.I_HalfColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetI_HalfNull()
            Me(Me.tableDaily_Attendance.I_HalfColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsII_HalfNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.II_HalfColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetII_HalfNull()
            Me(Me.tableDaily_Attendance.II_HalfColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIn_Time1Null() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.In_Time1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIn_Time1Null()
            Me(Me.tableDaily_Attendance.In_Time1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOut_Time1Null() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Out_Time1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOut_Time1Null()
            Me(Me.tableDaily_Attendance.Out_Time1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBreak_TimeNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Break_TimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBreak_TimeNull()
            Me(Me.tableDaily_Attendance.Break_TimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTemp_inNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Temp_inColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTemp_inNull()
            Me(Me.tableDaily_Attendance.Temp_inColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTemp_outNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Temp_outColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTemp_outNull()
            Me(Me.tableDaily_Attendance.Temp_outColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAbnormal_inNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Abnormal_inColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAbnormal_inNull()
            Me(Me.tableDaily_Attendance.Abnormal_inColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAbnormal_OutNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.Abnormal_OutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAbnormal_OutNull()
            Me(Me.tableDaily_Attendance.Abnormal_OutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGenderNull() As Boolean
            Return Me.IsNull(Me.tableDaily_Attendance.GenderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGenderNull()
            Me(Me.tableDaily_Attendance.GenderColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Present_AbsentRow
        Inherits Global.System.Data.DataRow
        
        Private tablePresent_Absent As Present_AbsentDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePresent_Absent = CType(Me.Table,Present_AbsentDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.Employee_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Code' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.Employee_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.Employee_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Name' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.Employee_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Branch() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.BranchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Branch' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.BranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Department() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.DepartmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Department' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.DepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Designation() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.DesignationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Designation' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.DesignationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Grade() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.GradeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Grade' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.GradeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Card_No() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.Card_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Card No' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.Card_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Machine_No() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.Machine_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine No' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.Machine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property att_punchrecdate() As Date
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.att_punchrecdateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'att_punchrecdate' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.att_punchrecdateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property remarks() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.remarksColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'remarks' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.remarksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Punch_Date() As Date
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.Punch_DateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Punch_Date' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.Punch_DateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sr_NO() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.Sr_NOColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Sr_NO' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.Sr_NOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property InOut() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.InOutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InOut' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.InOutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Company_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.Company_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company Name' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.Company_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comp_Address() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.Comp_AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comp_Address' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.Comp_AddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property punch_from() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.punch_fromColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'punch_from' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.punch_fromColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property aprved_tag() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.aprved_tagColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'aprved_tag' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.aprved_tagColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.shiftColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.shiftColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property in_time() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.in_timeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'in_time' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.in_timeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property out_time() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.out_timeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'out_time' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.out_timeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property punch_img() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.punch_imgColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'punch_img' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.punch_imgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property emp_img() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.emp_imgColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'emp_img' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.emp_imgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property row_num() As String
            Get
                Try 
                    Return CType(Me(Me.tablePresent_Absent.row_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'row_num' in table 'Present_Absent' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePresent_Absent.row_numColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
