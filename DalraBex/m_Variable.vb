''' <summary>
''' Global state of the application. TimeMain.Admin_Load fills the database settings from
''' start_up.ini and the licence values from Lic.ini and its copies; the login fills the user.
''' </summary>
Public Module m_Variable

#Region "Database"
    Public G_ConString As String = ""             ' connection string of the open database
    Public G_AplPath As String = ""               ' application folder (ini and licence files)
    Public G_strAppMode As String = ""            ' Server / Client
    Public G_strDbServer As String = ""           ' SQL / ACCESS / ORACLE (first field of start_up.ini)
    Public G_strAuthMode As String = ""           ' WINDOWS / SQL authentication
    Public G_strInstanceNm As String = ""         ' instance name, NO for the default instance
    Public G_strServerNm As String = ""
    Public G_strDbUserNm As String = ""
    Public G_strDbPassword As String = ""
    Public G_strDatabaseNm As String = "DalraBex_Att"
    Public G_strDbPath As String = ""             ' folder of the Access database
    Public strOracle_Port As String = ""
    Public blnSqlServer, blnOracle, blnAccess As Boolean
    Public intCurRelease_Id As Integer             ' release id of the open database
    Public strVersion As String = ""               ' release version of the open database
    Public strConString As String = ""             ' connection string of the licence and release server
    Public strstaticTable As String = ""           ' table of the employees selected for a report
#End Region

#Region "Licence"
    Public Const strLicWinFilNm As String = "DalraBexLic.ini"
    Public Const strLicWinPrevFilNm As String = "DalraBexLicPrev.ini"
    Public strWindowPath As String = ""            ' system-folder copy of the licence string
    Public strWindowPrevPath As String = ""        ' the same copy written by the previous version
    Public strSerialNo As String = ""
    Public strLicCate As String = ""
    Public strLicDbType As String = ""
    Public intValid_Machine As Integer
    Public intValid_Emp As Integer
    Public blnActiveLic As Boolean
    Public blnValidLic As Boolean
    Public blnGlobalLicExpired As Boolean
    Public dtValidity As Date
    Public intDaysLeft As Long
#End Region

#Region "User"
    Public intGlobalUserID As Integer
    Public strGlobalUsertype As String = ""
    Public strLoginUser_Name As String = ""
    Public strBtnName As String = ""               ' caption of the last home button pressed
    Public strAutoReportStat As String = ""
    Public blnWizardOn As Boolean
    Public blnMasterCreationDisable As Boolean     ' set by UserAccess.Check_Master_Restriction
    Public Const strQueryAnalyzerPassword As String = "QUERY_PASSWORD_PLACEHOLDER"
    Public gstrNoDevice As String = "Device not connected."
#End Region

#Region "Main window"
    ' The screen now showing has its flag False (TimeMain.Enable_MainButton).
    Public blnHome, blnAttProcess, blnDownload, blnEmpWisePunch, blnDateWisePunch, blnEmpMaster, blnGroup As Boolean
    ' Shortcut keys of screens the user may not open (TimeMain_KeyDown).
    Public blnHelpDisable, blnEmpMstDisable, blnManulPunchDisable, blnSalProcesDisable, blnLevEntryDisable, blnDailyRptDisable, blnDeviceDisable As Boolean
#End Region

    ''' <summary>Where BCLDevice reads its data: the central database.</summary>
    Public Enum DBLoc
        Central = 0
    End Enum

    ''' <summary>Titles of the message boxes (ModGeneral.GetCaption).</summary>
    Public Enum Caption
        Save
        Update
        Delete
        Require
    End Enum

    ''' <summary>Kinds of question and result messages (ModGeneral.ConfirmationMessage and ResultMessage).</summary>
    Public Enum MessageBoxMessage
        Save
        Update
        Delete
    End Enum

End Module
