' Startup runs as a fixed sequence: install a process-wide handler for unhandled exceptions, run
' setup and launch a companion executable, load the district dictionary, read startup settings,
' then open one main window per current district entry and enter the message loop. The
' module-level fields hold the socket proxy, security settings, data controls, status callback,
' the job script form and the report form instances. frmMain reads these fields and also assigns
' the report forms, so every main window shares them. The windows read _DistrictsDictionary and
' the loaded settings while they load, so both must be in place before ShowMainForms runs.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.MSSQL

Public Module EntryPoint
#Region "Region: FieldDeclarations"
    Public _MySocketProxy As QSSXDSProxy
    Public _SecuritySettings As ModuleTaskSecuritySettings
    Public _MyDataControl As DataControl
    ''' <summary>
    ''' Status callback whose StartProgress, Progress and CloseProgress events each frmMain
    ''' subscribes to for its status strip progress bar.
    ''' </summary>
    Public _SSCB As MyServerStatusCallBack
    Public _PerPayDataControl As DataControl

    Public _FromTELTANORInternalBar As Boolean

    Public ownerForm As Form

    Public JobScriptForm As New JobScriptForm()
    Public _frmMain As frmMain()

    ''' <summary>
    ''' Report forms live here rather than in each window, so every main window reuses the same
    ''' instance of each; LoadDataFormForNodes in frmMain creates a new one only when the field is
    ''' Nothing or the form has been disposed.
    ''' </summary>
    Public _PP0070BCform As frmPP0070BC
    Public _PP0700form As frmPP0700
    Public _PP0704form As frmPP0704
    Public _PP0708form As frmPP0708
    Public _PP0712form As frmPP0712
    Public _PP0730form As frmPP0730
    Public _PP0070SPform As frmPP0070SP

    ''' <summary>
    ''' Keyed by district number; frmMain's Paint handler looks up the user's district here and
    ''' casts the entry to PERPAY.DISTRICT to build the window caption.
    ''' </summary>
    Public _DistrictsDictionary As Dictionary(Of String, IMasterfileRetriever)
#End Region
#Region "Region: AppEntry"
    Sub Main()
        'GLOBAL ERROR HANDLER
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf GlobalTELTANORErrorHandler

        SetupQCC()
        InitializeCustomListener()

        _DistrictsDictionary = MasterfileBatchRetrieval.GetDistrictsAsDictionary()

        ' Any exception from GetSettings is discarded, so startup still opens the windows with
        ' whatever values were loaded before the failure.
        Try
            GetSettings()
        Catch

        End Try

        ShowMainForms()

        ' Application.Run without a form keeps the message loop alive regardless of which window
        ' is open; the process ends through End in frmMain's FormClosed handler or through
        ' Environment.Exit.
        Application.Run()

    End Sub

    Private Sub ShowMainForms()
        Dim i As Integer

        ' One main window is created for each entry in TELTANORCurrentDIs. An empty array makes
        ' this ReDim produce an empty array, so no window opens but the message loop below still
        ' runs.
        ReDim _frmMain(TELTANORClass.TELTANORCurrentDIs.Length - 1)
        For i = 0 To TELTANORClass.TELTANORCurrentDIs.Length - 1
            _frmMain(i) = New frmMain()
            Application.DoEvents()
            _frmMain(i).Show()
        Next

    End Sub

#End Region
#Region "Region: IPC and CLL Routines"

    Sub InitializeCustomListener()
        Dim Activated As Boolean

        ' Exceptions from launching the companion process are discarded, so startup continues
        ' whether or not it started.
        Try
            Activated = LoadQSSCLL()
        Catch

        End Try
    End Sub

    Private Function LoadQSSCLL() As Boolean
        Dim CLLAppName As String
        Dim CLLWorkingDir As String
        Dim CLLExePath As String
        Dim toRet As Boolean

        CLLWorkingDir = TELTANORGlobal.ApplicationCurrentPath

        ' GetSetting reads the registry-backed VB settings store under the product name; a missing
        ' value comes back as an empty string, which compares equal to Nothing in VB, so the
        ' default executable name is used and the path is built from the application folder.
        CLLAppName = GetSetting(Application.ProductName, "QSSCLL", "AppName")

        If CLLAppName = Nothing Then CLLAppName = "QSSCLL.exe"
        CLLExePath = CLLWorkingDir + "\" + CLLAppName

        toRet = TELTANORProcess.TELTANORStartProcess(CLLExePath, CLLWorkingDir, True)
        ' Blocks the startup thread for two seconds after the start request, then returns the
        ' result reported by TELTANORStartProcess.
        Threading.Thread.Sleep(2000)
        Return toRet

    End Function

#End Region

    Friend Sub ShowAbout()
        Dim SW As AboutSplashForm

        SW = New AboutSplashForm
        SW.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shows a critical message box and then hands the exception object to the exception manager;
    ''' for an unhandled exception the runtime still terminates the process after this handler
    ''' returns.
    ''' </summary>
    Private Sub GlobalTELTANORErrorHandler(sender As Object, e As UnhandledExceptionEventArgs)
        'CLIENT UNHANDLED EXCEPTION HANDLER
        MsgBox("Application terminating due to an unknown error.", MsgBoxStyle.Critical, TELTANORGlobal.ApplicationFriendlyName & " Critical Error")

        TELTANORExceptionManager.BuildAndRaiseException(e.ExceptionObject)
    End Sub

    ''' <summary>
    ''' Runs the pp_district query against the connection string from application settings and
    ''' returns the loaded data set; any exception leaves the result as Nothing. _PerPayDataControl
    ''' must already be assigned for the query to run.
    ''' </summary>
    Private Function GetDistrictsForPerPay() As DISTRICT()
        Dim strConn As String = CoreRoutines.AppSettings("QPERSONNELConnString")
        Dim toRet As DISTRICT()

        Try

            _PerPayDataControl.SQLExecuteQuery(strConn, "pp_district")
            toRet = _PerPayDataControl.LoadDataSet


        Catch
        End Try

        Return toRet
    End Function

    ''' <summary>
    ''' Reads the CLL adapter address, port and timeout into globals, then refreshes the INI and
    ''' startup values. On a first run it records the product version as LastRev. When the stored
    ''' revision differs from the current version it returns False before the setup-option steps
    ''' run.
    ''' </summary>
    Private Function GetSettings() As Boolean

        Dim CheckSettings As String
        Dim ver As String = System.Windows.Forms.Application.ProductVersion
        Dim msg As String
        Dim retmsg As RETURN_MESSAGE_STATUS
        Dim settingsValue As String
        Dim CLLPort As String
        Dim CLLAddress As String
        Dim dummystr As String

        ''''''''''''''''''''INITIALIZE PORT AND IP ADDRESS************************************************
        CheckSettings = ""
        CLLPort = CoreRoutines.GetINIValue(CheckSettings + ";Port")
        CLLAddress = CoreRoutines.GetINIValue(CheckSettings + ";Address")

        'FROM 350
        TELTANORGlobal._CLL_ADDRESS = CoreRoutines.GetXKValue(CheckSettings + ";CLLAdapter;Address")
        TELTANORGlobal._CLL_PORT = CoreRoutines.GetXKValue(CheckSettings + ";CLLAdapter;Port")
        TELTANORGlobal._CLL_TIMEOUT = CoreRoutines.GetXKValue(CheckSettings + ";CLLAdapter;Timeout")

        TELTANORClass.UpdateINI()
        TELTANORClass.UpdateStartupValues()
        'END FROM 350


        ''''''''''''''''''LOAD SETTINGS INI******************************************************

        'VERSION INITIALIZE TO TWO LOCATIONS
        If Not CoreRoutines.openIniFile(CheckSettings + ";Settings") Then
            CoreRoutines.SetINIValue(CheckSettings + ";Settings;LastRev", ver)
        Else  'Program is already run under SUBSEQUENT Version or Build 
            If CoreRoutines.SetINIValue(CheckSettings + ";Settings;LastRev").ToString <> ver Then
                Return False
            End If
        End If

        ''''''''''INITIALIZE SETUP.X******************************************************************
        CheckSettings = ""
        msg = "Select INI Setting Option-->" + "CALLED FROM " + TELTANORClass.UserName
        retmsg = TELTANORClass.InsertINIFromXK(CheckSettings)
        retmsg = TELTANORClass.SelectINISettings(msg, True)

        'GET CLL SETTINGS FROM XK
        settingsValue = CoreRoutines.GetINIValue(CheckSettings + ";Port")

    End Function

End Module
