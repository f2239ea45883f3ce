' Starts the Budgeted FTE client. main registers exception handlers, reads the command line and
' wires the socket, XDS, timer and status callbacks. It then requests settings, user security and
' master files, and finally shows the main form or handles a module argument. The settings and
' master-file replies come back through the _XDSCB event handlers, which fill shared globals and
' set _SettingsReceived or _MasterfilesReceived; main spins on Application.DoEvents until each
' flag turns true, so these steps must happen in that order. GetUserSecurity stores the security
' pages in _SecuritySettings, and SetLinkNodeSecFlag combines per-module access with the global
' security flag.
Option Explicit On 

Imports System.Text
Imports TELTANORSystem
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase.TELTANORStartup
Imports TELTANORSystem.TELTANORNetBase.QSSXDSProxy
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.GUI.GlobalDialogs
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORCommandLineParser
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORExceptionManager
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Module EntryPoint

    ''' <summary>
    ''' Set only by _XDSCB_DoneGettingSettings. main busy-waits on it, so if it never becomes True,
    ''' start-up never proceeds past the settings request.
    ''' </summary>
    Private _SettingsReceived As Boolean = False
    Private _ReadyToShowForm As Boolean = False
    ''' <summary>
    ''' Set only at the end of _XDSCB_DoneGettingMF. main waits on it before checking the district
    ''' record.
    ''' </summary>
    Private _MasterfilesReceived As Boolean = False
    Private _theQuikPeekDicString As String = Nothing
    ''' <summary>
    ''' Instance used for SetupComms in main; the other start-up calls go through the class's shared
    ''' members.
    ''' </summary>
    Friend _TELTANORStartup As New TELTANORNetBase.TELTANORStartup
    ''' <summary>
    ''' Created during module initialization, before the body of main runs, so it can be registered
    ''' with the class and globals and have its image lists filled before Application.Run.
    ''' </summary>
    Friend _mainForm As New frmMain

    ''' <summary>
    ''' Filled in main with app HRE, module HRBFTE and task GENERAL, then handed to SetupComms and
    ''' to the client socket proxy.
    ''' </summary>
    Friend _TaskInformation As ServerTaskInfo
    'security constants
    'open
    Friend Const EMP_EXT_REF_LEN As Integer = 6
    'tree images
    Friend Const TREE_SUBMENU As Integer = 0
    ''' <summary>
    ''' With TREE_SUBMENU above, these are keys into _mainForm.imgTree, stored as strings by
    ''' SetupImageLists (CStr(TREE_LOCKED) gives "2"). Each even value is a normal icon and the next
    ''' odd value its _D counterpart, so tree code must look images up by the same string form.
    ''' </summary>
    Friend Const TREE_SUBMENU_D As Integer = 1
    Friend Const TREE_LOCKED As Integer = 2
    Friend Const TREE_LOCKED_D As Integer = 3
    Friend Const TREE_NOACCESS As Integer = 4
    Friend Const TREE_NOACCESS_D As Integer = 5
    Friend Const TREE_REGULAR As Integer = 6
    Friend Const TREE_REGULAR_D As Integer = 7
    Friend Const TREE_SELECTED As Integer = 8
    Friend Const TREE_SELECTED_D As Integer = 9
    Friend Const TREE_EXPAND As Integer = 10
    Friend Const TREE_EXPAND_D As Integer = 11
    Friend Const TREE_COLLAPSE As Integer = 12
    Friend Const TREE_COLLAPSE_D As Integer = 13
    Friend Const TREE_MACRONODE As Integer = 14
    ''' <summary>
    ''' Taken from the startup's ClientSocket after SetupComms. Its ServerDataType also decides the
    ''' key-field setting in _XDSCB_DoneGettingMF.
    ''' </summary>
    Friend _MySocketProxy As TELTANORNetBase.TELTANORSocketProxy
    ''' <summary>
    ''' Holds the user-security pages keyed by CHGDIS, EMPMASK, GUIEMPID and GETEMX. Dictionary.Add
    ''' throws on a repeated key, so GetUserSecurity can fill it only once per run.
    ''' </summary>
    Friend _SecuritySettings As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Friend _MyLargeStringSaver As LargeStringSaver
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive their events; main registers each
    ''' callback with the globals before any request is sent.
    ''' </summary>
    Friend WithEvents _SCB As New MySocketCallBack
    Friend WithEvents _XDSCB As New MyXDSCallBack
    Friend WithEvents _STCB As New MyServerTimerCallBack
    Friend WithEvents _SSCB As New MyServerStatusCallBack
    Private _JobScriptForm As New frmJobScript

    Friend _ReportForm As New frmReport
    Friend _PP0700form As New frmPP0700
    Friend _PP0704form As New frmPP0704
    Friend _PP0708form As New frmPP0708
    Friend _PP0712form As New frmPP0712
    Friend _PP0070SPform As New frmPP0070SP
    Friend _PP0070BCform As New frmPP0070BC
    Friend _PP0730form As New frmPP0730
    Friend _QStartup As New TELTANORNetBase.TELTANORStartup
    Friend WithEvents _SocketCallBack As New MySocketCallBack

    Friend booServerResponse As Boolean

    'Database Constants
    'Page name constants
    Friend Const CHGDIS0 As String = "CHGDIS0"
    ''' <summary>
    ''' CHGDIS0, CHGDIS1, EMPMASK, GUIEMPID and GETEMX are page names passed to
    ''' ProcessRequestForUSERSEC in GetUserSecurity; CHGDIS is the dictionary key for the two
    ''' district pages once joined.
    ''' </summary>
    Friend Const CHGDIS1 As String = "CHGDIS1"
    Friend Const CHGDIS As String = "CHGDIS"
    Friend Const EMPMASK As String = "EMPMASK"
    Friend Const GUIEMPID As String = "GUIEMPID"
    Friend Const GETEMX As String = "GETEMX"
    Friend Const RCA640 As String = "RCA640"
    Friend Const PP0002KC As String = "PP0002KC"
    Friend Const PP02MAMD As String = "PP02MAMD"
    Friend Const PPNCLOG As String = "PPNCLOG"
    Friend Const PPSECAH As String = "PPSECAH"
    Friend Const PP02CO00 As String = "PP02CO00"
    Friend Const PP02CO01 As String = "PP02CO01"
    Friend Const PP02CO02 As String = "PP02CO02"
    Friend Const PP02CO03 As String = "PP02CO03"
    Friend Const PP02CO04 As String = "PP02CO04"
    Friend Const PP02CO05 As String = "PP02CO05"
    Friend Const PP02CO06 As String = "PP02CO06"
    Friend Const PP02CO07 As String = "PP02CO07"
    Friend Const PP02CO08 As String = "PP02CO08"
    Friend Const PP02CO09 As String = "PP02CO09"
    Friend Const PP02CO10 As String = "PP02CO10"
    Friend Const PP02CO11 As String = "PP02CO11"
    Friend Const PP02CO12 As String = "PP02CO12"
    Friend Const PP02CO13 As String = "PP02CO13"
    Friend Const PP02CO14 As String = "PP02CO14"
    Friend Const PP02TE As String = "PP02TE"
    Friend Const POSCTL As String = "POSCTL"
    Friend Const PPSECPH As String = "PPSECPH"
    Friend Const PP02TC As String = "PP02TC"
    Friend Const PP02BM As String = "PP02BM"
    Friend Const BMFLDD As String = "BMFLDD"
    Friend Const BMFLDM As String = "BMFLDM"
    Friend Const BMINVC As String = "BMINVC"

    ''' <summary>
    ''' Logs the exception before any prompt, so it is recorded even if the user declines every
    ''' dialog. On Yes to reporting, it is emailed and the details can then be displayed. Any
    ''' failure inside, including the DirectCast when ExceptionObject is not an Exception, ends the
    ''' process with EXIT_ABNORMAL.
    ''' </summary>
    Private Sub TELTANORUnhandledExceptionHandler(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)

        Try
            Dim objException As Exception = DirectCast(e.ExceptionObject, System.Exception)
            Dim strException As String = TELTANORExceptionManager.GetExceptionDetail(objException)

            Const cstrMessage As String = "An exception has occurred in the program. " & vbCrLf & vbCrLf &
                                            "Would you like to let TELTANOR know about this?" & vbCrLf & vbCrLf

            Call TELTANORExceptionManager.LogException(objException, False)

            If MsgBox(cstrMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then

                Call TELTANORExceptionManager.EmailException(objException)


                If MsgBox("Would you like to see the exception information?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    MsgBox("Exception Information:" & vbCrLf & vbCrLf & strException & vbCrLf, MsgBoxStyle.Information)
                End If

            End If

            If MsgBox("Would you like to close the program? (Recommended)", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                Environment.Exit(EXIT_ABNORMAL)
            End If

        Catch ex As Exception
            ' A failure while reporting ends the process at once rather than letting a second
            ' exception escape from the handler.
            Environment.Exit(EXIT_ABNORMAL)
        End Try

    End Sub
    ''' <summary>
    ''' Same dialog sequence as the handler above, but for exceptions raised on the Windows Forms
    ''' thread. If the user answers No to closing, the handler returns and the message loop keeps
    ''' running.
    ''' </summary>
    Private Sub TELTANORThreadExceptionHandler(ByVal sender As System.Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

        Try

            Dim objException As Exception = e.Exception

            Dim strException As String = TELTANORExceptionManager.GetExceptionDetail(objException)

            Const cstrMessage As String = "An exception has occurred in the program. " & vbCrLf & vbCrLf &
                                            "Would you like to let TELTANOR know about this?" & vbCrLf & vbCrLf

            Call TELTANORExceptionManager.LogException(objException, False)

            If MsgBox(cstrMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then

                Call TELTANORExceptionManager.EmailException(objException)


                If MsgBox("Would you like to see the exception information?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                    MsgBox("Exception Information:" & vbCrLf & vbCrLf & strException & vbCrLf, MsgBoxStyle.Information)
                End If

            End If

            If MsgBox("Would you like to close the program? (Recommended)", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                Environment.Exit(EXIT_ABNORMAL)
            End If

        Catch ex As Exception
            Environment.Exit(EXIT_ABNORMAL)
        End Try

    End Sub
    'Constants to be used as exit codes for the application. 
    'The codes can be retrieved after the application 
    'has exited by the calling program 
    Public Const EXIT_NORMAL As Integer = 0
    Public Const EXIT_ABORTIVE As Integer = -1
    ''' <summary>
    ''' EXIT_ABNORMAL (-2) is the code both handlers in this module pass to Environment.Exit.
    ''' </summary>
    Public Const EXIT_ABNORMAL As Integer = -2


    ''' <summary>
    ''' Start-up runs strictly in sequence: handlers, command line, registrations, communications,
    ''' settings, security, master files, district check, images, security flag, then the form. Each
    ''' wait loop pumps messages with DoEvents so the callback that sets its flag can run; if a
    ''' reply never arrives, the loop never ends.
    ''' </summary>
    Public Sub main(ByVal cmdArgs() As String)

        Dim CmdLineDic As Dictionary(Of String, String)
        Dim strModID As String = ""
        ' These are registered before any connection or form work so failures during start-up also
        ' reach the exception manager. They point to TELTANORExceptionManager, not to the handlers
        ' in this module.
        AddHandler System.AppDomain.CurrentDomain.UnhandledException, AddressOf TELTANORExceptionManager.TELTANORUnhandledApplicationExceptionHandler
        AddHandler System.Windows.Forms.Application.ThreadException, AddressOf TELTANORExceptionManager.TELTANORThreadExceptionHandler


        ' With no arguments, only PORT and SID are added, both from string resources. With
        ' arguments, the joined line is parsed; if parsing fails, the dictionary is left as it was
        ' and strModID stays empty, so the main form is shown.
        If Not cmdArgs.Length > 0 Then
            TELTANORGlobal.CmdLineDictionary.Add("PORT", TELTANORGlobal.GetTELTANORStringRes("PORT"))
            TELTANORGlobal.CmdLineDictionary.Add("SID", TELTANORGlobal.GetTELTANORStringRes("SID"))
        Else
            ' Arguments are rejoined with single spaces before parsing, so args "a" and "b" reach
            ' the parser as "a b".
            If TELTANORCommandLineParser.ParseCmdLineString(Join(cmdArgs, " ")) = True Then
                TELTANORGlobal.CmdLineDictionary = TELTANORCommandLineParser.GetCmdLineKeyPairs

                CmdLineDic = TELTANORGlobal.CmdLineDictionary
                ' modid is the only key read here. Its value is later split by RunByCommandArg,
                ' which expects exactly two space-separated tokens.
                If CmdLineDic.ContainsKey("modid") Then
                    strModID = CmdLineDic("modid")
                End If
                CmdLineDic = Nothing
            End If
        End If

        'register the MainForm with the TELTANORClass
        Call TELTANORSystem.TELTANORNetBase.TELTANORClass.RegisterMainForm(_mainForm)
        'register the MainForm with the TELTANORGlobals
        Call TELTANORSystem.TELTANORNetBase.TELTANORGlobal.RegisterTerminator(_mainForm)

        'register sockets and callbacks
        Call TELTANORGlobal.RegisterSocketCallBack(_SCB)
        Call TELTANORGlobal.RegisterXDSCallBack(_XDSCB)
        Call TELTANORGlobal.RegisterServerTimerCallBack(_STCB)
        Call TELTANORGlobal.RegisterClientServerStatusCallBack(_SSCB)

        ' Set before the start-up calls so every ShowProgress title below carries this name.
        TELTANORGlobal.ApplicationFriendlyName = "Budgeted FTE"

        'connect to TELTANORControlCenter station, if not, run normally
        TELTANORNetBase.TELTANORStartup.TELTANORStartUp(False, 9, -1)
        TELTANORNetBase.TELTANORStartup.SetupQCC()

        If Application.OpenForms.Count > 0 Then
            Call AddStatus(1, "Setup communication to TELTANORControlCenter")
        End If


        With _TaskInformation
            .Task_App = "HRE"
            .Task_Module = "HRBFTE"
            .Task_Task = "GENERAL"
        End With

        'setup the communications
        _TELTANORStartup.SetupComms(_TaskInformation, "QPERSONNEL", "BFTE")

        'set socket task info
        With _TaskInformation
            .Task_App = "HRE"
            .Task_Module = "HRBFTE"
            .Task_Task = "GENERAL"
        End With

        ' The socket proxy is read only after SetupComms has run, and it is given the same task
        ' info passed to that call.
        _MySocketProxy = TELTANORNetBase.TELTANORStartup.ClientSocket
        _MySocketProxy.TaskInfo = _TaskInformation

        System.Windows.Forms.Application.DoEvents()
        ' The settings request is answered by _XDSCB_DoneGettingSettings; the loop below waits for
        ' that handler to set _SettingsReceived.
        TELTANORNetBase.TELTANORStartup.GetSettings(TELTANORClass.UserName, "HRE", "BFTE", "GENERAL")

        System.Windows.Forms.Application.DoEvents()
        ShowProgress(ApplicationFriendlyName, "Requested XDS for Settings. Waiting for reply...", 84)

        Do Until _SettingsReceived = True
            System.Windows.Forms.Application.DoEvents()
        Loop

        System.Windows.Forms.Application.DoEvents()
        ShowProgress(ApplicationFriendlyName, "Settings received. Requesting UserSec from XDS..", 90)

        ' Runs after settings and before master files; it uses UserDiNo to mark the user's own
        ' district in the district security string.
        Call GetUserSecurity()

        System.Windows.Forms.Application.DoEvents()
        ShowProgress(ApplicationFriendlyName, "Received User Security...", 93)

        ' Only queues and sends the master-file requests. The data are handled in
        ' _XDSCB_DoneGettingMF, which sets _MasterfilesReceived for the loop below.
        LoadMasterFiles()

        System.Windows.Forms.Application.DoEvents()
        TELTANORNetBase.TELTANORGlobal.ShowProgress(ApplicationFriendlyName, "Requested XDS for master files. Waiting for reply...", 96)

        Do Until _MasterfilesReceived = True
            System.Windows.Forms.Application.DoEvents()
        Loop

        'if we don't find a district record by now, stop application start-up
        If CurrentDistRecord.No Is Nothing Then
            MessageBox.Show("No district record found for district " & UserDiNo & ", year " & getFullYear(UserYear), "No District", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Application.Exit()
            Exit Sub
        End If

        'II. Setup the Listview and TreeView icons
        SetupImageLists()
        ' Security for QPERSONNEL/BFTE is requested, retrieved, then read as a flag, in that
        ' order. The flag becomes the module-wide ceiling that SetLinkNodeSecFlag compares
        ' against.
        Call SecurityRequestForModule("QPERSONNEL", "BFTE")
        Call SecurityRetrieveForModule("QPERSONNEL", "BFTE", False, True)
        __GlobalSecurityFlag = SecurityRetrieveAccessFlag("QPERSONNEL", "BFTE", "", True)


        ' Without write access, the global flag is forced to R whatever the module flag said, so
        ' SetLinkNodeSecFlag then caps every W node at R.
        If GlobalWriteAccess = False Then
            __GlobalSecurityFlag = "R"
        End If

        ' With a modid, the main form is not run. RunByCommandArg handles the argument, and main
        ' returns when it does.
        If strModID = "" Then
            Application.Run(_mainForm)
        Else
            RunByCommandArg(strModID)
        End If

    End Sub

    Friend Sub ShowAbout()
        TELTANORSystem.GUI.GlobalDialogs.TELTANORAbout.LaunchAbout()
    End Sub
    ''' <summary>
    ''' Builds the user's security strings from five page requests. The two district pages are each
    ''' passed through the fixed-length helper with width 50 and then joined, so district n maps to
    ''' zero-based index n-1 across both. For example, district 7 maps to index 6, and district 60
    ''' to index 59 in the second page.
    ''' </summary>
    Friend Sub GetUserSecurity()
        Dim strPageReturnData As String = Nothing

        'note the address needs to adjust for user's division
        strPageReturnData = ProcessRequestForUSERSEC(CHGDIS0)
        ' Trimmed before the width is fixed, so leading or trailing spaces from the page do not
        ' shift district positions.
        strPageReturnData = Trim(strPageReturnData)
        strPageReturnData = CoreRoutines.GetFixedLengthString(strPageReturnData, 50)
        Dim strChgDiSec As New StringBuilder(strPageReturnData)

        'first the district change security string
        strPageReturnData = ProcessRequestForUSERSEC(CHGDIS1)
        strPageReturnData = Trim(strPageReturnData)
        strPageReturnData = CoreRoutines.GetFixedLengthString(strPageReturnData, 50)
        strChgDiSec = strChgDiSec.Append(strPageReturnData)

        'now change the user district access character to "Y", since it is not allowed to remain as such
        Try
            ' Sets the user's own district to Y. If UserDiNo is not numeric, or its index lies
            ' outside the string (district 0 gives -1), the exception is caught and the string is
            ' kept unchanged.
            strChgDiSec(CInt(UserDiNo) - 1) = "Y"c
        Catch Ex As Exception

        End Try


        'We will need a way to make sure we get all the ChgDi strings 
        'until the end of the list.
        'Another page is getting the employee masking
        strPageReturnData = ProcessRequestForUSERSEC(EMPMASK)

        ' The EMPMASK, GUIEMPID and GETEMX pages are stored as returned, without trimming or width
        ' fixing.
        Dim strEmpMask As New StringBuilder(strPageReturnData)

        'Another page is getting the id masking
        strPageReturnData = ProcessRequestForUSERSEC(GUIEMPID)

        Dim strGUIEmpID As New StringBuilder(strPageReturnData)

        'Another page is getting the security matrix.
        strPageReturnData = ProcessRequestForUSERSEC(GETEMX)
        Dim strGetEx As New StringBuilder(strPageReturnData)

        With _SecuritySettings
            .Add(CHGDIS, strChgDiSec.ToString)
            .Add(EMPMASK, strEmpMask.ToString)
            .Add(GUIEMPID, strGUIEmpID.ToString)
            .Add(GETEMX, strGetEx.ToString)
        End With


    End Sub

    ''' <summary>
    ''' Replaces _JobScriptForm with a new instance when it is Nothing or has been disposed, so a
    ''' closed window is recreated on the next access.
    ''' </summary>
    Friend ReadOnly Property JobScriptForm() As frmJobScript
        Get
            If _JobScriptForm Is Nothing Then
                _JobScriptForm = New frmJobScript
            ElseIf _JobScriptForm.IsDisposed = True Then
                _JobScriptForm = New frmJobScript
            End If
            Return frmJobScript
        End Get
    End Property

    ''' <summary>
    ''' ImageList.Images.Add(key, icon) stores each icon under its key, so callers select images
    ''' with key strings such as "8" for TREE_SELECTED or "SEARCH4PEOPLE" in imgOther.
    ''' </summary>
    Private Sub SetupImageLists()
        With _mainForm
            With .imgTree
                .Images.Add(CStr(TREE_SUBMENU), GetTELTANORIcon("icoCHILDMENU16"))
                .Images.Add(CStr(TREE_SUBMENU_D), GetTELTANORIcon("icoCHILDMENU16_D"))
                .Images.Add(CStr(TREE_LOCKED), GetTELTANORIcon("icoDOCLOCKED16"))
                .Images.Add(CStr(TREE_LOCKED_D), GetTELTANORIcon("icoDOCLOCKED16_D"))
                .Images.Add(CStr(TREE_NOACCESS), GetTELTANORIcon("icoDOCNOACCESS16"))
                .Images.Add(CStr(TREE_NOACCESS_D), GetTELTANORIcon("icoDOCNOACCESS16_D"))
                .Images.Add(CStr(TREE_REGULAR), GetTELTANORIcon("icoQSSJOBMENU16"))
                .Images.Add(CStr(TREE_REGULAR_D), GetTELTANORIcon("icoQSSJOBMENU16_D"))
                .Images.Add(CStr(TREE_SELECTED), GetTELTANORIcon("icoDOCRIGHTGREEN16"))
                .Images.Add(CStr(TREE_SELECTED_D), GetTELTANORIcon("icoDOCRIGHTGREEN16_D"))
                .Images.Add(CStr(TREE_EXPAND), GetTELTANORIcon("icoEXPANDBRANCHES16"))
                .Images.Add(CStr(TREE_EXPAND_D), GetTELTANORIcon("icoEXPANDBRANCHES16_D"))
                .Images.Add(CStr(TREE_COLLAPSE), GetTELTANORIcon("icoCOLLAPSEBRANCHES16"))
                .Images.Add(CStr(TREE_COLLAPSE_D), GetTELTANORIcon("icoCOLLAPSEBRANCHES16_D"))
                .Images.Add(CStr(TREE_MACRONODE), GetTELTANORIcon("icoEXECUTE16"))
            End With
            With .imgOther
                .Images.Add("SEARCH4PEOPLE", GetTELTANORIcon("search"))
                .Images.Add("BYEXTREF", GetTELTANORIcon("icoPASTE24"))
                .Images.Add("BYSSN", GetTELTANORIcon("icoCREATERAWNOGROUP24"))
                .Images.Add("BYEXTREF", TELTANORGlobal.GetTELTANORIcon("icoFONT24"))
            End With
        End With

    End Sub

    ''' <summary>
    ''' Queues three master files, then sends one request for all of them. MFCount = 3 in
    ''' _XDSCB_DoneGettingMF has to match this list.
    ''' </summary>
    Private Sub LoadMasterFiles()

        AddMF("GLDSYS.DISTRICT", " ")

        AddMF("GLDSYS.M_FIELD_MASTER", " ")

        AddMF("PERPAY.DISTRICT", " ")


        GetRequestedMF(True)
    End Sub

    ''' <summary>
    ''' Returns Nothing for Nothing; otherwise it returns the pieces between pipes, with empty
    ''' entries kept. "A|B||C" gives four elements, the third one empty.
    ''' </summary>
    Private Function GetArrayOfQPColumnDictionaryKeys(ByVal pDicString As String) As String()
        If pDicString Is Nothing Then Return Nothing

        Return Split(pDicString, "|")

    End Function

    ''' <summary>
    ''' Runs when the master-file reply is in. Each file gets its query descriptors, is converted to
    ''' a dictionary of typed records and advances the progress bar. _MasterfilesReceived is set
    ''' only after all three, so main never resumes with a partly loaded set.
    ''' </summary>
    Private Sub _XDSCB_DoneGettingMF(ByVal sender As Object) Handles _XDSCB.DoneGettingMF
        Dim MFCount As Integer = 3
        Dim currentMFPercentComplete As Integer = 0
        Dim currentCount As Integer = 0
        Dim QueryDescriptors As New Dictionary(Of String, Object)

        ShowProgress(ApplicationFriendlyName, "XDS has responded. Starting to receive master files...", 0)

        'District key fields
        QueryDescriptors.Clear()
        ' The key-field setting for PERPAY.DISTRICT uses 2 when the trimmed server data type is
        ' "MPE" and 3 otherwise. The descriptor dictionary is cleared before each file so entries
        ' do not carry over.
        QueryDescriptors.Add("KeyFieldsNET", SetListDisplay("No", 1, CInt(IIf(Trim(_MySocketProxy.ServerDataType) = "MPE", 2, 3))))
        SetupMF("PERPAY.DISTRICT", "DISTRICTP1", QueryDescriptors, "No", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!")
        _DistrictsDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(QueryDescriptors, New PERPAY.DISTRICT, _MySocketProxy.ServerDataType)
        currentCount += 1
        ' CInt rounds the Double to the nearest whole number: 1/3*100 = 33.3 gives 33, 2/3*100 =
        ' 66.7 gives 67, and 3/3 gives 100.
        currentMFPercentComplete = CInt(currentCount / MFCount * 100)
        ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & MFCount.ToString & " master files..", currentMFPercentComplete)

        'GLDSYS district file
        QueryDescriptors.Clear()
        SetupMF("GLDSYS.DISTRICT", "DISTRICTG1", QueryDescriptors, "No", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!")
        _GLDSYSDistrictsDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(QueryDescriptors, New GLDSYS.DISTRICT, _MySocketProxy.ServerDataType)
        currentCount += 1
        currentMFPercentComplete = CInt(currentCount / MFCount * 100)
        ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & MFCount.ToString & " master files..", currentMFPercentComplete)

        'field 1 master, this function uses FIELDMASTER master file
        GetFieldMasterField1()
        currentCount += 1
        currentMFPercentComplete = CInt(currentCount / MFCount * 100)
        ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & MFCount.ToString & " master files..", currentMFPercentComplete)

        _MasterfilesReceived = True
        System.Windows.Forms.Application.DoEvents()

        ShowProgress(ApplicationFriendlyName, "Done getting Masterfiles. Launching application..", 99)

    End Sub

    ''' <summary>
    ''' Copies each setting into its global, falling back to the given default when the server sends
    ''' none, and reports progress against settingsCount. The static bolSettingsDone makes only the
    ''' first event do the work; later events leave the settings and _SettingsReceived as they are.
    ''' </summary>
    Private Sub _XDSCB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry() As TELTANORNetBase.QSSXDSProxy.SettingsEntryNET) Handles _XDSCB.DoneGettingSettings
        'done receiving settings
        Static bolSettingsDone As Boolean = False

        ' Matches the 29 SettingValue calls below (15 main form, 9 PP0070BC, 4 PP0070SP, 1
        ' length), so the last step shows 100, while 1/29*100 = 3.4 shows 3. Adding or removing a
        ' setting means changing this count too.
        Dim settingsCount As Integer = 29
        'Total Number of Settings
        Dim currentSettingPercentComplete As Integer = 0
        Dim currentCount As Integer = 0
        If bolSettingsDone = False Then


            'main form form
            SettingsMainFormLocationX = SettingValue("GENERAL", "MainFormLocationX", "0")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)


            SettingsMainFormLocationY = SettingValue("GENERAL", "MainFormLocationY", "0")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            ' Defaults are strings; a missing MainFormWidth yields "1041".
            SettingsMainFormWidth = SettingValue("GENERAL", "MainFormWidth", "1041")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormHeight = SettingValue("GENERAL", "MainFormHeight", "626")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormTreeWidth = SettingValue("GENERAL", "MainFormTreeWidth", "319")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormGridColNameWidth = SettingValue("GENERAL", "MainFormGridColNameWidth", "150")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormGridColIDWidth = SettingValue("GENERAL", "MainFormGridColIDWidth", "85")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormGridColGWidth = SettingValue("GENERAL", "MainFormGridColGWidth", "30")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormGridColTYWidth = SettingValue("GENERAL", "MainFormGridColTYWidth", "35")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormGridColSiteWidth = SettingValue("GENERAL", "MainFormGridColSiteWidth", "50")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormGridColBUWidth = SettingValue("GENERAL", "MainFormGridColBUWidth", "35")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormGridColRCWidth = SettingValue("GENERAL", "MainFormGridColRCWidth", "35")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormGridColLGWidth = SettingValue("GENERAL", "MainFormGridColLGWidth", "35")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsMainFormGridColTerminatedWidth = SettingValue("GENERAL", "MainFormGridColTerminatedWidth", "100")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)


            SettingsMainFormGridColWorkPhoneWidth = SettingValue("GENERAL", "MainFormGridColWorkPhoneWidth", "130")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            'PP0070BC form

            SettingsPP0070BCFormLocationX = SettingValue("GENERAL", "PP0070BCFormLocationX", "0")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsPP0070BCFormLocationY = SettingValue("GENERAL", "PP0070BCFormLocationY", "0")

            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsPP0070BCFormWidth = SettingValue("GENERAL", "PP0070BCFormWidth", "1024")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsPP0070BCFormHeight = SettingValue("GENERAL", "PP0070BCFormHeight", "728")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsPP0070BCSplitter1 = SettingValue("GENERAL", "PP0070BCSplitter1", "114")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsPP0070BCSplitter2 = SettingValue("GENERAL", "PP0070BCSplitter2", "144")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsPP0070BCSplitter3 = SettingValue("GENERAL", "PP0070BCSplitter3", "236")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingPP0070BCTreeOrGrid = SettingValue("GENERAL", "PP0070BCTreeOrGrid", "Tree")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)

            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            ' Empty default, so a user with no saved column widths gets an empty string here.
            SettingPP0070BCColumnWidthsBC = SettingValue("GENERAL", "PP0070BCColumnWidthsBC", "")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)

            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            'PP0070SP form
            SettingsPP0070SPFormLocationX = SettingValue("GENERAL", "PP0070SPFormLocationX", "0")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)

            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsPP0070SPFormLocationY = SettingValue("GENERAL", "PP0070SPFormLocationY", "0")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsPP0070SPFormWidth = SettingValue("GENERAL", "PP0070SPFormWidth", "600")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            SettingsPP0070SPFormHeight = SettingValue("GENERAL", "PP0070SPFormHeight", "600")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            'to match global setting in the server socket dispatcher, thsi global value name will be the app settings length in bytes.
            'I am going to add _u to the system constant that matches this global name.
            SettingsAppSettingsManagerSavedBytesCountU = SettingValue("GENERAL", "ALLSETTINGSLENGTH_U", "0")
            currentCount += 1
            currentSettingPercentComplete = CInt(currentCount / settingsCount * 100)
            ShowProgress(ApplicationFriendlyName, "Received " & currentCount.ToString & " of " & settingsCount.ToString & " settings..", currentSettingPercentComplete)

            ' Both flags are set last, so main does not leave its wait loop before every global
            ' above is filled.
            _SettingsReceived = True
            bolSettingsDone = True

        End If

    End Sub

    ''' <summary>
    ''' Empty handlers: socket process-command and receive-complete notifications are accepted and
    ''' dropped.
    ''' </summary>
    Private Sub _SCB_NotifyProcessCommand(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus) Handles _SCB.NotifyProcessCommand
    End Sub
    Private Sub _SCB_NotifyReceiveComplete(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus) Handles _SCB.NotifyReceiveComplete
    End Sub

    ''' <summary>
    ''' Expects modid as exactly two tokens split on single spaces, and uses the second, trimmed and
    ''' upper-cased. "X pp0700" gives ID PP0700 and shows the unknown-module message. "X" or "X  Y"
    ''' (two spaces, three tokens) shows the format message, while "X " gives an empty ID and
    ''' returns silently. main returns right after, so the main form is not run on this path.
    ''' </summary>
    Private Sub RunByCommandArg(ByVal modid As String)

        Dim ActiveChildForm As Form = Nothing
        Dim strNodeID As String = ""
        Dim topNode As LinkNode = Nothing

        Dim toks() As String = Split(modid, " ")
        If toks.Length <> 2 Then
            Dim themsg = "Unexpected Module ID format in command line"
            MessageBox.Show(themsg, ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        Dim ID = toks(1).Trim.ToUpper


        'HANDLE THE CASE WHERE WE ARE TRYING TO OPEN A MODULE
        Dim strMod As String = Trim(ID).ToUpper
        If strMod <> "" Then
            Const cstrBadModule As String = "Command line argument references an unknown Module "
            MessageBox.Show(cstrBadModule & ID, ApplicationFriendlyName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If


    End Sub

    ''' <summary>
    ''' Sets LN.SecurityFlag from QPERSONNEL security for the node's module or task. Flag M looks up
    ''' by module name and T by task name; an empty flag leaves LN untouched, and any other flag
    ''' gets an empty access string. An R result stays R, W stays W only when __GlobalSecurityFlag
    ''' is W and becomes R otherwise, and anything else becomes X.
    ''' </summary>
    Private Sub SetLinkNodeSecFlag(ByRef LN As LinkNode)

        Dim Flag As String = Trim(LN.ModuleOrTaskFlag)
        If Flag <> "" Then
            Dim Name As String = Trim(LN.ModuleOrTaskName)
            Dim strAccess As String = ""
            ' Request, then retrieve, must precede the access lookup, the same order main uses for
            ' BFTE.
            SecurityRequestForModule("QPERSONNEL", Name)
            SecurityRetrieveForModule("QPERSONNEL", Name, False, True)

            If Flag = "M" Then
                strAccess = SecurityRetrieveAccessFlag("QPERSONNEL", Name, "", True)
            ElseIf Flag = "T" Then
                strAccess = SecurityRetrieveAccessFlag("QPERSONNEL", "", Name, True)
            End If

            Select Case strAccess
                Case "R"
                    LN.SecurityFlag = "R"
                Case "W"
                    If __GlobalSecurityFlag <> "W" Then
                        LN.SecurityFlag = "R"
                    Else
                        LN.SecurityFlag = "W"
                    End If
                Case Else
                    LN.SecurityFlag = "X"
            End Select

        End If

    End Sub

End Module
