''' <summary>
''' Database configuration. TimeMain.Admin_Load opens it (False) when start_up.ini is missing and
''' then connects with the globals it leaves; the home screen's DB Configuration opens it (True) on
''' the running application, the login and company list screens (False) to change the settings.
''' Save writes start_up.ini (IOFunction.SaveEncriptFile) in the "^" layout Admin_Load reads:
''' SQL Server "SQL^auth mode^instance (NO for none)^server^user^password^app mode",
''' Access "ACCESS^folder of dalrabex_att.mdb^app mode",
''' Oracle "server^user^password^port^instance^ORACLE^app mode".
''' The database name is always DalraBex_Att; Create Database makes it on SQL Server with the
''' product's schema (BCLCreateDatabase).
''' </summary>
Public Class frmDdConfig

    Private ReadOnly blnFromApp As Boolean
    Private blnSaved As Boolean
    ' The connection globals as they were when the dialog opened, put back when it closes unsaved.
    Private strOldSettings() As String
    Private blnOldFlags() As Boolean

    Public Sub New(ByVal blnFromApp As Boolean)
        Me.blnFromApp = blnFromApp
        InitializeComponent()
    End Sub

    Private Sub frmDdConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strOldSettings = New String() {G_strDbServer, G_strAuthMode, G_strInstanceNm, G_strServerNm, G_strDbUserNm, G_strDbPassword, G_strAppMode, G_strDbPath, strOracle_Port, G_strDatabaseNm, G_ConString}
        blnOldFlags = New Boolean() {blnSqlServer, blnAccess, blnOracle}
        cbo_ServerType.SelectedIndex = 0
        cbo_AuthMode.SelectedIndex = 0
        cbo_AppMode.SelectedIndex = 0
        ' Opened on a configured application, the dialog shows the settings in use.
        If G_strDbServer <> "" Then
            If blnAccess Then
                cbo_ServerType.Text = "ACCESS"
            ElseIf blnOracle Then
                cbo_ServerType.Text = "ORACLE"
            Else
                cbo_AuthMode.Text = IIf(G_strAuthMode.ToUpper = "WINDOWS", "WINDOWS", "SQL SERVER")
            End If
            txt_Instance.Text = IIf(G_strInstanceNm.ToUpper = "NO", "", G_strInstanceNm)
            txt_Server.Text = G_strServerNm
            txt_UserName.Text = G_strDbUserNm
            txt_Password.Text = G_strDbPassword
            txt_Port.Text = strOracle_Port
            txt_DbPath.Text = G_strDbPath
            If G_strAppMode = "Client" Then cbo_AppMode.Text = "Client"
        End If
    End Sub

    Private Sub cbo_ServerType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_ServerType.SelectedIndexChanged
        Dim blnSql As Boolean = cbo_ServerType.Text = "SQL SERVER"
        Dim blnAcc As Boolean = cbo_ServerType.Text = "ACCESS"
        cbo_AuthMode.Enabled = blnSql
        btn_CreateDb.Enabled = blnSql
        txt_Port.Enabled = cbo_ServerType.Text = "ORACLE"
        txt_DbPath.Enabled = blnAcc
        txt_Server.Enabled = Not blnAcc
        txt_Instance.Enabled = Not blnAcc
        txt_UserName.Enabled = Not blnAcc
        txt_Password.Enabled = Not blnAcc
    End Sub

    ''' <summary>Puts the typed settings into the connection globals CheckSqlDatabaseConnection reads.</summary>
    Private Sub ApplySettings()
        blnSqlServer = cbo_ServerType.Text = "SQL SERVER"
        blnAccess = cbo_ServerType.Text = "ACCESS"
        blnOracle = cbo_ServerType.Text = "ORACLE"
        G_strDbServer = IIf(blnSqlServer, "SQL", cbo_ServerType.Text)
        G_strAuthMode = cbo_AuthMode.Text
        G_strInstanceNm = IIf(txt_Instance.Text.Trim = "", "NO", txt_Instance.Text.Trim)
        G_strServerNm = txt_Server.Text.Trim
        G_strDbUserNm = txt_UserName.Text.Trim
        G_strDbPassword = txt_Password.Text
        strOracle_Port = txt_Port.Text.Trim
        G_strDbPath = txt_DbPath.Text.Trim
        G_strAppMode = cbo_AppMode.Text
        G_strDatabaseNm = "DalraBex_Att"
    End Sub

    ''' <summary>The start_up.ini line of the typed settings.</summary>
    Private Function StartUpText() As String
        If blnAccess Then
            Return "ACCESS^" & G_strDbPath & "^" & G_strAppMode
        ElseIf blnOracle Then
            Return G_strServerNm & "^" & G_strDbUserNm & "^" & G_strDbPassword & "^" & strOracle_Port & "^" & G_strInstanceNm & "^ORACLE^" & G_strAppMode
        End If
        Return G_strDbServer & "^" & G_strAuthMode & "^" & G_strInstanceNm & "^" & G_strServerNm & "^" & G_strDbUserNm & "^" & G_strDbPassword & "^" & G_strAppMode
    End Function

    Private Function CheckControl() As Boolean
        ep.Clear()
        If cbo_ServerType.Text = "ACCESS" Then
            Return IsInvalidField(txt_DbPath, ep, "Database Path is Required !", "Require!")
        ElseIf IsInvalidField(txt_Server, ep, "Server Name is Required !", "Require!") = False Then
            Return False
        ElseIf cbo_ServerType.Text = "ORACLE" AndAlso IsInvalidField(txt_Port, ep, "Port is Required !", "Require!") = False Then
            Return False
        ElseIf (cbo_ServerType.Text = "ORACLE" Or cbo_AuthMode.Text <> "WINDOWS") AndAlso IsInvalidField(txt_UserName, ep, "User Name is Required !", "Require!") = False Then
            Return False
        End If
        Return True
    End Function

    Private Sub btn_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Test.Click
        If CheckControl() = False Then Exit Sub
        ApplySettings()
        If CheckSqlDatabaseConnection() Then
            MessageBox.Show("Connection succeeded.", "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Sorry could not connect to the database DalraBex_Att. Please check the settings or create the database.", "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Makes the database DalraBex_Att on the SQL Server typed in (its master database is reached
    ''' first) with the product's tables and procedures; the first login then runs the setup wizard.
    ''' </summary>
    Private Sub btn_CreateDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CreateDb.Click
        If CheckControl() = False Then Exit Sub
        ApplySettings()
        G_strDatabaseNm = "master"
        Try
            If CheckSqlDatabaseConnection() = False Then
                MessageBox.Show("Sorry could not connect to sql server. Please try again...!", "Start Sql Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Using objCreateDb As New BCLWeldaRo.BCLCreateDatabase(G_ConString, "SQL")
                Dim dtDb As DataTable = objCreateDb.GetDatabaseName("SQL", "DalraBex_Att").Tables("Dbase")
                If dtDb.Select("name='DalraBex_Att'").Length > 0 Then
                    MessageBox.Show("Database DalraBex_Att already exists.", "Create Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                objCreateDb.ExecuteQry("create database [DalraBex_Att]", "SQL")
            End Using
            blnWizardOn = True
            MessageBox.Show("Database DalraBex_Att created.", "Create Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowErrorMessage(ex)
        Finally
            G_strDatabaseNm = "DalraBex_Att"
            CheckSqlDatabaseConnection()
        End Try
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        If CheckControl() = False Then Exit Sub
        ApplySettings()
        If CheckSqlDatabaseConnection() = False Then
            MessageBox.Show("Sorry could not connect to the database DalraBex_Att. Settings not saved.", "Database Configuration", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If IOFunction.SaveEncriptFile(G_AplPath & "\start_up.ini", StartUpText()) = False Then
            MessageBox.Show("Sorry...! Database Settings not applied..Please Contact system administrator!", "Try again", MessageBoxButtons.OK)
            Exit Sub
        End If
        blnSaved = True
        If blnFromApp Then
            MessageBox.Show("Database settings saved. Please restart the application.", "Database Configuration", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

    Private Sub frmDdConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If blnSaved Or strOldSettings Is Nothing Then Exit Sub
        G_strDbServer = strOldSettings(0) : G_strAuthMode = strOldSettings(1) : G_strInstanceNm = strOldSettings(2)
        G_strServerNm = strOldSettings(3) : G_strDbUserNm = strOldSettings(4) : G_strDbPassword = strOldSettings(5)
        G_strAppMode = strOldSettings(6) : G_strDbPath = strOldSettings(7) : strOracle_Port = strOldSettings(8)
        G_strDatabaseNm = strOldSettings(9) : G_ConString = strOldSettings(10)
        blnSqlServer = blnOldFlags(0) : blnAccess = blnOldFlags(1) : blnOracle = blnOldFlags(2)
    End Sub

End Class
