Imports System.IO
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests run on: a new database on the SQL Server stand-in (SQL_STANDIN_SERVER, made by the
''' program's own BCLCreateDatabase) holding an employee and four FK terminals in Device_info, their
''' simulated device folders (DALRABEX_DEVICES), and start_up.ini beside the test host, read by the
''' program's MyAction.
''' </summary>
Public Class Setup
    Implements IDisposable

    Public ReadOnly Name As String = "ObveFen_Tests_" & DateTime.Now.ToString("yyyyMMddHHmmssfff")
    Public ReadOnly Today As String = DateTime.Today.ToString("yyyy-MM-dd")
    Public ReadOnly RtPort As Integer = CInt(If(Environment.GetEnvironmentVariable("DALRABEX_RTSVR_PORT"), "7006"))
    Private ReadOnly Server As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_SERVER"), "127.0.0.1,14330")
    Private ReadOnly User As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_USER"), "sa")
    Private ReadOnly Password As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_PASSWORD"), "DalraBex#2024")
    Private ReadOnly devices As String

    Public Sub New()
        Using db As New BCLWeldaRo.BCLCreateDatabase(ConString("master"), "SQL")
            db.ExecuteQry("create database [" & Name & "]", "SQL")
        End Using
        Execute("insert into branch_master (id,name) values (1,'Head Office');" &
                "insert into employees (employee_id,employee_code,employee_fname,employee_lname,gender,branch_id,card_no) values (1,'E001','Asha','Rao','F',1,'1001');" &
                "insert into Device_info (Dev_Id,Dev_Code,Dev_Name,Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_WorkingStat,Product,UniqueId) values " &
                "(1,'1','Gate',1,'IN','NETWORK','FP','127.0.0.1',5005,0,0,0,'Active','F7','')," &
                "(2,'2','Store',1,'OUT','USB','FP','',0,0,0,0,'Active','F7','')," &
                "(3,'3','Lab',1,'IN','COMM PORT','FP','',0,9600,0,3,'Active','F7','')," &
                "(4,'4','Dock',1,'IN','NETWORK','FP','127.0.0.1',5006,0,0,0,'Active','F7','')")

        devices = Path.Combine(Path.GetTempPath(), Name)
        Terminals()
        Environment.SetEnvironmentVariable("DALRABEX_DEVICES", devices)

        Dim variables As New Autodown.mVariable
        variables.SaveEncriptFile(Application.StartupPath & "\start_up.ini", "SQL^SQL^NO^" & Server & "^" & User & "^" & Password & "^SERVER^" & Name)
        GetType(ObveFen.FrmMain).Assembly.GetType("ObveFen.mVariable").GetMethod("MyAction").Invoke(Nothing, Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Application.StartupPath & "\start_up.ini")
        Directory.Delete(devices, True)
    End Sub

    ''' <summary>Writes the terminals' folders afresh, none of their logs read yet.</summary>
    Public Sub Terminals()
        ' Terminal 4 has no address of its own: it is reached only over the connection it dials in.
        Terminal(devices, "door1", "machine=1|ip=127.0.0.1|port=5005", "1001|2020-01-01 08:00:00|1|0", "1001|" & Today & " 08:07:09|1|0")
        Terminal(devices, "usb2", "machine=2|usb=1", "1002|" & Today & " 09:00:00|3|1")
        Terminal(devices, "com3", "machine=3|comport=3", "1003|" & Today & " 10:00:00|2|0")
        Terminal(devices, "door4", "machine=4", "1004|" & Today & " 11:00:00|1|0")
    End Sub

    Private Shared Sub Terminal(ByVal root As String, ByVal name As String, ByVal device As String, ByVal ParamArray logs As String())
        Dim dir As String = Path.Combine(root, name)
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "device.txt"), device.Replace("|", vbLf) & vbLf)
        File.WriteAllText(Path.Combine(dir, "glog.txt"), String.Join(vbLf, logs).Replace("|", vbTab) & vbLf)
    End Sub

    Public Function ConString(Optional ByVal strDatabase As String = Nothing) As String
        Return "Data Source=" & Server & ";Initial Catalog=" & If(strDatabase, Name) & ";User ID=" & User & ";Password=" & Password
    End Function

    Public Sub Execute(ByVal strSql As String)
        Using con As New SqlConnection(ConString())
            con.Open()
            Call New SqlCommand(strSql, con).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The rows of a query, each as its fields joined by "|".</summary>
    Public Function Rows(ByVal strSql As String) As String()
        Dim table As New DataTable
        Call New SqlDataAdapter(strSql, ConString()).Fill(table)
        Return table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    ''' <summary>
    ''' Runs a test's window work on the one UI thread of the tests, as the program has one (the
    ''' window toolkit hands posted work to the thread that first made a window).
    ''' </summary>
    Public Shared Sub OnUiThread(ByVal work As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            UiWork.Add(Sub()
                           Try
                               work()
                           Catch ex As Exception
                               failure = ExceptionDispatchInfo.Capture(ex)
                           End Try
                           done.Set()
                       End Sub)
            If Not done.Wait(TimeSpan.FromSeconds(90)) Then Throw New TimeoutException("The window work did not end (a message box may be open).")
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Shared ReadOnly UiWork As New Concurrent.BlockingCollection(Of Action)
    Private Shared ReadOnly Ui As Thread = StartUi()

    Private Shared Function StartUi() As Thread
        Dim thread As New Thread(Sub()
                                     For Each work In UiWork.GetConsumingEnumerable()
                                         work()
                                     Next
                                 End Sub) With {.IsBackground = True}
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    ''' <summary>Lets the UI thread run its posted work until the condition holds (at most 15 s).</summary>
    Public Shared Function PumpUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(15)
        Do Until condition() OrElse DateTime.Now > until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>Runs one of a form's event handlers, as its control raises it.</summary>
    Public Shared Sub Raise(ByVal form As Form, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>A control or component of a form's designer.</summary>
    Public Shared Function Part(Of T)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(form), T)
    End Function

    Public Shared Function Listening(ByVal port As Integer) As Boolean
        Try
            Using client As New TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function
End Class

<CollectionDefinition("ObveFen")>
Public Class SetupCollection
    Implements ICollectionFixture(Of Setup)
End Class
