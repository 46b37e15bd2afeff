Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TemplateRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property remarks() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.remarksColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'remarks' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.remarksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property early_dep_minute() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.early_dep_minuteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'early_dep_minute' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.early_dep_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_late_minute() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.shift_late_minuteColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_late_minute' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.shift_late_minuteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property row_num() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.row_numColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'row_num' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.row_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property att_month() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.att_monthColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'att_month' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.att_monthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property late_from() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.late_fromColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'late_from' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.late_fromColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total_Days() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.Total_DaysColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Total_Days' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.Total_DaysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istemplate_detailsNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.template_detailsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settemplate_detailsNull()
            Me(Me.tableTemplate.template_detailsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnameNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnameNull()
            Me(Me.tableTemplate.nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemployee_codeNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.employee_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemployee_codeNull()
            Me(Me.tableTemplate.employee_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemployee_nameNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.employee_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemployee_nameNull()
            Me(Me.tableTemplate.employee_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBranchNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.BranchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBranchNull()
            Me(Me.tableTemplate.BranchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDepartmentNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.DepartmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDepartmentNull()
            Me(Me.tableTemplate.DepartmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDesignationNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.DesignationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDesignationNull()
            Me(Me.tableTemplate.DesignationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.Machine_NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachine_NoNull()
            Me(Me.tableTemplate.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompanyNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.CompanyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompanyNull()
            Me(Me.tableTemplate.CompanyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscard_noNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.card_noColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcard_noNull()
            Me(Me.tableTemplate.card_noColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfather_nameNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.father_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfather_nameNull()
            Me(Me.tableTemplate.father_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsremarksNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.remarksColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetremarksNull()
            Me(Me.tableTemplate.remarksColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isearly_dep_minuteNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.early_dep_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setearly_dep_minuteNull()
            Me(Me.tableTemplate.early_dep_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_late_minuteNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.shift_late_minuteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_late_minuteNull()
            Me(Me.tableTemplate.shift_late_minuteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isrow_numNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.row_numColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setrow_numNull()
            Me(Me.tableTemplate.row_numColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isatt_monthNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.att_monthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setatt_monthNull()
            Me(Me.tableTemplate.att_monthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islate_fromNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.late_fromColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlate_fromNull()
            Me(Me.tableTemplate.late_fromColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTotal_DaysNull() As Boolean
            Return Me.IsNull(Me.tableTemplate.Total_DaysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTotal_DaysNull()
            Me(Me.tableTemplate.Total_DaysColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Emp_Leave_DetailRow
        Inherits Global.System.Data.DataRow
        
        Private tableEmp_Leave_Detail As Emp_Leave_DetailDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableEmp_Leave_Detail = CType(Me.Table,Emp_Leave_DetailDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Code() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.Employee_CodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Code' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.Employee_CodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Employee_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.Employee_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Employee Name' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.Employee_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Branch() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.BranchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Branch' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.BranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Department() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.DepartmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Department' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.DepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Designation() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.DesignationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Designation' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.DesignationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Machine_No() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.Machine_NoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine No' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.Machine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.employee_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_id' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.employee_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property leave_type() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.leave_typeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'leave_type' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.leave_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property opening() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.openingColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'opening' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.openingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property taken() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.takenColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'taken' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.takenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property year() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.yearColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'year' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.yearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property balance() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.balanceColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'balance' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Company_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.Company_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company Name' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.Company_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Comp_Address() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.Comp_AddressColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Comp_Address' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.Comp_AddressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property disp_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.disp_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'disp_name' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.disp_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FromDate() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.FromDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FromDate' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.FromDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ToDate() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.ToDateColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ToDate' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.ToDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property leave_status() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.leave_statusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'leave_status' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.leave_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MonthName() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.MonthNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MonthName' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.MonthNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Month() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.MonthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Month' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.MonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property reason() As String
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.reasonColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'reason' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.reasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Leave_EnCash() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.Leave_EnCashColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Leave EnCash' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.Leave_EnCashColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Previous_Taken() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableEmp_Leave_Detail.Previous_TakenColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Previous Taken' in table 'Emp_Leave_Detail' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableEmp_Leave_Detail.Previous_TakenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_CodeNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.Employee_CodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_CodeNull()
            Me(Me.tableEmp_Leave_Detail.Employee_CodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmployee_NameNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.Employee_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmployee_NameNull()
            Me(Me.tableEmp_Leave_Detail.Employee_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBranchNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.BranchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBranchNull()
            Me(Me.tableEmp_Leave_Detail.BranchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDepartmentNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.DepartmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDepartmentNull()
            Me(Me.tableEmp_Leave_Detail.DepartmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDesignationNull() As Boolean
            Return Me.IsNull(Me.tableEmp_Leave_Detail.DesignationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDesignationNull()
            Me(Me.tableEmp_Leave_Detail.DesignationColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
