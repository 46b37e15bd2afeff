Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet

    Partial Public Class Emp_Leave_DetailRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.Machine_NoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMachine_NoNull()
            Me(Me.tableEmp_Leave_Detail.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isemployee_idNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.employee_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setemployee_idNull()
            Me(Me.tableEmp_Leave_Detail.employee_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isleave_typeNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.leave_typeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setleave_typeNull()
            Me(Me.tableEmp_Leave_Detail.leave_typeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsopeningNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.openingColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetopeningNull()
            Me(Me.tableEmp_Leave_Detail.openingColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IstakenNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.takenColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SettakenNull()
            Me(Me.tableEmp_Leave_Detail.takenColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsyearNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.yearColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetyearNull()
            Me(Me.tableEmp_Leave_Detail.yearColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsbalanceNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.balanceColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetbalanceNull()
            Me(Me.tableEmp_Leave_Detail.balanceColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompany_NameNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.Company_NameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompany_NameNull()
            Me(Me.tableEmp_Leave_Detail.Company_NameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsComp_AddressNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.Comp_AddressColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetComp_AddressNull()
            Me(Me.tableEmp_Leave_Detail.Comp_AddressColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdisp_nameNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.disp_nameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdisp_nameNull()
            Me(Me.tableEmp_Leave_Detail.disp_nameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFromDateNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.FromDateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFromDateNull()
            Me(Me.tableEmp_Leave_Detail.FromDateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsToDateNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.ToDateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetToDateNull()
            Me(Me.tableEmp_Leave_Detail.ToDateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isleave_statusNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.leave_statusColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setleave_statusNull()
            Me(Me.tableEmp_Leave_Detail.leave_statusColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMonthNameNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.MonthNameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMonthNameNull()
            Me(Me.tableEmp_Leave_Detail.MonthNameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMonthNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.MonthColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMonthNull()
            Me(Me.tableEmp_Leave_Detail.MonthColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsreasonNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.reasonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetreasonNull()
            Me(Me.tableEmp_Leave_Detail.reasonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsLeave_EnCashNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.Leave_EnCashColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetLeave_EnCashNull()
            Me(Me.tableEmp_Leave_Detail.Leave_EnCashColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPrevious_TakenNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.Previous_TakenColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPrevious_TakenNull()
            Me(Me.tableEmp_Leave_Detail.Previous_TakenColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class Dt_SummeryRow
        Inherits Global.System.Data.DataRow

        Private tableDt_Summery As Dt_SummeryDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDt_Summery = CType(Me.Table, Dt_SummeryDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property employee_id() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.employee_idColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_id' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDt_Summery.employee_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property sno() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.snoColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sno' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDt_Summery.snoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property alwname() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.alwnameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'alwname' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Summery.alwnameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property day_status() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.day_statusColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'day_status' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableDt_Summery.day_statusColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property No_Days() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.No_DaysColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'No_Days' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDt_Summery.No_DaysColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Employee_code() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.Employee_codeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee_code' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Summery.Employee_codeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Employee_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.Employee_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Name' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Summery.Employee_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Branch() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.BranchColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Branch' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Summery.BranchColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Department() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.DepartmentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Department' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Summery.DepartmentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Designation() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.DesignationColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Designation' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Summery.DesignationColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Machine_No() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.Machine_NoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine No' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Summery.Machine_NoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Company_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.Company_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company Name' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Summery.Company_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property card_no() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Summery.card_noColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'card_no' in table 'Dt_Summery' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Summery.card_noColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isemployee_idNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.employee_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setemployee_idNull()
            Me(Me.tableDt_Summery.employee_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IssnoNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.snoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetsnoNull()
            Me(Me.tableDt_Summery.snoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsalwnameNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.alwnameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetalwnameNull()
            Me(Me.tableDt_Summery.alwnameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isday_statusNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.day_statusColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setday_statusNull()
            Me(Me.tableDt_Summery.day_statusColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNo_DaysNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.No_DaysColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNo_DaysNull()
            Me(Me.tableDt_Summery.No_DaysColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsEmployee_codeNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.Employee_codeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetEmployee_codeNull()
            Me(Me.tableDt_Summery.Employee_codeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsEmployee_NameNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.Employee_NameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetEmployee_NameNull()
            Me(Me.tableDt_Summery.Employee_NameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBranchNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.BranchColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBranchNull()
            Me(Me.tableDt_Summery.BranchColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDepartmentNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.DepartmentColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDepartmentNull()
            Me(Me.tableDt_Summery.DepartmentColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDesignationNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.DesignationColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDesignationNull()
            Me(Me.tableDt_Summery.DesignationColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.Machine_NoColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMachine_NoNull()
            Me(Me.tableDt_Summery.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCompany_NameNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.Company_NameColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCompany_NameNull()
            Me(Me.tableDt_Summery.Company_NameColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Iscard_noNull() As Boolean
            Return Me.IsNull(Me.tableDt_Summery.card_noColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setcard_noNull()
            Me(Me.tableDt_Summery.card_noColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class Dt_Late_OverstayRow
        Inherits Global.System.Data.DataRow

        Private tableDt_Late_Overstay As Dt_Late_OverstayDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDt_Late_Overstay = CType(Me.Table, Dt_Late_OverstayDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property sno() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.snoColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'sno' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDt_Late_Overstay.snoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LateDep_Days() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.LateDep_DaysColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LateDep_Days' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableDt_Late_Overstay.LateDep_DaysColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property day_status() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.day_statusColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'day_status' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableDt_Late_Overstay.day_statusColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property No_Days() As Integer
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.No_DaysColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'No_Days' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableDt_Late_Overstay.No_DaysColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Employee_code() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.Employee_codeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee_code' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Late_Overstay.Employee_codeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Employee_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.Employee_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Name' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Late_Overstay.Employee_NameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Branch() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.BranchColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Branch' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Late_Overstay.BranchColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Department() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.DepartmentColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Department' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Late_Overstay.DepartmentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Designation() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.DesignationColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Designation' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Late_Overstay.DesignationColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Machine_No() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.Machine_NoColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine No' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Late_Overstay.Machine_NoColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Company_Name() As String
            Get
                Try
                    Return CType(Me(Me.tableDt_Late_Overstay.Company_NameColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company Name' in table 'Dt_Late_Overstay' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableDt_Late_Overstay.Company_NameColumn) = value
            End Set
        End Property
    End Class

End Class
