Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Emp_Info_PaySlipRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdobNull()
            Me(Me.tableEmp_Info_PaySlip.dobColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsemailNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.emailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetemailNull()
            Me(Me.tableEmp_Info_PaySlip.emailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsComp_IDNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Comp_IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetComp_IDNull()
            Me(Me.tableEmp_Info_PaySlip.Comp_IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompany_NameNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Company_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompany_NameNull()
            Me(Me.tableEmp_Info_PaySlip.Company_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsComp_AddressNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Comp_AddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetComp_AddressNull()
            Me(Me.tableEmp_Info_PaySlip.Comp_AddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isimg_dataNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.img_dataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setimg_dataNull()
            Me(Me.tableEmp_Info_PaySlip.img_dataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isalw_rateNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.alw_rateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setalw_rateNull()
            Me(Me.tableEmp_Info_PaySlip.alw_rateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isded_rateNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.ded_rateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setded_rateNull()
            Me(Me.tableEmp_Info_PaySlip.ded_rateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isded_amtNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.ded_amtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setded_amtNull()
            Me(Me.tableEmp_Info_PaySlip.ded_amtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLeft_DateNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Left_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLeft_DateNull()
            Me(Me.tableEmp_Info_PaySlip.Left_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsgenderNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.genderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetgenderNull()
            Me(Me.tableEmp_Info_PaySlip.genderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsConfirm_DateNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Confirm_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetConfirm_DateNull()
            Me(Me.tableEmp_Info_PaySlip.Confirm_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRetire_DateNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Retire_DateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRetire_DateNull()
            Me(Me.tableEmp_Info_PaySlip.Retire_DateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployeement_TypeNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Employeement_TypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployeement_TypeNull()
            Me(Me.tableEmp_Info_PaySlip.Employeement_TypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBirth_PlaceNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Birth_PlaceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBirth_PlaceNull()
            Me(Me.tableEmp_Info_PaySlip.Birth_PlaceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPermanent_AddressNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Permanent_AddressColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPermanent_AddressNull()
            Me(Me.tableEmp_Info_PaySlip.Permanent_AddressColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMother_NameNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Mother_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMother_NameNull()
            Me(Me.tableEmp_Info_PaySlip.Mother_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmp_GroupNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.Emp_GroupColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmp_GroupNull()
            Me(Me.tableEmp_Info_PaySlip.Emp_GroupColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGradeNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.GradeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGradeNull()
            Me(Me.tableEmp_Info_PaySlip.GradeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPermanentNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.PermanentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPermanentNull()
            Me(Me.tableEmp_Info_PaySlip.PermanentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProbationNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.ProbationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProbationNull()
            Me(Me.tableEmp_Info_PaySlip.ProbationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isrow_numNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Info_PaySlip.row_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setrow_numNull()
            Me(Me.tableEmp_Info_PaySlip.row_numColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Company_ImageRow
        Inherits Global.System.Data.DataRow
        
        Private tableCompany_Image As Company_ImageDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCompany_Image = CType(Me.Table,Company_ImageDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property img_data() As Byte()
            Get
                Return CType(Me(Me.tableCompany_Image.img_dataColumn),Byte())
            End Get
            Set
                Me(Me.tableCompany_Image.img_dataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property emp_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCompany_Image.emp_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'emp_id' in table 'Company_Image' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCompany_Image.emp_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemp_idNull() As Boolean
            Return Me.IsNull(Me.tableCompany_Image.emp_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemp_idNull()
            Me(Me.tableCompany_Image.emp_idColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Shift_ScheduleRow
        Inherits Global.System.Data.DataRow
        
        Private tableShift_Schedule As Shift_ScheduleDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableShift_Schedule = CType(Me.Table,Shift_ScheduleDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftYear() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.ShiftYearColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftYear' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.ShiftYearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftMonth() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.ShiftMonthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftMonth' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.ShiftMonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property month_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.month_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'month_name' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.month_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property month_day() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.month_dayColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'month_day' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.month_dayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property week_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.week_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'week_name' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.week_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property month_date() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.month_dateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'month_date' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.month_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.employee_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_id' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.employee_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.shift_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_id' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.shift_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShiftName() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.ShiftNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ShiftName' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.ShiftNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_start() As Date
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.shift_startColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_start' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.shift_startColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_end() As Date
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.shift_endColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_end' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.shift_endColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Curr_Shift() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.Curr_ShiftColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Curr_Shift' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.Curr_ShiftColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.Employee_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Code' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.Employee_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.Employee_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Name' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.Employee_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Branch() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.BranchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Branch' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.BranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Department() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.DepartmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Department' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.DepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Designation() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.DesignationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Designation' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.DesignationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Machine_No() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.Machine_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine No' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.Machine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Company_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.Company_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company Name' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.Company_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comp_Address() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.Comp_AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comp_Address' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.Comp_AddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property row_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableShift_Schedule.row_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'row_num' in table 'Shift_Schedule' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableShift_Schedule.row_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftYearNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.ShiftYearColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftYearNull()
            Me(Me.tableShift_Schedule.ShiftYearColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftMonthNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.ShiftMonthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftMonthNull()
            Me(Me.tableShift_Schedule.ShiftMonthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismonth_nameNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.month_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmonth_nameNull()
            Me(Me.tableShift_Schedule.month_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismonth_dayNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.month_dayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmonth_dayNull()
            Me(Me.tableShift_Schedule.month_dayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isweek_nameNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.week_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setweek_nameNull()
            Me(Me.tableShift_Schedule.week_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismonth_dateNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.month_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmonth_dateNull()
            Me(Me.tableShift_Schedule.month_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemployee_idNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.employee_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemployee_idNull()
            Me(Me.tableShift_Schedule.employee_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_idNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.shift_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_idNull()
            Me(Me.tableShift_Schedule.shift_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShiftNameNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.ShiftNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShiftNameNull()
            Me(Me.tableShift_Schedule.ShiftNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_startNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.shift_startColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_startNull()
            Me(Me.tableShift_Schedule.shift_startColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_endNull() As Boolean
            Return Me.IsNull(Me.tableShift_Schedule.shift_endColumn)
        End Function
        
    End Class
    
End Class
