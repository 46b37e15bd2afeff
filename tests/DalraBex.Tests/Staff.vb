Imports DalraBex

''' <summary>
''' A small company for the screen tests: one branch, the General shift (09:00-18:00), an employee
''' group off on Sundays, and employees 1 (E101, card 101) and 2 (E102, card 102); and, beside Ui,
''' a user control shown in a window, a grid's table and row, a click answered No, the terminal
''' listener stopped.
''' </summary>
Public Module Staff
    Private ReadOnly Tables() As String = {"employees", "branch_master", "company_detail", "grp_master_assign", "emp_shift_schedule",
        "Tran_DeviceAttRec", "emp_attendance_tra", "emp_working_tra", "emp_leave_entry", "emp_common_master", "category_master_tra",
        "tbl_team", "Device_info", "login_info", "App_Config"}

    Public Sub Reset(ByVal db As Database)
        For Each strTable As String In Tables
            db.Execute("delete from " & strTable)
        Next
        db.Execute("delete from shift_master where id not in (101, 102)")
        db.Execute("insert into company_detail (id, code, company_nm, addressL1) values (1, 'C1', 'Weld Works', 'Main Road')")
        db.Execute("insert into branch_master (id, name) values (1, 'Head Office')")
        db.Execute("insert into category_master_tra (id, name, first_weekly_off) values (1, 'Staff', 'Sunday')")
        db.Execute("insert into shift_master (id, name, shift_start, shift_end, shift_minute) values (1, 'General', '1900-01-01 09:00', '1900-01-01 18:00', 540)")
        db.Execute("insert into login_info (id, login_name, user_password) values (1, 'admin', 'x')")
        Employee(db, 1, "E101", "101", "Asha", "Rao")
        Employee(db, 2, "E102", "102", "Ravi", "Kumar")
        m_Variable.intGlobalUserID = 1
        m_Variable.blnSqlServer = True
        m_Variable.blnAccess = False
        m_Variable.blnOracle = False
    End Sub

    Public Sub Employee(ByVal db As Database, ByVal intId As Integer, ByVal strCode As String, ByVal strCard As String, ByVal strFirst As String, ByVal strLast As String)
        db.Execute("insert into employees (employee_id, employee_code, employee_fname, employee_lname, gender, comp_id, branch_id, category_id, shift_id, card_no, join_date) values (" &
                   intId & ", '" & strCode & "', '" & strFirst & "', '" & strLast & "', 'Female', 1, 1, 1, 1, '" & strCard & "', '2020-01-01')")
    End Sub

    ''' <summary>Device punches of card strCard at the times given (yyyy-MM-dd HH:mm).</summary>
    Public Sub Punch(ByVal db As Database, ByVal strCard As String, ByVal ParamArray strTimes() As String)
        For Each strTime As String In strTimes
            db.Execute("insert into Tran_DeviceAttRec (Punch_month, Emp_id, Card_Number, Att_PunchRecDate, Punch_RawDate, Dev_Id, Punch_Tag, Aprved_Tag) select '" &
                       strTime.Substring(0, 8) & "01', employee_id, card_no, '" & strTime & "', '" & strTime & "', '1', 'Device', 'D' from employees where card_no='" & strCard & "'")
        Next
    End Sub

    Private strAnswer As String = "Yes"

    ''' <summary>For Ui.Run: answers a message box with No inside ClickNo (else leaves it to Ui).</summary>
    Public Function Answering(ByVal frm As Form) As Boolean
        If strAnswer = "Yes" Or frm.GetType.Name <> "MessageBoxForm" Then Return False
        Ui.Answer(frm, strAnswer)
        Return True
    End Function

    ''' <summary>Clicks button strName answering its message boxes No (with Ui.Run(..., AddressOf Answering)).</summary>
    Public Sub ClickNo(ByVal parent As Control, ByVal strName As String)
        strAnswer = "No"
        Try
            Ui.Click(parent, strName)
        Finally
            strAnswer = "Yes"
        End Try
    End Sub

    ''' <summary>Shows a user control in a window of its own.</summary>
    Public Function Host(ByVal ctl As Control) As Form
        Dim frm As New Form With {.Width = 1100, .Height = 700, .ShowInTaskbar = False}
        frm.Controls.Add(ctl)
        Return Ui.Open(frm)
    End Function

    ''' <summary>The table grid strName shows.</summary>
    Public Function GridTable(ByVal parent As Control, ByVal strName As String) As DataTable
        Return CType(Ui.Find(Of DataGridView)(parent, strName).DataSource, DataTable)
    End Function

    ''' <summary>Makes the row of grid strName whose column strColumn holds value the current row.</summary>
    Public Sub SelectRow(ByVal parent As Control, ByVal strName As String, ByVal strColumn As String, ByVal value As Object)
        Dim grid As DataGridView = Ui.Find(Of DataGridView)(parent, strName)
        For Each row As DataGridViewRow In grid.Rows
            If CType(row.DataBoundItem, DataRowView)(strColumn).ToString = value.ToString Then
                grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                Exit Sub
            End If
        Next
        Throw New ArgumentException("no row with " & strColumn & " = " & value.ToString)
    End Sub

    ''' <summary>
    ''' Stops the terminal listener an earlier test of this process left running and forgets it: a
    ''' start of the program has none until the login starts it.
    ''' </summary>
    Public Sub StopListener()
        Dim fldClient As Reflection.FieldInfo = GetType(TimeMain).Assembly.GetType("DalraBex.MdlGeneral").GetField("ServerClient")
        Dim client As Object = fldClient.GetValue(Nothing)
        If client IsNot Nothing Then
            Dim server As Object = client.GetType.GetProperty("MyServer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(client)
            If server IsNot Nothing Then CType(server, TCPServer).Disconnect()
        End If
        fldClient.SetValue(Nothing, Nothing)
    End Sub
End Module
