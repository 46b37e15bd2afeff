Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Dt_Emp_StatusRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property company_nm() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status.company_nmColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'company_nm' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status.company_nmColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property branch() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status.branchColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'branch' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status.branchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property department() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status.departmentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'department' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status.departmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property designation() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status.designationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'designation' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status.designationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property day_st() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status.day_stColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'day_st' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status.day_stColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _1() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '1' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _2() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '2' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _3() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '3' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _4() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '4' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _5() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '5' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _6() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '6' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _7() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '7' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _8() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '8' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _9() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '9' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _10() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '10' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _11() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '11' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _12() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '12' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _13() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '13' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _14() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '14' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _15() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '15' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _16() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '16' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _17() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '17' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _18() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '18' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _19() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '19' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _20() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '20' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _21() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '21' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _22() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '22' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _23() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '23' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _24() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '24' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _25() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '25' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _26() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '26' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _27() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '27' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _28() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '28' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _29() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '29' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _30() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '30' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _31() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status._31Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '31' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status._31Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property row_num() As String
            Get
                Try 
                    Return CType(Me(Me.tableDt_Emp_Status.row_numColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'row_num' in table 'Dt_Emp_Status' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableDt_Emp_Status.row_numColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isemp_idNull() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status.emp_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setemp_idNull()
            Me(Me.tableDt_Emp_Status.emp_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isemployee_codeNull() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status.employee_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setemployee_codeNull()
            Me(Me.tableDt_Emp_Status.employee_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isemp_nameNull() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status.emp_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setemp_nameNull()
            Me(Me.tableDt_Emp_Status.emp_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Iscompany_nmNull() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status.company_nmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setcompany_nmNull()
            Me(Me.tableDt_Emp_Status.company_nmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsbranchNull() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status.branchColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetbranchNull()
            Me(Me.tableDt_Emp_Status.branchColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdepartmentNull() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status.departmentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdepartmentNull()
            Me(Me.tableDt_Emp_Status.departmentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdesignationNull() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status.designationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdesignationNull()
            Me(Me.tableDt_Emp_Status.designationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isday_stNull() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status.day_stColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setday_stNull()
            Me(Me.tableDt_Emp_Status.day_stColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_1Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_1Null()
            Me(Me.tableDt_Emp_Status._1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_2Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_2Null()
            Me(Me.tableDt_Emp_Status._2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_3Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_3Null()
            Me(Me.tableDt_Emp_Status._3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_4Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_4Null()
            Me(Me.tableDt_Emp_Status._4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_5Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_5Null()
            Me(Me.tableDt_Emp_Status._5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_6Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_6Null()
            Me(Me.tableDt_Emp_Status._6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_7Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_7Null()
            Me(Me.tableDt_Emp_Status._7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_8Null() As Boolean
            Return Me.IsNull(Me.tableDt_Emp_Status._8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_8Null()
            Me(Me.tableDt_Emp_Status._8Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
