Imports System.IO
Imports System.Reflection
Imports BCLWeldaRo
Imports DalraBex
Imports Xunit

''' <summary>
''' The start of DalraBex (My.Application with TimeMain as main form, TimeMain.Admin_Load) on a machine
''' without start_up.ini and without licence: the database configuration dialog, then the licence gate,
''' which stays closed; and on one whose database refuses the login: the request to restart.
''' </summary>
<Collection("Database")>
Public Class StartTests

    Private ReadOnly Server As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_SERVER"), "127.0.0.1,14330")
    Private ReadOnly User As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_USER"), "sa")
    Private ReadOnly Password As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_PASSWORD"), "DalraBex#2024")

    ''' <summary>Runs the program's entry point as a start of the program does; returns the windows seen.</summary>
    Private Function Start(ByVal onDialog As Func(Of Form, Boolean)) As List(Of String)
        ' Each start is a new process: no main window is left from a start before.
        GetType(MyApplication).GetField("TimeMain", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        m_Variable.intGlobalUserID = 0
        Dim main As MethodInfo = GetType(TimeMain).Assembly.EntryPoint
        Assert.Equal("DalraBex.My.MyApplication", main.DeclaringType.FullName)
        ' The start ends in Admin_Load, before the main window shows; the program ends without an exception.
        Return Ui.Run(Sub()
                          Try
                              main.Invoke(Nothing, New Object() {New String() {}})
                          Catch ex As TargetInvocationException
                              Throw ex.InnerException
                          End Try
                      End Sub, onDialog)
    End Function

    Private Function Count(ByVal strTable As String) As Integer
        Using dev As New BCLDevice(m_Variable.G_ConString, 0, "SQL")
            Return CInt(dev.ExecuteProcedure("select count(*) from " & strTable, "SQL").Rows(0)(0))
        End Using
    End Function

    ''' <summary>A start whose database refuses the login asks for a restart and ends.</summary>
    <Fact>
    Public Sub ADatabaseThatCannotBeReachedEndsTheProgram()
        Dim strIni As String = Path.Combine(Application.StartupPath, "start_up.ini")
        IOFunction.SaveEncriptFile(strIni, "SQL^SQL SERVER^NO^" & Server & "^" & User & "^wrong^Server")
        Dim strGlobals() As String = {m_Variable.G_strDbPassword, m_Variable.G_strDatabaseNm, m_Variable.G_ConString}
        Try
            Assert.Equal({"Restart DalraBex: Please restart application...."}, Start(Nothing))
        Finally
            File.Delete(strIni)
            m_Variable.G_strDbPassword = strGlobals(0) : m_Variable.G_strDatabaseNm = strGlobals(1) : m_Variable.G_ConString = strGlobals(2)
        End Try
    End Sub

    <Fact>
    Public Sub ConfiguresTheDatabaseFromNothingAndStopsAtTheLicenceGate()
        Dim strIni As String = Path.Combine(Application.StartupPath, "start_up.ini")
        File.Delete(strIni)
        Assert.False(File.Exists(Path.Combine(Application.StartupPath, "Lic.ini")))
        ' A clean machine: no DalraBex_Att, and no connection of this process left open on one.
        Data.SqlClient.SqlConnection.ClearAllPools()
        Using db As New BCLCreateDatabase("Data Source=" & Server & ";Initial Catalog=master;User ID=" & User & ";Password=" & Password, "SQL")
            If db.GetDatabaseName("SQL", "DalraBex_Att").Tables("Dbase").Select("name='DalraBex_Att'").Length > 0 Then db.ExecuteQry("drop database [DalraBex_Att]", "SQL")
        End Using
        Dim strGlobals() As String = {m_Variable.G_strDbServer, m_Variable.G_strServerNm, m_Variable.G_strDatabaseNm, m_Variable.G_ConString}
        Try
            ' First start: the configuration dialog makes the database and saves the settings.
            Dim seen As List(Of String) = Start(
                Function(f)
                    If Not TypeOf f Is frmDdConfig Then Return False
                    Ui.Find(Of ComboBox)(f, "cbo_ServerType").SelectedItem = "SQL SERVER"
                    Ui.Find(Of ComboBox)(f, "cbo_AuthMode").SelectedItem = "SQL SERVER"
                    Ui.Find(Of TextBox)(f, "txt_Server").Text = Server
                    Ui.Find(Of TextBox)(f, "txt_UserName").Text = User
                    Ui.Find(Of TextBox)(f, "txt_Password").Text = Password
                    Ui.Click(f, "btn_CreateDb")
                    Ui.Click(f, "btn_Save")
                    Return True
                End Function)
            Assert.Equal(New String() {"Database Configuration: frmDdConfig", "Create Database: Database DalraBex_Att created.", ": frmRegistration", "configure file is missing: sorry could not register with the License server"}, seen.ToArray)
            Assert.Equal("SQL^SQL SERVER^NO^" & Server & "^" & User & "^" & Password & "^Server", IOFunction.ReadDecriptFile(strIni))
            Assert.Equal("DalraBex_Att", m_Variable.G_strDatabaseNm)
            Assert.Equal(1, Count("popup_setup"))

            ' Second start: connects with start_up.ini and ends at the licence gate again; no trial is made.
            seen = Start(Nothing)
            Assert.Equal(New String() {": frmRegistration", "configure file is missing: sorry could not register with the License server"}, seen.ToArray)
            Assert.False(File.Exists(Path.Combine(Application.StartupPath, "Lic.ini")))
            Assert.False(File.Exists(m_Variable.strWindowPath))
            Assert.Equal(0, Count("company_rules"))
            Assert.True(m_Variable.intGlobalUserID <= 0)
        Finally
            File.Delete(strIni)
            m_Variable.G_strDbServer = strGlobals(0) : m_Variable.G_strServerNm = strGlobals(1) : m_Variable.G_strDatabaseNm = strGlobals(2) : m_Variable.G_ConString = strGlobals(3)
        End Try
    End Sub

End Class
