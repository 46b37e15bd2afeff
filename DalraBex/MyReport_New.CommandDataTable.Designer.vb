Option Strict Off
Option Explicit On

Partial Public Class MyReport_New
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class CommandDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnVALUE As Global.System.Data.DataColumn
        
        Private columnOFFTYPE As Global.System.Data.DataColumn
        
        Private columnABSENT As Global.System.Data.DataColumn
        
        Private columnPRESENT As Global.System.Data.DataColumn
        
        Private columnWeekly_Off As Global.System.Data.DataColumn
        
        Private columnCOMPID As Global.System.Data.DataColumn
        
        Private columnCOMPNAME As Global.System.Data.DataColumn
        
        Private columnBRANCHID As Global.System.Data.DataColumn
        
        Private columnBRANCHNAME As Global.System.Data.DataColumn
        
        Private columnDEPTID As Global.System.Data.DataColumn
        
        Private columnDEPTNAME As Global.System.Data.DataColumn
        
        Private columnDESIGID As Global.System.Data.DataColumn
        
        Private columnDESIGNAME As Global.System.Data.DataColumn
        
        Private columnEARLYHOUR As Global.System.Data.DataColumn
        
        Private columnLATEHOUR As Global.System.Data.DataColumn
        
        Private columnNOOFPERSON As Global.System.Data.DataColumn
        
        Private columnLEAVENAME As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Command"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VALUEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALUE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OFFTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOFFTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ABSENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnABSENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRESENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRESENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Weekly_OffColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWeekly_Off
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMPIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMPNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BRANCHIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBRANCHID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BRANCHNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBRANCHNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEPTIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEPTID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEPTNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEPTNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESIGIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESIGID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESIGNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESIGNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EARLYHOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEARLYHOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LATEHOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLATEHOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOOFPERSONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOOFPERSON
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LEAVENAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEAVENAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As CommandRow
            Get
                Return CType(Me.Rows(index),CommandRow)
            End Get
        End Property
        
        Public Event CommandRowChanging As CommandRowChangeEventHandler
        
        Public Event CommandRowChanged As CommandRowChangeEventHandler
        
        Public Event CommandRowDeleting As CommandRowChangeEventHandler
        
        Public Event CommandRowDeleted As CommandRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddCommandRow(ByVal row As CommandRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddCommandRow(ByVal VALUE As Integer, ByVal OFFTYPE As String, ByVal ABSENT As Integer, ByVal PRESENT As Integer, ByVal Weekly_Off As Integer, ByVal COMPID As Integer, ByVal COMPNAME As String, ByVal BRANCHID As Integer, ByVal BRANCHNAME As String, ByVal DEPTID As Integer, ByVal DEPTNAME As String, ByVal DESIGID As Integer, ByVal DESIGNAME As String, ByVal EARLYHOUR As Decimal, ByVal LATEHOUR As Decimal, ByVal NOOFPERSON As Integer, ByVal LEAVENAME As String) As CommandRow
            Dim rowCommandRow As CommandRow = CType(Me.NewRow,CommandRow)
            Dim columnValuesArray() As Object = New Object() {VALUE, OFFTYPE, ABSENT, PRESENT, Weekly_Off, COMPID, COMPNAME, BRANCHID, BRANCHNAME, DEPTID, DEPTNAME, DESIGID, DESIGNAME, EARLYHOUR, LATEHOUR, NOOFPERSON, LEAVENAME}
            rowCommandRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCommandRow)
            Return rowCommandRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CommandDataTable = CType(MyBase.Clone,CommandDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CommandDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnVALUE = MyBase.Columns("VALUE")
            Me.columnOFFTYPE = MyBase.Columns("OFFTYPE")
            Me.columnABSENT = MyBase.Columns("ABSENT")
            Me.columnPRESENT = MyBase.Columns("PRESENT")
            Me.columnWeekly_Off = MyBase.Columns("Weekly_Off")
            Me.columnCOMPID = MyBase.Columns("COMPID")
            Me.columnCOMPNAME = MyBase.Columns("COMPNAME")
            Me.columnBRANCHID = MyBase.Columns("BRANCHID")
            Me.columnBRANCHNAME = MyBase.Columns("BRANCHNAME")
            Me.columnDEPTID = MyBase.Columns("DEPTID")
            Me.columnDEPTNAME = MyBase.Columns("DEPTNAME")
            Me.columnDESIGID = MyBase.Columns("DESIGID")
            Me.columnDESIGNAME = MyBase.Columns("DESIGNAME")
            Me.columnEARLYHOUR = MyBase.Columns("EARLYHOUR")
            Me.columnLATEHOUR = MyBase.Columns("LATEHOUR")
            Me.columnNOOFPERSON = MyBase.Columns("NOOFPERSON")
            Me.columnLEAVENAME = MyBase.Columns("LEAVENAME")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnVALUE = New Global.System.Data.DataColumn("VALUE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALUE)
            Me.columnOFFTYPE = New Global.System.Data.DataColumn("OFFTYPE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOFFTYPE)
            Me.columnABSENT = New Global.System.Data.DataColumn("ABSENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnABSENT)
            Me.columnPRESENT = New Global.System.Data.DataColumn("PRESENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRESENT)
            Me.columnWeekly_Off = New Global.System.Data.DataColumn("Weekly_Off", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeekly_Off)
            Me.columnCOMPID = New Global.System.Data.DataColumn("COMPID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPID)
            Me.columnCOMPNAME = New Global.System.Data.DataColumn("COMPNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPNAME)
            Me.columnBRANCHID = New Global.System.Data.DataColumn("BRANCHID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRANCHID)
            Me.columnBRANCHNAME = New Global.System.Data.DataColumn("BRANCHNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBRANCHNAME)
            Me.columnDEPTID = New Global.System.Data.DataColumn("DEPTID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEPTID)
            Me.columnDEPTNAME = New Global.System.Data.DataColumn("DEPTNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEPTNAME)
            Me.columnDESIGID = New Global.System.Data.DataColumn("DESIGID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESIGID)
            Me.columnDESIGNAME = New Global.System.Data.DataColumn("DESIGNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESIGNAME)
            Me.columnEARLYHOUR = New Global.System.Data.DataColumn("EARLYHOUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEARLYHOUR)
            Me.columnLATEHOUR = New Global.System.Data.DataColumn("LATEHOUR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLATEHOUR)
            Me.columnNOOFPERSON = New Global.System.Data.DataColumn("NOOFPERSON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOOFPERSON)
            Me.columnLEAVENAME = New Global.System.Data.DataColumn("LEAVENAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEAVENAME)
            Me.columnVALUE.ReadOnly = true
            Me.columnOFFTYPE.ReadOnly = true
            Me.columnABSENT.ReadOnly = true
            Me.columnPRESENT.ReadOnly = true
            Me.columnWeekly_Off.ReadOnly = true
            Me.columnCOMPID.ReadOnly = true
            Me.columnCOMPNAME.ReadOnly = true
            Me.columnBRANCHID.ReadOnly = true
            Me.columnBRANCHNAME.ReadOnly = true
            Me.columnDEPTID.ReadOnly = true
            Me.columnDEPTNAME.ReadOnly = true
            Me.columnDESIGID.ReadOnly = true
            Me.columnDESIGNAME.ReadOnly = true
            Me.columnEARLYHOUR.ReadOnly = true
            Me.columnLATEHOUR.ReadOnly = true
            Me.columnNOOFPERSON.ReadOnly = true
            Me.columnLEAVENAME.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewCommandRow() As CommandRow
            Return CType(Me.NewRow,CommandRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CommandRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CommandRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CommandRowChanged(Me, New CommandRowChangeEvent(CType(e.Row,CommandRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CommandRowChanging(Me, New CommandRowChangeEvent(CType(e.Row,CommandRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CommandRowDeleted(Me, New CommandRowChangeEvent(CType(e.Row,CommandRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CommandRowDeleting(Me, New CommandRowChangeEvent(CType(e.Row,CommandRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveCommandRow(ByVal row As CommandRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As MyReport_New = New MyReport_New()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "CommandDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class Daily_AttendanceDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnEmployee_Code As Global.System.Data.DataColumn
        
        Private columnEmployee_Name As Global.System.Data.DataColumn
        
        Private columnBranch As Global.System.Data.DataColumn
        
        Private columnDepartment As Global.System.Data.DataColumn
        
        Private columnDesignation As Global.System.Data.DataColumn
        
        Private columnMachine_No As Global.System.Data.DataColumn
        
        Private columnatt_month As Global.System.Data.DataColumn
        
        Private columnemp_id As Global.System.Data.DataColumn
        
        Private columnin_time As Global.System.Data.DataColumn
        
        Private columnout_time As Global.System.Data.DataColumn
        
        Private columnpunch_tag As Global.System.Data.DataColumn
        
        Private columndev_id As Global.System.Data.DataColumn
        
        Private columnshiftgroup_id As Global.System.Data.DataColumn
        
        Private columnshift_id As Global.System.Data.DataColumn
        
        Private columntot_min As Global.System.Data.DataColumn
        
        Private columnot_minute As Global.System.Data.DataColumn
        
        Private columnshift_late_minute As Global.System.Data.DataColumn
        
        Private columnearly_dep_minute As Global.System.Data.DataColumn
        
        Private columnwork_id As Global.System.Data.DataColumn
        
        Private columnday_status As Global.System.Data.DataColumn
        
        Private columnshift As Global.System.Data.DataColumn
        
        Private columnshift_start As Global.System.Data.DataColumn
        
        Private columnshift_end As Global.System.Data.DataColumn
        
        Private columnwork_status As Global.System.Data.DataColumn
        
        Private columnShift_Group As Global.System.Data.DataColumn
        
        Private columncard_number As Global.System.Data.DataColumn
        
        Private columnAtt_Date As Global.System.Data.DataColumn
        
        Private columnremarks As Global.System.Data.DataColumn
        
        Private columntot_hrs As Global.System.Data.DataColumn
        
        Private columnCompany_Name As Global.System.Data.DataColumn
        
        Private columnComp_Address As Global.System.Data.DataColumn
        
        Private columnpunch_from As Global.System.Data.DataColumn
        
        Private columnaprved_tag As Global.System.Data.DataColumn
        
        Private columnI_Half As Global.System.Data.DataColumn
        
        Private columnII_Half As Global.System.Data.DataColumn
        
        Private columnIn_Time1 As Global.System.Data.DataColumn
        
        Private columnOut_Time1 As Global.System.Data.DataColumn
        
        Private columnBreak_Time As Global.System.Data.DataColumn
        
        Private columnTemp_in As Global.System.Data.DataColumn
        
        Private columnTemp_out As Global.System.Data.DataColumn
        
        Private columnAbnormal_in As Global.System.Data.DataColumn
        
        Private columnAbnormal_Out As Global.System.Data.DataColumn
        
        Private columnGender As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Daily_Attendance"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Employee_CodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployee_Code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Employee_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEmployee_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BranchColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBranch
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepartmentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepartment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DesignationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDesignation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Machine_NoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachine_No
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property att_monthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnatt_month
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property emp_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemp_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property in_timeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnin_time
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property out_timeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnout_time
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property punch_tagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpunch_tag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dev_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndev_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shiftgroup_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshiftgroup_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shift_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshift_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_minColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_min
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ot_minuteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnot_minute
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shift_late_minuteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshift_late_minute
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property early_dep_minuteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnearly_dep_minute
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property work_idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwork_id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property day_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnday_status
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shiftColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshift
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shift_startColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshift_start
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property shift_endColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnshift_end
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property work_statusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwork_status
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Shift_GroupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShift_Group
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property card_numberColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncard_number
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Att_DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAtt_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property remarksColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnremarks
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tot_hrsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntot_hrs
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Company_NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompany_Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Comp_AddressColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComp_Address
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property punch_fromColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpunch_from
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property aprved_tagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnaprved_tag
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property I_HalfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnI_Half
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property II_HalfColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnII_Half
            End Get
        End Property
        
    End Class
    
End Class
