Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MasterRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setstd_codeNull()
            Me(Me.tableMaster.std_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsstateNull() As Boolean
            Return Me.IsNull(Me.tableMaster.stateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetstateNull()
            Me(Me.tableMaster.stateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscodeNull() As Boolean
            Return Me.IsNull(Me.tableMaster.codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcodeNull()
            Me(Me.tableMaster.codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IswebsiteNull() As Boolean
            Return Me.IsNull(Me.tableMaster.websiteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetwebsiteNull()
            Me(Me.tableMaster.websiteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdeductvalueNull() As Boolean
            Return Me.IsNull(Me.tableMaster.deductvalueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdeductvalueNull()
            Me(Me.tableMaster.deductvalueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrulesNull() As Boolean
            Return Me.IsNull(Me.tableMaster.rulesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrulesNull()
            Me(Me.tableMaster.rulesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstimevalueNull() As Boolean
            Return Me.IsNull(Me.tableMaster.timevalueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettimevalueNull()
            Me(Me.tableMaster.timevalueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_startNull() As Boolean
            Return Me.IsNull(Me.tableMaster.shift_startColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_startNull()
            Me(Me.tableMaster.shift_startColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_endNull() As Boolean
            Return Me.IsNull(Me.tableMaster.shift_endColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_endNull()
            Me(Me.tableMaster.shift_endColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TimeLoss_DailyRow
        Inherits Global.System.Data.DataRow
        
        Private tableTimeLoss_Daily As TimeLoss_DailyDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTimeLoss_Daily = CType(Me.Table,TimeLoss_DailyDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.employee_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_code' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.employee_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.employee_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee name' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.employee_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Branch() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.BranchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Branch' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.BranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Department() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.DepartmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Department' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.DepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Designation() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.DesignationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Designation' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.DesignationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Machine_No() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.Machine_NoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine No' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.Machine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Company_Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.Company_NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company Name' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.Company_NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property card_no() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.card_noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'card_no' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.card_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property total_loss() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.total_lossColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'total_loss' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.total_lossColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ExcessHour() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.ExcessHourColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ExcessHour' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.ExcessHourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Early_hour() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.Early_hourColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Early_hour' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.Early_hourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OverStay() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.OverStayColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OverStay' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.OverStayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property day_status() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.day_statusColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'day_status' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.day_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property disp_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.disp_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'disp_name' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.disp_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_start() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.shift_startColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_start' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.shift_startColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property shift_end() As String
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.shift_endColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'shift_end' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.shift_endColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Att_Month() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTimeLoss_Daily.Att_MonthColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Att_Month' in table 'TimeLoss_Daily' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTimeLoss_Daily.Att_MonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemployee_codeNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.employee_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemployee_codeNull()
            Me(Me.tableTimeLoss_Daily.employee_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemployee_nameNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.employee_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemployee_nameNull()
            Me(Me.tableTimeLoss_Daily.employee_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBranchNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.BranchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBranchNull()
            Me(Me.tableTimeLoss_Daily.BranchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDepartmentNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.DepartmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDepartmentNull()
            Me(Me.tableTimeLoss_Daily.DepartmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDesignationNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.DesignationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDesignationNull()
            Me(Me.tableTimeLoss_Daily.DesignationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachine_NoNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.Machine_NoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachine_NoNull()
            Me(Me.tableTimeLoss_Daily.Machine_NoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCompany_NameNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.Company_NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCompany_NameNull()
            Me(Me.tableTimeLoss_Daily.Company_NameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscard_noNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.card_noColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcard_noNull()
            Me(Me.tableTimeLoss_Daily.card_noColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotal_lossNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.total_lossColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotal_lossNull()
            Me(Me.tableTimeLoss_Daily.total_lossColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExcessHourNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.ExcessHourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExcessHourNull()
            Me(Me.tableTimeLoss_Daily.ExcessHourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEarly_hourNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.Early_hourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEarly_hourNull()
            Me(Me.tableTimeLoss_Daily.Early_hourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOverStayNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.OverStayColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOverStayNull()
            Me(Me.tableTimeLoss_Daily.OverStayColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isday_statusNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.day_statusColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setday_statusNull()
            Me(Me.tableTimeLoss_Daily.day_statusColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdisp_nameNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.disp_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdisp_nameNull()
            Me(Me.tableTimeLoss_Daily.disp_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_startNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.shift_startColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_startNull()
            Me(Me.tableTimeLoss_Daily.shift_startColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isshift_endNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.shift_endColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setshift_endNull()
            Me(Me.tableTimeLoss_Daily.shift_endColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAtt_MonthNull() As Boolean
            Return Me.IsNull(Me.tableTimeLoss_Daily.Att_MonthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAtt_MonthNull()
            Me(Me.tableTimeLoss_Daily.Att_MonthColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TemplateRow
        Inherits Global.System.Data.DataRow
        
        Private tableTemplate As TemplateDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTemplate = CType(Me.Table,TemplateDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property template_details() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.template_detailsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'template_details' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.template_detailsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property name() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'name' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.employee_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_code' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.employee_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property employee_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.employee_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'employee_name' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.employee_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Branch() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.BranchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Branch' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.BranchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Department() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.DepartmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Department' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.DepartmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Designation() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.DesignationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Designation' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.DesignationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Machine_No() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.Machine_NoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Machine_No' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.Machine_NoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Company() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.CompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Company' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.CompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property card_no() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.card_noColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'card_no' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.card_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property father_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableTemplate.father_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'father_name' in table 'Template' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTemplate.father_nameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
