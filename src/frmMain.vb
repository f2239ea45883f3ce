' A main window loads link nodes from the server through the socket proxy, applies module and task
' security to each node, builds them into a tree, and opens the matching report form when a
' feature node is clicked or chosen with Enter. LoadMe drives the startup order: retrieve nodes,
' set icons and status strips, hook progress events, load the settings manager, apply security,
' build and tag the tree, then restore the window bounds. Tags made of a position number plus T or
' S tie tree nodes to the expanded- and selected-node strings kept in settings. On close, geometry
' and form settings are queued to the proxy and sent in one batch. If the application settings
' manager changed, it is also serialized to three local files, and those files are uploaded.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.MSSQL
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Implements ITerminator so callers can end the application through TerminateApplication without
''' the normal settings save.
''' </summary>
Public Class frmMain
    Implements ITerminator
#Region "Region: Constants"
    Const TAB_SSN As Integer = 0
    Const TAB_EXTREF As Integer = 1
    Const TAB_NAME As Integer = 2
#End Region
#Region "Region: Constructor"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Activate the visual styles
        Application.EnableVisualStyles()
        ' EnableAllowFocusChange lets focus leave a control even when its validation fails.
        Me.AutoValidate = Windows.Forms.AutoValidate.EnableAllowFocusChange

    End Sub

#End Region
#Region "Region: FieldDeclarations"
    Friend LastNode As TreeNode
    ''' <summary>
    ''' Eleventh character of the GETEMX security setting, captured during LoadMe.
    ''' </summary>
    Private _GETEMXByte11 As String = Nothing
    ''' <summary>
    ''' Every node retrieved from the server, including ones the tree does not show; lookups by
    ''' master file ID search this array rather than the tree.
    ''' </summary>
    Private _LinkNodes As LinkNode() = Nothing
    Private _CurrNodeText As String = Nothing
    Private _IsSearching As Boolean = False
    ''' <summary>
    ''' Set by TerminateApplication so that frmMain_FormClosing skips SaveSettings.
    ''' </summary>
    Private _IsForcedTermination As Boolean = False
    ''' <summary>
    ''' Set when treeMain_BeforeCheck allows a check; HandleNodeLeftClick clears it and ignores that
    ''' one click, so ticking a box does not also open a form.
    ''' </summary>
    Private _UserClickedOnCheckBox As Boolean = False
    Private _UserRightClicked As Boolean = False
    Private _UserExpandingSpeedLinks As Boolean = False
    Private _MouseUpPending As Boolean

    Private _SSManager As TELTANORStatusStripManager
    Private tspStatus As ToolStripProgressBar

    ''' <summary>
    ''' Change when the last opened node had write security, Inspect otherwise; exposed through
    ''' CurrentDataFormMode.
    ''' </summary>
    Private _CurrDataFormMode As Program_Modes = Program_Modes.Lookup
    ''' <summary>
    ''' When True, SaveSettings re-saves the last settings and uploads the serialized manager files;
    ''' the save menus and the public property set it.
    ''' </summary>
    Private _HasAppSettingsManagerChanged As Boolean = False
    Private _myAppSettingsMgr As ApplicationSettingsManager
    Private _mySLO As SerializedObjectSaver
    ''' <summary>
    ''' _SaveBytesG, _SaveBytesD and _SaveBytesU hold the bytes last read from the global, district
    ''' and user serialization files in SaveAppSettingsManager; SaveSettings queues their lengths as
    ''' the ALLSETTINGSLENGTH settings.
    ''' </summary>
    Private _SaveBytes As Byte() = Nothing
    Private _SaveBytesG As Byte() = Nothing
    Private _SaveBytesD As Byte() = Nothing
    Private _SaveBytesU As Byte() = Nothing

    Private _GPP2PTG As UserSecurityManager.USERSEC_GPP2TG = Nothing ' For global pp settings
    Private _GPP2PDTREC As UserSecurityManager.USERSEC_GPP2PTD_N_REC = Nothing ' For global pp settings

    Private _CanChangeGlobalSettings As Boolean = False
    Private _CanChangeDistrictSettings As Boolean

    Private _FocusOnTxtName As Boolean
    Dim ssncalled As Boolean = False ' This is a flag I am using for temp purposes.



    Private _IsProcessing As Boolean

    Private _invokedByGridDoubleClick As Boolean
    Private _invokedByDropdownSelection As Boolean

    Private _donotProcessLoadOfMultipleDataforms As Boolean
    '''''''''''''''''''''''''
    ' variables used by context menu for Copying GridNode Text
    Private _ContextCopyMenuEnterKeyPressed As Boolean
#End Region
#Region "Region: FormEvents"

    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Because End sits in Finally, a failure in TELTANORCloseQCC cannot keep the process from
        ' ending.
        Try
            TELTANORClass.TELTANORCloseQCC()
        Catch ex2 As Exception
            '
        Finally
            End
        End Try

    End Sub


    ''' <summary>
    ''' End in FormClosed terminates the whole process, so closing any main window closes every district
    ''' window. Settings are saved first unless TerminateApplication set the forced flag.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ErrorProvider1.Clear()
        If Not _IsForcedTermination Then
            SaveSettings()
        End If
    End Sub

    ''' <summary>
    ''' Marks F1 as handled. While a node is selected, Enter is suppressed here so the tree does not
    ''' act on it; the Enter action itself runs in frmMain_KeyUp.
    ''' </summary>
    Private Sub frmMain_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                e.Handled = True
            Case Keys.Enter
                If treeMain.SelectedNode Is Nothing Then Exit Select
                e.Handled = True
                e.SuppressKeyPress = True
        End Select

    End Sub

    Private Sub frmMain_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp


        ' The Enter that picked the copy menu item would otherwise reach this handler and open the
        ' selected node, so one KeyUp is skipped after a copy.
        If _ContextCopyMenuEnterKeyPressed Then
            _ContextCopyMenuEnterKeyPressed = False
            Exit Sub
        End If
        Select Case e.KeyCode

            Case Keys.Enter
                ' I need to suppress this key post load because an errant enter can come through and break the app
                If treeMain.SelectedNode Is Nothing Then Exit Select ' added this becayse when selectedNode is not there, extra Enter key crashes the program
                e.Handled = True
                e.SuppressKeyPress = True
                ' Group nodes, record type G, only organize the tree, so Enter opens a form only
                ' for other link nodes; this is the same rule treeMain_NodeMouseClick applies to
                ' left clicks.
                If TypeOf treeMain.SelectedNode Is LinkNode AndAlso DirectCast(treeMain.SelectedNode, LinkNode).RecordType <> "G" Then
                    ' here I am handling the enter key
                    HandleNodeLeftClick(treeMain.SelectedNode)
                End If
        End Select
    End Sub


    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadMe()
    End Sub

    ''' <summary>
    ''' Restores the stored position and size through modGlobal.LoadFormDimensions, not through this
    ''' class's private LoadFormDimensions, then syncs the highlight-required-fields menu check with
    ''' the saved flag.
    ''' </summary>
    Private Sub LoadSettings()
        modGlobal.LoadFormDimensions(Me, SettingsMainFormLocationX, SettingsMainFormLocationY, SettingsMainFormWidth, SettingsMainFormHeight, 400, 400)
        LoadAutoHighlightRequiredFields(SettingsAutoHighlightRequiredFields)

    End Sub


    ''' <summary>
    ''' The caption is rebuilt on every paint. The first attempt uses the district number and the
    ''' name from _DistrictsDictionary. If that lookup or cast throws, the second attempt joins the
    ''' name with UserDiName. If that also throws, the caption falls back to the number alone.
    ''' Example: district 12 missing from the dictionary fails both lookups and gives "12 - NO
    ''' NAME".
    ''' </summary>
    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, TELTANORGlobal.ApplicationFriendlyName, TELTANORClass.UserDiNo & " - " & CType(_DistrictsDictionary(TELTANORClass.UserDiNo), PERPAY.DISTRICT).Name, "TELTANOR/OASIS")
        Catch xx As Exception
            Try
                SetupFormCaption(Me, TELTANORGlobal.ApplicationFriendlyName, CType(_DistrictsDictionary(TELTANORClass.UserDiNo), PERPAY.DISTRICT).Name & " - " & TELTANORClass.UserDiName, "TELTANOR/OASIS")
            Catch xx2 As Exception
                SetupFormCaption(Me, TELTANORGlobal.ApplicationFriendlyName, TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End Try

    End Sub

    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

#End Region
#Region "Region: MenuEvents"


    ''' <summary>
    ''' Reverts the manager to the last saved settings and then reloads the whole window through
    ''' ResetMe.
    ''' </summary>
    Private Sub tsmLastSavedSettings_Click(sender As System.Object, e As System.EventArgs)
        _myAppSettingsMgr.CurrTemplate = Nothing ' because we are re-setting the form controls from App Setting Mgr. We need to clear Template
        LoadLastSavedSettings()

        ResetMe() ' we need to setup a new set of node dictionaries because the settings may contain a different set of nodes than the previous settings 
    End Sub

    ''' <summary>
    ''' Records the currently expanded top nodes in SettingsExpandedNodes before saving, so the
    ''' saved entry matches the tree. It then marks the manager as changed so that SaveSettings
    ''' uploads it on close. In QSSDEBUG builds, Stop breaks into the debugger.
    ''' </summary>
    Private Sub tsmSettingsSave_Click(sender As Object, e As System.EventArgs)

#If QSSDEBUG Then
        Stop
#End If
        SettingsExpandedNodes = GetExpandedNodesString()
        If _myAppSettingsMgr.CurrTemplate IsNot Nothing Then
            _myAppSettingsMgr.CurrTemplate.Save()
        End If
        _myAppSettingsMgr.CurrSettings.Save()
        _HasAppSettingsManagerChanged = True

    End Sub

    ''' <summary>
    ''' Opens the date-range dialog seeded with the stored start and end dates; SaveSettings later
    ''' queues those values as PYHDATESTART and PYHDATEEND.
    ''' </summary>
    Private Sub tsmPYHDATERange_Click(sender As Object, e As System.EventArgs)
        Dim PYHDATEForm As frmPYHDATERange

        PYHDATEForm = New frmPYHDATERange(SettingsPYHDATEStartDate, SettingsPYHDATEEndDate)
        PYHDATEForm.ShowDialog(Me)


    End Sub

    Private Sub mnuClearSettings_Click(sender As System.Object, e As System.EventArgs) Handles mnuClearSettings.Click
        Dim msg As New StringBuilder

        msg.AppendLine("This action will delete all your custom settings for this application.")
        msg.AppendLine("Are you sure you want to proceed?")

        ' DefaultButton2 makes No the default answer; only Yes sets ClearSettingsOnExit, which
        ' makes SaveSettings send a clear request on close instead of saving.
        ClearSettingsOnExit = (MsgBox(msg.ToString, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Confirm Settings Deletion") = MsgBoxResult.Yes)


    End Sub


#End Region
#Region "Region: TreeEvents"

    Private Sub cboDistricts_SelectedIndexChanged(sender As Object, e As System.EventArgs)
        ErrorProvider1.Clear()
    End Sub
    ''' <summary>
    ''' Cancels the check when the parent's tag or the node's own tag contains M. It also cancels
    ''' when the node is not a LinkNode, or when its MasterFileID is Nothing or blank after
    ''' trimming. Only a check that passes every test sets _UserClickedOnCheckBox.
    ''' </summary>
    Private Sub treeMain_BeforeCheck(sender As Object, e As System.Windows.Forms.TreeViewCancelEventArgs)
        If e.Node.Parent IsNot Nothing AndAlso e.Node.Parent.Tag IsNot Nothing Then
            If CStr(e.Node.Parent.Tag).Contains("M") Then
                e.Cancel = True
                Exit Sub
            ElseIf CStr(e.Node.Tag).Contains("M") Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        If e.Node Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If
        Dim LN As LinkNode

        LN = TryCast(e.Node, LinkNode)

        If LN Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        If LN.MasterFileID Is Nothing Then
            e.Cancel = True
            Exit Sub
        End If

        If String.IsNullOrEmpty(LN.MasterFileID.Trim) Then
            e.Cancel = True
            Exit Sub
        End If
        _UserClickedOnCheckBox = True


    End Sub

    Private Sub treeMain_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles treeMain.MouseDown
        ' A press clears the selection; a right press selects the node under it. cmsCopy_Opening cancels the menu
        ' while nothing is selected.
        treeMain.SelectedNode = If(e.Button = MouseButtons.Right, treeMain.GetNodeAt(e.Location), Nothing)

        ' A press on the plus/minus glyph sets _UserExpandingSpeedLinks.
        If treeMain.HitTest(e.Location).Location = TreeViewHitTestLocations.PlusMinus Then
            _UserExpandingSpeedLinks = True
        End If
    End Sub

    Private Sub treeMain_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles treeMain.MouseUp

        _MouseUpPending = False

    End Sub
    ''' <summary>
    ''' Only left clicks on non-group link nodes record LastNode and go through HandleNodeLeftClick;
    ''' right presses are handled in treeMain_MouseDown to select the node for the copy menu.
    ''' </summary>
    Private Sub treeMain_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeMain.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then

            If TypeOf e.Node Is LinkNode Then
                If DirectCast(e.Node, LinkNode).RecordType = "G" Then
                    Exit Sub
                Else
                    LastNode = e.Node
                    HandleNodeLeftClick(e.Node)

                End If
            End If
        End If
    End Sub


    Private Sub mnuExit_Click(sender As Object, e As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    Private Sub mnuShowStatus_Click(sender As System.Object, e As System.EventArgs) Handles mnuShowStatus.Click
        TELTANORGlobal.ShowStatus()
    End Sub


    Private Sub tsmAbout_Click(sender As System.Object, e As System.EventArgs) Handles tsmAbout.Click
        ShowAbout()
    End Sub

    Private Sub tsbPrintScreen_Click(sender As Object, e As System.EventArgs) Handles tsbPrintScreen.Click
        PrintForm()

    End Sub


    Private Sub tsmPrintScreen_Click(sender As Object, e As System.EventArgs) Handles tsmPrintScreen.Click
        PrintForm()
    End Sub

    ''' <summary>
    ''' The Static currNode survives between calls, so SetToolTip runs only when the pointer moves
    ''' onto a different node or off all nodes; an empty tip text hides the tooltip over empty
    ''' space.
    ''' </summary>
    Private Sub treeMain_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Static currNode As TreeNode
        Dim toolTipNode As TreeNode

        toolTipNode = treeMain.GetNodeAt(e.X, e.Y)

        If (toolTipNode IsNot currNode) Then
            currNode = toolTipNode ' this will effectively "remember" the currNode until it changes
            If currNode Is Nothing Then
                ttNode.SetToolTip(treeMain, "")

            Else
                ttNode.SetToolTip(treeMain, currNode.ToolTipText)

            End If

        End If
    End Sub
#End Region
#Region "Region; FormLoad"

    ''' <summary>
    ''' Drops the current nodes and reruns the whole LoadMe sequence, which retrieves the nodes from
    ''' the server again and rebuilds the tree.
    ''' </summary>
    Private Sub ResetMe()
        _LinkNodes = Nothing
        LoadMe()

    End Sub

    ''' <summary>
    ''' Fits the window to the primary screen's working area. The position is raised to at least the
    ''' top-left corner, and the size is capped at the area's size. The window is then moved left or
    ''' up so its right and bottom edges stay inside. A stored value that CInt cannot convert puts
    ''' the window at (0,0) and leaves the size unchanged.
    ''' </summary>
    Private Sub LoadFormDimensions()
        Dim scrLeft, scrTop, scrRight, scrBottom As Integer
        Dim scrWidth, scrHeight As Integer
        Dim toX, toY As Integer
        Dim toWidth, toHeight As Integer

        ' The following determines the borders of the current screen the main window is on (Only 1 screen supported)
        scrLeft = My.Computer.Screen.WorkingArea.Left
        scrTop = My.Computer.Screen.WorkingArea.Top
        scrRight = My.Computer.Screen.WorkingArea.Right
        scrBottom = My.Computer.Screen.WorkingArea.Bottom
        scrWidth = My.Computer.Screen.WorkingArea.Width
        scrHeight = My.Computer.Screen.WorkingArea.Height

        ' After values were obtained for the current screen setup, now set the values of this form
        ' according to the values stored in the Database
        Try
            toX = CInt(SettingsMainFormLocationX)
            toY = CInt(SettingsMainFormLocationY)

            ' Do not accept stored values that are invalid for the current scrX and scrY
            If toX < scrLeft Then toX = scrLeft
            If toY < scrTop Then toY = scrTop

            Location = New Point(toX, toY)
        Catch ex As Exception
            ' I do this to prevent problems with stored values that are invalid for the current scrX and scrY
            Location = New Point(0, 0)
        End Try

        ' Example: on a working area 1920 wide, a stored width of 2500 becomes 1920, while a width
        ' of 800 is kept.
        Try
            toWidth = CInt(SettingsMainFormWidth)
            toHeight = CInt(SettingsMainFormHeight)

            ' Do not accept stored values that are invalid for the current scrWidth and scrHeight
            If toWidth > scrWidth Then toWidth = scrWidth
            If toHeight > scrHeight Then toHeight = scrHeight

            Width = toWidth
            Height = toHeight
        Catch ex As Exception

        End Try


        ' Example: with an area from 0 to 1920, X 1500 and width 800 give 1500 + 800 = 2300 >
        ' 1920, so Left becomes 1920 - 800 = 1120.
        Try
            ' Do not allow the right side of the form to be beyond the screen right side
            If Left + Width > scrRight Then Left = scrRight - Width

            ' Do not allow the bottom side of the form to be beyond the screen bottom side
            If Top + Height > scrBottom Then Top = scrBottom - Height

        Catch ex As Exception

        End Try
        'Minimum width: Taskbar + a little margin
        'Minimum height: Mymenu - close(or top)button
        'Maximum widht: Screen width
        'Maximum Height: Screen Height (-10 for window borders)
        ValidateFormSizing(Me, 600, 600 + 54 + 22, 0, 0, -1, -1, -1, -1)
    End Sub

    Private Sub LoadMe()
        'makes sure all current status is closed out
        DisplayStatus(Nothing)
        TELTANORGlobal.CloseProgress()
        ' pop up load spinner wait for however long it takes.
        frmWait.WaitMessage = "Loading main window. Please wait.."
        frmWait.Show(Me)

        ' If the wait form is still not visible after the first Show, Show is called once more,
        ' and any exception from that call is ignored.
        Try
            If Not frmWait.Visible Then
                frmWait.Show(Me)

            End If
        Catch ex As Exception
            '
        End Try


        ' DoEvents lets the wait form paint before node retrieval blocks the UI thread.
        Application.DoEvents()

        'loading main form should attempt to reseach all data files in the event the app was initially loaded headless.
        _IsSearching = True ' this used to be run in a separate thread - removing to simplify debugging
        ' Retrieval runs synchronously on the UI thread; _IsSearching is True only for its
        ' duration.
        _LinkNodes = LinkNode.RetrieveAll(_MySocketProxy)
        _IsSearching = False

        ' At this point, socket proxy ready and the nodes are loaded from the server
        ' Now we register for the StartProcessBar Events
        ' DO NOT Initiate error logging to the server until the SOCKET is started!

        SetupMenuIcons()
        SeupToolbar()
        SetUpOtherIcons()
        setUpStatusStrips()

        ClearDisplay()
        ' The progress handlers that this registers write to tspStatus, which setUpStatusStrips
        ' assigns, so the status strips are set up first.
        RegisterEventDelegates()

        ' The manager is loaded from the server only on the first load; ResetMe keeps the existing
        ' manager.
        If _myAppSettingsMgr Is Nothing Then
            LoadApplicationSettingsManager()
        End If
        ' Security runs before SetupTree, so each node's SecurityFlag is already set when the tree
        ' is built and when forms are opened from it.
        EnforceGlobalSecurity()


        ' Mid is 1-based, so this takes the 11th character; a value shorter than 11 characters
        ' gives an empty string.
        _GETEMXByte11 = Mid(_SecuritySettings("GETEMX"), 11, 1)
        SetupTree(_LinkNodes, False)
        ' TagNodes numbers nodes by their position in the built tree, so it must follow SetupTree.
        ' GetExpandedNodesString reads those tags, so it must run after TagNodes.
        TagNodes()

        LoadSettings()
        SettingsExpandedNodes = GetExpandedNodesString()

        'Need to load app setting mgr so we can add settings to it
        If _myAppSettingsMgr.CurrSettings Is Nothing Then _myAppSettingsMgr.CurrSettings = New ApplicationSettings(ApplicationSettings.ApplicationSettingsCategory.PersonalSettings, "Default")
        _myAppSettingsMgr.CurrSettings.Save()

        ' The new LastSettings object is replaced at once by a clone of CurrSettings, so on a
        ' first run the last and current settings start out equal.
        If _myAppSettingsMgr.LastSettings Is Nothing Then
            _myAppSettingsMgr.LastSettings = New ApplicationSettings(ApplicationSettings.ApplicationSettingsCategory.PersonalSettings, "Default")
            _myAppSettingsMgr.LastSettings = _myAppSettingsMgr.CurrSettings.Clone()
            _myAppSettingsMgr.LastSettings.Save()
        End If
        LoadHiddenButtons()

        ' this should be enough on the big happy face spinner
        Try
            frmWait.Close()
        Catch ex As Exception
            ' this can fail.
        End Try

    End Sub
    ''' <summary>
    ''' Sets each node's SecurityFlag from its module or task security. It then lowers W to R
    ''' whenever the global flag is not W; a blank global flag is treated as R. Example: with a
    ''' blank global flag, a node that came back W ends as R. A node with no ModuleOrTaskFlag keeps
    ''' whatever SecurityFlag it already had.
    ''' </summary>
    Private Sub EnforceGlobalSecurity()

        If _LinkNodes Is Nothing Then Exit Sub

        Dim modTskSecFlag As String
        Dim counter As Integer
        Dim NumOfLinks As Integer
        Dim IsFirstCheck As Boolean
        Dim ProgressText As String

        modTskSecFlag = Trim$(__GlobalSecurityFlag)
        If String.IsNullOrEmpty(modTskSecFlag) Then modTskSecFlag = "R"
        NumOfLinks = _LinkNodes.Length
        IsFirstCheck = True
        ProgressText = ""

        ' Requests security for the BFTE module of QPERSONNEL before the per-node retrievals in
        ' the loop below.
        QSSXDSProxy.SecurityRequestForModule("QPERSONNEL", "BFTE")


        For Each LN As LinkNode In _LinkNodes
            counter += 1

            If Trim(LN.ModuleOrTaskFlag) <> "" Then
                ProgressText = "Getting Module Security via XDS for " + Trim(LN.ModuleOrTaskName)
                ' Progress is the share of nodes processed so far; for the 3rd of 8 nodes,
                ' CInt(100 * 3 / 8) = CInt(37.5) rounds half to even, giving 38.
                TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, ProgressText, CInt(100 * counter / NumOfLinks), True, False, 0)
            End If

            If IsFirstCheck Then
                SetLinkNodeSecFlag(LN)
            Else
                LN.SecurityFlag = "W"
            End If

            If LN.SecurityFlag IsNot Nothing AndAlso LN.SecurityFlag = "W" AndAlso modTskSecFlag IsNot Nothing AndAlso modTskSecFlag <> "W" Then
                LN.SecurityFlag = "R"
            End If
        Next

        TELTANORGlobal.CloseProgress()

    End Sub

    ''' <summary>
    ''' M nodes are looked up as a module of QPERSONNEL, and T nodes as a task under its BFTE
    ''' module. Any other non-blank flag leaves both flags empty. Enabled follows EnabledFlag Y, and
    ''' Writable follows AccessFlag W. Example: enabled Y with access R gives Enabled True, Writable
    ''' False and SecurityFlag R. Enabled N, or an access flag other than R or W, gives X.
    ''' </summary>
    Private Sub SetLinkNodeSecFlag(ByRef LN As LinkNode)

        Dim moduleOrTaskFlag, moduleOrTaskName, AccessFlag, EnabledFlag As String

        moduleOrTaskFlag = Trim$(LN.ModuleOrTaskFlag)

        If moduleOrTaskFlag <> "" Then
            moduleOrTaskName = Trim$(LN.ModuleOrTaskName)

            AccessFlag = ""
            EnabledFlag = ""

            If moduleOrTaskFlag = "M" Then

                EnabledFlag = QSSXDSProxy.SecurityRetrieveEnabledFlag("QPERSONNEL", moduleOrTaskName, "", True)
                AccessFlag = QSSXDSProxy.SecurityRetrieveAccessFlag("QPERSONNEL", moduleOrTaskName, "", True)

            ElseIf moduleOrTaskFlag = "T" Then

                EnabledFlag = QSSXDSProxy.SecurityRetrieveEnabledFlag("QPERSONNEL", "BFTE", moduleOrTaskName, False)
                AccessFlag = QSSXDSProxy.SecurityRetrieveAccessFlag("QPERSONNEL", "BFTE", moduleOrTaskName, False)

            End If

            With LN
                .Enabled = (EnabledFlag = "Y")
                .Writable = (AccessFlag = "W")

                If EnabledFlag = "Y" Then

                    Select Case AccessFlag
                        Case "R"
                            LN.SecurityFlag = "R"
                            Exit Sub
                        Case "W"
                            LN.SecurityFlag = "W"
                            Exit Sub
                    End Select

                End If
            End With

            LN.SecurityFlag = "X"
        End If

    End Sub

    ''' <summary>
    ''' Creates an empty manager when none exists, so code that reads _myAppSettingsMgr afterwards
    ''' finds an object.
    ''' </summary>
    Private Sub UpdateApplicationSettingsManager()
        Dim setting As ApplicationSettings

        If _myAppSettingsMgr Is Nothing Then _myAppSettingsMgr = New ApplicationSettingsManager
        For Each setting In _myAppSettingsMgr.SettingsDictionary.Values

        Next

    End Sub

    ''' <summary>
    ''' Applies LastSettings to the manager when it exists; otherwise the manager is left unchanged.
    ''' </summary>
    Private Sub LoadLastSavedSettings()
        If _myAppSettingsMgr.LastSettings IsNot Nothing Then _myAppSettingsMgr.LoadSettings(_myAppSettingsMgr.LastSettings)

    End Sub
    ''' <summary>
    ''' Fetches three serialized blobs from the server: one keyed by user name, one by district
    ''' number and one under a fixed global key. Each blob is written to its file in
    ''' SerializationFolder (U, D, then G), and the manager is then rebuilt from those files by
    ''' Deserialize. Each retrieval passes the matching saved byte count. If the user blob is empty,
    ''' or its file cannot be created, an empty manager is used instead. If the D or G file cannot
    ''' be created, the method returns before Deserialize.
    ''' </summary>
    Private Sub LoadApplicationSettingsManager()

        Dim fullFileNameByApp As String
        Dim serializedData As String
        Dim saveFile As FileStream
        Dim bytesStream As Byte()

        fullFileNameByApp = "$GLOBALBFTE@" & TELTANORClass.UserName.Trim
        _mySLO = New SerializedObjectSaver(_MySocketProxy)
        _mySLO.__id = "LoadApplicationSettingsManager_mySLO.ALLSETTINGS"
        serializedData = _mySLO.RetrieveSerializedObject(fullFileNameByApp, "ALLSETTINGS", CInt(SettingsAppSettingsManagerSavedBytesCountU))
        If String.IsNullOrEmpty(serializedData) Then
            UpdateApplicationSettingsManager()
            Exit Sub
        End If

        Try
            ' FileMode.Create replaces any existing file, so the local file holds exactly the blob
            ' just fetched.
            saveFile = New System.IO.FileStream(ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerU.asm", FileMode.Create)
        Catch ex As Exception
            UpdateApplicationSettingsManager()
            Exit Sub
        End Try
        bytesStream = Nothing
        Try
            ' Encoding.Default turns the string back into bytes with the system code page, the
            ' reverse of the one-character-per-byte Chr conversion that ByteArrayToString applies
            ' before upload.
            bytesStream = Encoding.Default.GetBytes(serializedData)
        Catch ex As Exception
        End Try
        Try
            saveFile.Write(bytesStream, 0, bytesStream.Length)
        Catch ex As Exception
        Finally
            saveFile.Close()
        End Try

        fullFileNameByApp = "$GLOBALBFTEDI" & TELTANORClass.UserDiNo
        serializedData = _mySLO.RetrieveSerializedObject(fullFileNameByApp, "ALLSETTINGS", CInt(SettingsAppSettingsManagerSavedBytesCountD))

        Try
            saveFile = New System.IO.FileStream(ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerD.asm", FileMode.Create)
        Catch ex As Exception
            Exit Sub
        End Try

        bytesStream = Nothing
        Try
            bytesStream = Encoding.Default.GetBytes(serializedData)
        Catch ex As Exception
        End Try
        Try
            saveFile.Write(bytesStream, 0, bytesStream.Length)
        Catch ex As Exception
        End Try
        Try
            saveFile.Close()
        Catch ex As Exception
        End Try

        fullFileNameByApp = "$GLOBALBFTE$"
        serializedData = _mySLO.RetrieveSerializedObject(fullFileNameByApp, "ALLSETTINGS", CInt(SettingsAppSettingsManagerSavedBytesCountG))


        Try
            saveFile = New System.IO.FileStream(ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerG.asm", FileMode.Create)
        Catch ex As Exception
            Exit Sub
        End Try
        bytesStream = Nothing
        Try
            bytesStream = Encoding.Default.GetBytes(serializedData)
        Catch ex As Exception
        End Try
        Try
            saveFile.Write(bytesStream, 0, bytesStream.Length)
        Catch ex As Exception
        End Try
        Try
            saveFile.Close()
        Catch ex As Exception
        End Try

        ' Deserialize reads the three files just written, so it must run after all of them are
        ' closed.
        _myAppSettingsMgr = ApplicationSettingsManager.Deserialize()
        UpdateApplicationSettingsManager()


    End Sub

    ''' <summary>
    ''' The menu item's Tag decides what is saved. A category tag prompts for a new role name and
    ''' saves the current settings under it. An ApplicationSettings tag re-saves under that entry's
    ''' category and subcategory. Any other tag type saves nothing. In every tagged case, the window
    ''' bounds are written to settings before the prompt, even if the prompt is then cancelled.
    ''' </summary>
    Private Sub HandleSaveSettingsMenu(sender As Object, e As System.EventArgs)
        Dim mnu As ToolStripMenuItem
        Dim categoryEntered As ApplicationSettings.ApplicationSettingsCategory
        Dim subCategoryEntered As String
        Dim entered As String
        Dim currSettings As ApplicationSettings
        Dim savedSetting As ApplicationSettings

        mnu = TryCast(sender, ToolStripMenuItem) : currSettings = Nothing
        If mnu IsNot Nothing AndAlso mnu.Tag IsNot Nothing Then

            ' we need to update the Current Settings of the Application Settings Manager
            'NO we are not going to save other setting manager items at this point
            SettingsMainFormLocationX = Me.Location.X.ToString
            SettingsMainFormLocationY = Me.Location.Y.ToString

            SettingsMainFormWidth = Me.Width.ToString
            SettingsMainFormHeight = Me.Height.ToString
            If mnu.Tag.GetType Is GetType(ApplicationSettings.ApplicationSettingsCategory) Then
                categoryEntered = DirectCast(mnu.Tag, ApplicationSettings.ApplicationSettingsCategory)
                entered = InputBox("Please enter the role name for this setting:", "New Settings role", "")
                ' InputBox returns an empty string both on Cancel and on empty input, so either
                ' one aborts the save.
                If String.IsNullOrEmpty(entered) Then Exit Sub
                subCategoryEntered = entered

                SettingsExpandedNodes = GetExpandedNodesString()
                savedSetting = _myAppSettingsMgr.SaveCurrentAs(categoryEntered, subCategoryEntered)


            ElseIf mnu.Tag.GetType Is GetType(ApplicationSettings) Then
                SettingsExpandedNodes = GetExpandedNodesString()
                savedSetting = DirectCast(mnu.Tag, ApplicationSettings)
                savedSetting = _myAppSettingsMgr.SaveCurrentAs(savedSetting.Category, savedSetting.SubCategory)
            Else
                Exit Sub
            End If

            _myAppSettingsMgr.CurrSettings = savedSetting
            UpdateApplicationSettingsManager()
            _HasAppSettingsManagerChanged = True
        End If

    End Sub


    ''' <summary>
    ''' Maps each byte to one character with Chr, so the string has exactly as many characters as
    ''' there were bytes; any exception returns Nothing.
    ''' </summary>
    Private Function ByteArrayToString(ByVal byteArray() As Byte) As String
        ByteArrayToString = Nothing

        Try

            Dim i As Integer = byteArray.Length

            If byteArray Is Nothing Then
                ByteArrayToString = New String(CChar(Space(1)), i)

            Else
                Dim sTemp As New StringBuilder

                For Each bt As Byte In byteArray
                    sTemp.Append(Chr(bt))
                Next

                ByteArrayToString = sTemp.ToString

            End If
        Catch ex As Exception
            ByteArrayToString = Nothing
        End Try


    End Function

    ''' <summary>
    ''' ASCIIEncoding turns characters above 127 into '?', so for such text this is not the exact
    ''' reverse of ByteArrayToString.
    ''' </summary>
    Private Function StringToByteArray(ByVal str As String) As Byte()
        Dim encoding As New System.Text.ASCIIEncoding()

        Return encoding.GetBytes(str)

    End Function


    ''' <summary>
    ''' Serializes the manager to the three local files, then reads each one back in the order
    ''' global, district, user. The raw bytes go into the _SaveBytes fields for SaveSettings, and
    ''' each file is uploaded as a string under its key. If a file cannot be opened the method stops
    ''' there: later files are not uploaded, and their _SaveBytes fields keep their earlier values.
    ''' </summary>
    Private Sub SaveAppSettingsManager()

        ApplicationSettingsManager.Serialize(_myAppSettingsMgr)

        Dim mySLO As SerializedObjectSaver
        Dim serializedData As String = Nothing
        Dim saveFile As FileStream
        Dim fullFileName As String
        Dim fullFileNameByApp As String

        mySLO = New SerializedObjectSaver(_MySocketProxy)
        mySLO.__id = "SaveAppSettingsManager_SOBS"

        'Read the file to a Byte() and send it as serialized data to the socket server


        fullFileName = ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerG.asm"
        Try
            saveFile = New System.IO.FileStream(fullFileName, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            Exit Sub
        End Try

        ' New Byte(n - 1) holds exactly n bytes; for an empty file that is Byte(-1), a zero-length
        ' array.
        Dim bytesStream As Byte() = New Byte(saveFile.Length - 1) {}
        saveFile.Read(bytesStream, 0, saveFile.Length)

        _SaveBytesG = bytesStream

        serializedData = ByteArrayToString(bytesStream)
        Try
            saveFile.Close()
        Catch ex As Exception
            '
        End Try

        ' Send the data to the socket server
        fullFileNameByApp = "$GLOBALBFTE$"
        mySLO.SaveSerializedObject(fullFileNameByApp, "ALLSETTINGS", serializedData)


        serializedData = Nothing
        fullFileName = ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerD.asm"
        Try
            saveFile = New System.IO.FileStream(fullFileName, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            Exit Sub
        End Try


        ReDim bytesStream(saveFile.Length - 1)
        saveFile.Read(bytesStream, 0, saveFile.Length)


        _SaveBytesD = bytesStream


        serializedData = ByteArrayToString(bytesStream)
        Try
            saveFile.Close()
        Catch ex As Exception
            '
        End Try


        fullFileNameByApp = "$GLOBALBFTEDI" & TELTANORClass.UserDiNo
        mySLO.SaveSerializedObject(fullFileNameByApp, "ALLSETTINGS", serializedData)


        serializedData = Nothing

        fullFileName = ApplicationSettingsManager.SerializationFolder & "ApplicationSettingsManagerU.asm"
        Try
            saveFile = New System.IO.FileStream(fullFileName, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            Exit Sub
        End Try

        ReDim bytesStream(saveFile.Length - 1)
        saveFile.Read(bytesStream, 0, saveFile.Length)

        _SaveBytesU = bytesStream

        serializedData = ByteArrayToString(bytesStream)
        Try
            saveFile.Close()
        Catch ex As Exception
            '
        End Try

        fullFileNameByApp = "$GLOBALBFTE@" & TELTANORClass.UserName.Trim
        mySLO.SaveSerializedObject(fullFileNameByApp, "ALLSETTINGS", serializedData)

    End Sub
#End Region
#Region "Region: Status Strips"
    Private Sub setUpStatusStrips()

        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True,
                                     True,
                                     True,
                                     True,
                                     False,
                                     True,
                                     True,
                                     True,
                                     True,
                                     TELTANOREnumerations.TELTANORStatusStripMode.NORMAL,
                                     TELTANOREnumerations.DATA_FORM_MODE.INIT)
        ' The progress handlers in this class write to this bar, so it must be assigned before
        ' RegisterEventDelegates runs.
        Me.tspStatus = _SSManager.ProgressbarPanel

    End Sub

#End Region
#Region "Region: LinkNodes"
    ''' <summary>
    ''' Linear search over every retrieved node, including those not shown in the tree, comparing
    ''' trimmed IDs; it returns the first match or Nothing. Example: " OP03" matches a node whose ID
    ''' is "OP03 ".
    ''' </summary>
    Friend Function getLinkNodeFromMasterFileID(mfID As String) As LinkNode
        Dim toret As LinkNode
        Dim LN As LinkNode

        'if linkNodes has not been instantiated yet or if the mfID is bad dont even try to look  it up
        If _LinkNodes Is Nothing Then
            getLinkNodeFromMasterFileID = Nothing
            Exit Function
        End If
        If mfID Is Nothing Then
            getLinkNodeFromMasterFileID = Nothing
            Exit Function
        End If

        toret = Nothing

        For Each LN In _LinkNodes
            If Trim(LN.MasterFileID) = Trim(mfID) Then
                toret = LN
                Exit For
            End If
        Next

        getLinkNodeFromMasterFileID = toret
    End Function

    ''' <summary>
    ''' Opens the form for a clicked node. It first consumes a pending right-click or checkbox flag,
    ''' skipping that one call. It then ignores top-level nodes and nodes whose parent tag contains
    ''' M. A node whose own tag contains M only updates _CurrNodeText.
    ''' </summary>
    Private Sub HandleNodeLeftClick(e As TreeNode)
        If _UserRightClicked Then
            _UserRightClicked = False
            Exit Sub
        End If

        If e Is Nothing Then Exit Sub
        If _UserClickedOnCheckBox Then
            _UserClickedOnCheckBox = False
            Exit Sub
        End If
        ' SetupTree places only group nodes at the root, so a node with no parent never opens a
        ' form.
        If e.Parent Is Nothing OrElse CStr(e.Parent.Tag).Contains("M") Then Exit Sub
        If CStr(e.Tag).Contains("M") Then
            If e Is Nothing Then Exit Sub
            If e.Parent Is Nothing Then
                _CurrNodeText = Nothing
            Else
                _CurrNodeText = e.Text
                If e.Nodes.Count Then Exit Sub
            End If

        Else
            LastNode = e
            LoadDataFormForNodes(e)
        End If
    End Sub

#End Region
#Region "Region: SpeedLinks"
    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    ''' <summary>
    ''' Counts members across '|'-separated macros, where each macro has text before '&gt;' and
    ''' '#'-separated members after it. Example: "A&gt;1#2|B&gt;3" gives 2 + 1 = 3. A macro without
    ''' '&gt;' makes index 1 out of range and throws.
    ''' </summary>
    Private Function GetNumberOfMacroMembersFromSettingsString(settingsString As String) As Integer
        If String.IsNullOrEmpty(settingsString) Then Return 0
        Dim counter As Integer
        Dim macroNumber As String()
        Dim macros() As String = Split(settingsString, "|")
        counter = 0

        For Each macro As String In macros
            macroNumber = Split(Split(macro, ">")(1), "#")
            counter += macroNumber.Length
        Next
        GetNumberOfMacroMembersFromSettingsString = counter
    End Function
#End Region
#Region "Region: Functions"

    ''' <summary>
    ''' Queues each setting with AddSettingsUpdate and sends the whole batch in one UpdateSettings
    ''' call at the end.
    ''' </summary>
    Private Sub SaveSettings()

        Dim dataTemp As String = ""

        ' When a clear was confirmed, only the clear request is sent and no geometry, form or
        ' manager settings are saved.
        If ClearSettingsOnExit Then
            QSSXDSProxy.AddSettingsUpdate("", "", "", CStr(True), False)
            QSSXDSProxy.UpdateSettings()
            Exit Sub
        End If

        dataTemp = SettingsPYHDATEStartDate
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PYHDATESTART", dataTemp, "PYHDATE settings form - start date", False)
        dataTemp = SettingsPYHDATEEndDate
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PYHDATEEND", dataTemp, "PYHDATE settings form - end date", False)

        ' Bounds are queued only in the Normal state, so minimized or maximized sizes never
        ' replace the stored restore bounds.
        If WindowState = FormWindowState.Normal Then

            SettingsMainFormLocationX = Me.Location.X.ToString
            dataTemp = SettingsMainFormLocationX
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "MainFormLocationX", dataTemp, "MainFormLocationX", False)

            SettingsMainFormLocationY = Me.Location.Y.ToString
            dataTemp = SettingsMainFormLocationY
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "MainFormLocationY", dataTemp, "MainFormLocationY", False)

            SettingsMainFormWidth = Me.Width.ToString
            dataTemp = SettingsMainFormWidth
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "MainFormWidth", dataTemp, "MainFormWidth", False)

            SettingsMainFormHeight = Me.Height.ToString
            dataTemp = SettingsMainFormHeight
            QSSXDSProxy.AddSettingsUpdate("GENERAL", "MainFormHeight", dataTemp, "MainFormHeight", False)
        End If

        dataTemp = SettingsPP0070BCFormLocationX
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070BCFormLocationX", dataTemp, "PP0070BCFormLocationX", False)

        dataTemp = SettingsPP0070BCFormLocationY
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070BCFormLocationY", dataTemp, "PP0070BCFormLocationY", False)

        dataTemp = SettingsPP0070BCFormWidth
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070BCFormWidth", dataTemp, "PP0070BCFormWidth", False)

        dataTemp = SettingsPP0070BCFormHeight
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070BCFormHeight", dataTemp, "PP0070BCFormHeight", False)

        dataTemp = SettingsPP0070BCSplitter1
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070BCSplitter1", dataTemp, "PP0070BCSplitter1", False)

        dataTemp = SettingsPP0070BCSplitter2
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070BCSplitter2", dataTemp, "PP0070BCSplitter2", False)

        dataTemp = SettingsPP0070BCSplitter3
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070BCSplitter3", dataTemp, "PP0070BCSplitter3", False)

        dataTemp = SettingPP0070BCTreeOrGrid
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070BCTreeOrGrid", dataTemp, "PP0070BCTreeOrGrid", False)

        dataTemp = SettingPP0070BCColumnWidthsBC
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070BCColumnWidthsBC", dataTemp, "PP0070BCColumnWidthsBC", False)

        dataTemp = SettingsPP0070SPFormLocationX
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070SPFormLocationX", dataTemp, "PP0070SPFormLocationX", False)

        dataTemp = SettingsPP0070SPFormLocationY
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070SPFormLocationY", dataTemp, "PP0070SPFormLocationY", False)

        dataTemp = SettingsPP0070SPFormWidth
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070SPFormWidth", dataTemp, "PP0070SPFormWidth", False)

        dataTemp = SettingsPP0070SPFormHeight
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "PP0070SPFormHeight", dataTemp, "PP0070SPFormHeight", False)

        dataTemp = SettingsActivateWindowOnMouseHover.ToString
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "ActivateOnMouseHover", dataTemp, "ActivateWindowOnMouseHover", False)

        dataTemp = SettingsAutoHighlightRequiredFields.ToString
        QSSXDSProxy.AddSettingsUpdate("GENERAL", "HighlightRequiredFields", dataTemp, "AutoHighlightRequiredFields", False)

        ' Only when the manager changed: LastSettings becomes a clone of the current settings, or
        ' a new default entry if none existed. The manager files are then serialized and uploaded,
        ' and the byte count of each file that was read is queued alongside the other settings.
        If _HasAppSettingsManagerChanged Then
            _HasAppSettingsManagerChanged = False
            If _myAppSettingsMgr.LastSettings Is Nothing Then
                _myAppSettingsMgr.LastSettings = New ApplicationSettings(ApplicationSettings.ApplicationSettingsCategory.PersonalSettings, "Default")
            Else
                _myAppSettingsMgr.LastSettings = _myAppSettingsMgr.CurrSettings.Clone()
            End If
            _myAppSettingsMgr.LastSettings.Save()
            SaveAppSettingsManager()
            If _SaveBytesG IsNot Nothing Then
                dataTemp = _SaveBytesG.Length.ToString
                QSSXDSProxy.AddSettingsUpdate("GENERAL", "ALLSETTINGSLENGTH_G", dataTemp, "No of bytes in the serialized file", False)
            End If
            If _SaveBytesD IsNot Nothing Then
                dataTemp = _SaveBytesD.Length.ToString
                QSSXDSProxy.AddSettingsUpdate("GENERAL", "ALLSETTINGSLENGTH_D", dataTemp, "No of bytes in the serialized file", False)
            End If
            If _SaveBytesU IsNot Nothing Then
                dataTemp = _SaveBytesU.Length.ToString
                QSSXDSProxy.AddSettingsUpdate("GENERAL", "ALLSETTINGSLENGTH_U", dataTemp, "No of bytes in the serialized file", False)
            End If

        End If

        QSSXDSProxy.UpdateSettings()
    End Sub

    ''' <summary>
    ''' Collects nodes whose trimmed MasterFileID is non-blank, growing the array one slot at a
    ''' time; it returns Nothing, not an empty array, when none qualify.
    ''' </summary>
    Private Function getDataFormLinks() As LinkNode()
        Dim toret() As LinkNode = Nothing
        Dim count As Integer
        Dim LN As LinkNode
        count = 0

        For Each LN In _LinkNodes
            If Trim$(LN.MasterFileID).Length > 0 Then
                ReDim Preserve toret(count)
                toret(count) = LN
                count += 1
            End If
        Next

        getDataFormLinks = toret
    End Function

    ''' <summary>
    ''' Joins trimmed IDs with '|' and removes the trailing separator. Example: with four links
    ''' whose first two IDs are OP01 and OP02, startIdx 0 and count 2 give "OP01|OP02".
    ''' </summary>
    Private Function getDataFormLinkIDStringForSaving(theLinks() As LinkNode, startIdx As Integer, count As Integer) As String
        Dim toret As New Text.StringBuilder

        If theLinks Is Nothing Then getDataFormLinkIDStringForSaving = Nothing : Exit Function

        For idx As Integer = 0 To count - 1
            If idx + startIdx < UBound(theLinks) - 1 Then
                toret.Append(Trim(theLinks(idx + startIdx).MasterFileID))
                toret.Append("|"c)
            End If
        Next

        If toret.Length > 0 Then
            toret.Remove(toret.Length - 1, 1)
        End If
        getDataFormLinkIDStringForSaving = toret.ToString

    End Function

    ''' <summary>
    ''' Joins the tags of expanded top (T) nodes with '#'; tags 0T and 5T give "0T#5T". It returns
    ''' Nothing when no node is expanded, and it relies on TagNodes having tagged every node, since
    ''' GetTopOrSub throws on a Nothing tag.
    ''' </summary>
    Private Function GetExpandedNodesString() As String
        Dim expandedIDs As String
        Dim expandedNodes() As TreeNode = Nothing
        Dim tempStr As New Text.StringBuilder
        Dim topOrSub As String

        expandedNodes = GetExpandedNodes(treeMain)
        If expandedNodes Is Nothing Then GetExpandedNodesString = Nothing : Exit Function
        For Each n As TreeNode In expandedNodes
            topOrSub = GetTopOrSub(n)

            If topOrSub = "T" Then
                If n.Checked Or n.IsExpanded Then
                    tempStr.Append(CStr(n.Tag) & "#")
                End If
            End If

        Next

        If tempStr.Length > 0 Then
            tempStr.Remove(tempStr.Length - 1, 1)
        End If
        expandedIDs = tempStr.ToString

        GetExpandedNodesString = expandedIDs
    End Function

    ''' <summary>
    ''' Joins the trimmed MasterFileIDs of checked sub (S) link nodes with '#'. Children of a node
    ''' whose text is Favorites get a '*' prefix. Example: OP01 under Favorites and OP03 elsewhere
    ''' give "*OP01#OP03".
    ''' </summary>
    Private Function GetSelectedNodesString() As String
        Dim selectedIDs As String
        Dim selectedNodes() As TreeNode = Nothing
        Dim tempStr As New Text.StringBuilder
        Dim topOrSub As String

        selectedNodes = GetCheckedNodes(treeMain)
        If selectedNodes Is Nothing Then GetSelectedNodesString = Nothing : Exit Function
        For Each n As TreeNode In selectedNodes
            topOrSub = GetTopOrSub(n)

            If topOrSub = "S" Then
                Dim LN As LinkNode = TryCast(n, LinkNode)
                If LN IsNot Nothing Then
                    Dim tmp As String = Trim(LN.MasterFileID)
                    If LN.Parent IsNot Nothing Then
                        If LN.Parent.Text = "Favorites" Then
                            tempStr.Append("*" & tmp & "#")
                        Else
                            tempStr.Append(tmp & "#")
                        End If
                    End If

                End If
            End If
        Next


        If tempStr.Length > 0 Then
            tempStr.Remove(tempStr.Length - 1, 1)
        End If

        selectedIDs = tempStr.ToString

        GetSelectedNodesString = selectedIDs
    End Function

    ''' <summary>
    ''' Returns the first node in depth-first order whose FullPath matches; FullPath is built from
    ''' node texts, so two nodes with identical text paths cannot be told apart here.
    ''' </summary>
    Private Function getNodeFromFullPath(TV As TreeView, fullpath As String) As TreeNode
        Dim allNodes As ArrayList = GetAllNodes(TV)
        Dim toret As TreeNode = Nothing

        For Each n As TreeNode In allNodes
            If n.FullPath = fullpath Then
                toret = n
                Exit For
            End If
        Next

        getNodeFromFullPath = toret
    End Function

    Private Function getNodeFromTag(TV As TreeView, tag As String) As TreeNode
        Dim allNodes As ArrayList = GetAllNodes(TV)
        Dim toret As TreeNode = Nothing

        For Each n As TreeNode In allNodes
            If CStr(n.Tag) = tag Then
                toret = n
                Exit For
            End If
        Next

        getNodeFromTag = toret
    End Function

    ''' <summary>
    ''' Splits the string on '#'; each ID that getLinkNodeFromMasterFileID finds is checked and has
    ''' its parent expanded, and IDs without a matching node are skipped.
    ''' </summary>
    Private Sub SelectSelectedNodes(selectedNodes As String)
        Dim allNodes As ArrayList
        Dim arrNodes() As String

        If selectedNodes Is Nothing OrElse selectedNodes.Length = 0 Then Exit Sub

        arrNodes = Split(selectedNodes, "#")
        allNodes = GetAllNodes(treeMain)

        If treeMain.CheckBoxes Then
            For Each sNode As String In arrNodes
                Dim LN As LinkNode = Nothing
                LN = getLinkNodeFromMasterFileID(sNode)
                If LN Is Nothing Then Continue For
                LN.Checked = True
                If Not LN.Parent.IsExpanded Then LN.Parent.Expand()
            Next
        Else
            For Each sNode As String In arrNodes
                Dim LN As LinkNode = Nothing
                LN = getLinkNodeFromMasterFileID(sNode)

                If LN Is Nothing Then Continue For
                LN.Checked = True
                If Not LN.Parent.IsExpanded Then LN.Parent.Expand()
            Next
        End If

    End Sub

    ''' <summary>
    ''' Returns the checked nodes in depth-first order, or Nothing rather than an empty array when
    ''' none are checked.
    ''' </summary>
    Private Function GetCheckedNodes(TV As TreeView) As TreeNode()
        Dim toret() As TreeNode = Nothing
        Dim count As Integer
        Dim allNodes As ArrayList
        count = 0

        allNodes = GetAllNodes(TV)

        For Each n As TreeNode In allNodes
            If n.Checked Then
                ReDim Preserve toret(count)
                toret(count) = DirectCast(n, TreeNode)
                count += 1
            End If
        Next
        GetCheckedNodes = toret
    End Function

    Private Function GetCheckedLinks(TV As TreeView) As LinkNode()
        Dim toret() As LinkNode = Nothing
        Dim count As Integer
        Dim allNodes() As TreeNode
        Dim LN As LinkNode
        count = 0

        allNodes = GetCheckedNodes(TV)
        If allNodes Is Nothing Then Return Nothing

        For Each n As TreeNode In allNodes
            LN = TryCast(n, LinkNode)
            If LN IsNot Nothing AndAlso Not String.IsNullOrEmpty(Trim(LN.MasterFileID)) Then
                ReDim Preserve toret(count)
                toret(count) = DirectCast(n, LinkNode)
                count += 1
            End If
        Next

        Return toret
    End Function

    Private Function GetExpandedNodes(TV As TreeView) As TreeNode()
        Dim toret() As TreeNode = Nothing
        Dim count As Integer
        Dim allNodes As ArrayList
        count = 0

        allNodes = GetAllNodes(TV)

        For Each n As TreeNode In allNodes
            If n.IsExpanded Then
                ReDim Preserve toret(count)
                toret(count) = n
                count += 1
            End If
        Next
        GetExpandedNodes = toret
    End Function

    ''' <summary>
    ''' Builds a depth-first pre-order list: each root followed by all of its descendants. Passing
    ''' reset True starts a new Static collection in getAllSubNodes for each root, so one root's
    ''' descendants are not carried into the next.
    ''' </summary>
    Private Function GetAllNodes(TV As TreeView) As ArrayList
        Dim toret As New ArrayList

        For Each n As TreeNode In TV.Nodes
            toret.Add(n)
            toret.AddRange(getAllSubNodes(n, True))
        Next

        Return toret

    End Function

    ''' <summary>
    ''' The Static collection collects nodes across the recursive calls. Only the outer call resets
    ''' it, and the inner calls ignore their return value because they add into the same collection.
    ''' Example: a root with child A, where A has child B, yields A then B.
    ''' </summary>
    Private Function getAllSubNodes(n As TreeNode, Optional reset As Boolean = False) As ICollection
        Static toret As New Collection
        If reset Then toret = New Collection
        For Each subN As TreeNode In n.Nodes
            toret.Add(subN)
            getAllSubNodes(subN)
        Next

        Return toret
    End Function

    ''' <summary>
    ''' Maps the node's trimmed MasterFileID to one of the shared report forms, creating the form
    ''' when it is missing or disposed. It then gives the form this LinkNode, sets the report code
    ''' where one applies, and shows it behind the wait message. An ID with no case returns without
    ''' showing anything.
    ''' </summary>
    Private Sub LoadDataFormForNodes(node As TreeNode)
        Dim newText As String = Nothing
        Dim currForm As Form = Nothing
        Dim LN As LinkNode

        If node Is Nothing Then Exit Sub
        ''''''''''''''''''''''''''
        If node.Parent Is Nothing Then
            _CurrNodeText = Nothing
            Exit Sub
        End If
        _CurrNodeText = node.Text
        LN = TryCast(node, LinkNode)
        If LN Is Nothing Then Exit Sub
        Select Case Trim(LN.MasterFileID)
            Case "OP01"
                newText = "Loading " & Trim(_CurrNodeText) & "..."
                If _PP0070SPform Is Nothing OrElse _PP0070SPform.IsDisposed Then
                    _PP0070SPform = New frmPP0070SP
                End If
                currForm = _PP0070SPform
                _PP0070SPform.MyLinkNode = LN

            Case "OP02"
                newText = "Loading " & Trim(_CurrNodeText) & "..."
                If _PP0070BCform Is Nothing OrElse _PP0070BCform.IsDisposed Then
                    _PP0070BCform = New frmPP0070BC
                End If
                currForm = _PP0070BCform
                _PP0070BCform.MyLinkNode = LN

            Case "OP03"
                newText = "Loading " & Trim(_CurrNodeText) & "..."

                If _PP0700form Is Nothing OrElse _PP0700form.IsDisposed Then
                    _PP0700form = New frmPP0700
                End If
                _PP0700form.ReportSelection = "PP0700"
                currForm = _PP0700form
                _PP0700form.MyLinkNode = LN

            Case "OP04"
                newText = "Loading " & Trim(_CurrNodeText) & "..."

                If _PP0704form Is Nothing OrElse _PP0704form.IsDisposed Then
                    _PP0704form = New frmPP0704
                End If
                _PP0704form.ReportSelection = "PP0704"
                currForm = _PP0704form
                _PP0704form.MyLinkNode = LN

            Case "OP05"
                newText = "Loading " & Trim(_CurrNodeText) & "..."

                If _PP0708form Is Nothing OrElse _PP0708form.IsDisposed Then
                    _PP0708form = New frmPP0708
                End If
                _PP0708form.ReportSelection = "PP0708"
                currForm = _PP0708form
                _PP0708form.MyLinkNode = LN

            Case "OP06"
                newText = "Loading " & Trim(_CurrNodeText) & "..."

                If _PP0712form Is Nothing OrElse _PP0712form.IsDisposed Then
                    _PP0712form = New frmPP0712
                End If
                _PP0712form.ReportSelection = "PP0712"
                currForm = _PP0712form
                _PP0712form.MyLinkNode = LN

            Case "OP07"
                newText = "Loading " & Trim(_CurrNodeText) & "..."

                If _PP0730form Is Nothing OrElse _PP0730form.IsDisposed Then
                    _PP0730form = New frmPP0730
                End If
                _PP0730form.ReportSelection = "PP0730"
                currForm = _PP0730form
                _PP0730form.MyLinkNode = LN

            Case "OP08"
                newText = "Loading " & Trim(_CurrNodeText) & "..."
                If _ReportForm Is Nothing OrElse _ReportForm.IsDisposed Then _ReportForm = New frmReport
                _ReportForm.ReportSelection = "pcl100" : _ReportForm.MyLinkNode = LN : currForm = _ReportForm

            Case "whatever"
                MsgBox("This function is not implemented", MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName)
                Exit Sub

            Case Else
                Exit Sub
        End Select
        frmWait.WaitMessage = newText
        Application.DoEvents()

        Try
            If Not frmWait.Visible Then
                frmWait.Show(Me)
            End If
        Catch ex As Exception
            '
        End Try

        ' The mode is set before the form is shown: W gives Change, and anything else, including
        ' R, X or Nothing, gives Inspect.
        If LN.SecurityFlag = "W" Then
            _CurrDataFormMode = Program_Modes.Change
        Else
            _CurrDataFormMode = Program_Modes.Inspect
        End If

        currForm.Activate()
        currForm.Show()


        Try
            frmWait.Close()
        Catch ex As Exception
            '
        End Try

    End Sub

    ''' <summary>
    ''' Opens forms only for nodes whose tag ends in S, in array order.
    ''' </summary>
    Private Sub LoadDataFormForNodes(nodes() As TreeNode)
        If nodes Is Nothing OrElse nodes.Length = 0 Then Exit Sub
        For Each n As TreeNode In nodes
            If GetTopOrSub(CStr(n.Tag)) = "S" Then
                LoadDataFormForNodes(n)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Only the start handler is subscribed at first; StartProgressInStatusBar and
    ''' CloseProgressInStatusBar then swap the subscriptions between them.
    ''' </summary>
    Private Sub RegisterEventDelegates()
        AddHandler _SSCB.StartProgress, AddressOf StartProgressInStatusBar

    End Sub

    Private Sub UpdateProgressinStatusBar(ByVal sender As Object, ByVal progress As Integer, ByVal msg As String)
#If QSSDEBUG Then
        Stop
#End If
        tspStatus.Value = progress

    End Sub

    ''' <summary>
    ''' On start, this handler removes itself, subscribes the Progress and CloseProgress handlers,
    ''' and shows the bar; CloseProgressInStatusBar reverses each step. The swap keeps one
    ''' subscription per phase, so a start event cannot add a second set of progress handlers.
    ''' </summary>
    Private Sub StartProgressInStatusBar(ByVal sender As Object)
#If QSSDEBUG Then
        Stop
#End If
        RemoveHandler _SSCB.StartProgress, AddressOf StartProgressInStatusBar
        AddHandler _SSCB.CloseProgress, AddressOf CloseProgressInStatusBar
        AddHandler _SSCB.Progress, AddressOf UpdateProgressinStatusBar
        tspStatus.Visible = True
    End Sub

    Private Sub CloseProgressInStatusBar(ByVal sender As Object)
#If QSSDEBUG Then
        Stop
#End If
        RemoveHandler _SSCB.CloseProgress, AddressOf CloseProgressInStatusBar
        RemoveHandler _SSCB.Progress, AddressOf UpdateProgressinStatusBar
        AddHandler _SSCB.StartProgress, AddressOf StartProgressInStatusBar
        tspStatus.Visible = False
    End Sub

    Private Sub SetUpOtherIcons()

    End Sub

    ''' <summary>
    ''' Loads the menu icons by name from the shared icon store and converts each one to a bitmap.
    ''' </summary>
    Private Sub SetupMenuIcons()
        mnuClearSettings.Image = TELTANORGlobal.GetTELTANORIcon("icoTRASH24").ToBitmap
        mnuShowStatus.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSSTUDENTINFO24").ToBitmap
        mnuExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
    End Sub

    Private Sub SeupToolbar()
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
    End Sub

    Private Sub HandleMenu(sender As Object, e As EventArgs, Tag As String)

    End Sub


    ''' <summary>
    ''' A group's ID is its deepest non-blank category: Category_3 if set, else Category_2, else
    ''' Category_1. Example: a group with Category_1 "A", Category_2 "B" and a blank Category_3 has
    ''' ID "B". The comparison with id is exact and untrimmed, and only nodes whose exact type is
    ''' LinkNode are considered.
    ''' </summary>
    Private Function getGroupLinkNodeFromID(TV As TreeView, id As String) As LinkNode
        Dim allNodes As ArrayList = GetAllNodes(TV)
        Dim toret As LinkNode = Nothing
        Dim LN As LinkNode = Nothing
        Dim nID As String = Nothing

        For Each n As TreeNode In allNodes
            If n.GetType Is GetType(LinkNode) Then
                LN = DirectCast(n, LinkNode)
                If LN.RecordType <> "G" Then Continue For

                If Trim(LN.Category_3).Length = 0 Then
                    If Trim(LN.Category_2).Length = 0 Then
                        nID = LN.Category_1
                    Else
                        nID = LN.Category_2
                    End If
                Else
                    nID = LN.Category_3
                End If

                If nID = id Then
                    toret = LN
                    Exit For
                End If

            End If

        Next

        getGroupLinkNodeFromID = toret
    End Function

    Private Sub SetupTree(showIcons As Boolean)
    End Sub

    ''' <summary>
    ''' Link nodes are sorted into three depths by which categories are filled. They are then added
    ''' in an order that puts every parent group in the tree before its children: root groups first,
    ''' then depth-1 features, depth-2 groups, depth-2 features, depth-3 groups and depth-3
    ''' features. Features are added only when ShouldLinkNodeBeDisplayed passes, and any node whose
    ''' parent group is not found is dropped.
    ''' </summary>
    Private Sub SetupTree(linkNodes() As LinkNode, showIcons As Boolean)
        Dim parentNode As TreeNode = Nothing

        treeMain.Nodes.Clear()
        If _LinkNodes IsNot Nothing Then
            Dim n1, n2, n3 As New ArrayList
            Dim isLastValid As Boolean

            Dim tv As TreeView = treeMain


            ' Example: a node with Category_1 "A", Category_2 "B" and a blank Category_3 goes into
            ' n2; as a feature it is placed under the group whose ID is "B".
            For Each currLink As LinkNode In _LinkNodes

                If Trim$(currLink.Category_2).Length = 0 AndAlso Trim$(currLink.Category_3).Length = 0 Then
                    n1.Add(currLink)
                ElseIf Trim$(currLink.Category_3).Length = 0 Then
                    n2.Add(currLink)
                Else
                    n3.Add(currLink)
                End If
            Next

            For Each n As LinkNode In n1
                If n.RecordType = "G" Then
                    tv.Nodes.Add(n)
                End If
            Next

            For Each n As LinkNode In n1
                If n.RecordType = "F" AndAlso LinkNode.ShouldLinkNodeBeDisplayed(n) Then
                    parentNode = getGroupLinkNodeFromID(treeMain, n.Category_1)
                    If parentNode Is Nothing Then Continue For
                    parentNode.Nodes.Add(n)
                End If
            Next


            For Each n As LinkNode In n2
                If n.RecordType = "G" Then
                    parentNode = getGroupLinkNodeFromID(treeMain, n.Category_1)
                    If parentNode Is Nothing Then Continue For
                    parentNode.Nodes.Add(n)
                End If
            Next


            For Each n As LinkNode In n2
                If n.RecordType = "F" AndAlso LinkNode.ShouldLinkNodeBeDisplayed(n) Then
                    parentNode = getGroupLinkNodeFromID(treeMain, n.Category_2)
                    If parentNode Is Nothing Then Continue For
                    parentNode.Nodes.Add(n)
                End If
            Next

            For Each n As LinkNode In n3
                If n.RecordType = "G" Then
                    parentNode = getGroupLinkNodeFromID(treeMain, n.Category_2)
                    If parentNode Is Nothing Then Continue For
                    parentNode.Nodes.Add(n)
                End If
            Next


            For Each n As LinkNode In n3
                If n.RecordType = "F" AndAlso LinkNode.ShouldLinkNodeBeDisplayed(n) Then
                    parentNode = getGroupLinkNodeFromID(treeMain, n.Category_3)
                    If parentNode Is Nothing Then Continue For
                    parentNode.Nodes.Add(n)
                End If
            Next

            'DeleteEmptyFolders:
            tv = Nothing

            ' Removes childless root groups one at a time, restarting the scan after each removal
            ' because removing during For Each would break the enumeration; the loop ends after a
            ' pass that removes nothing. Only the root level is pruned.
            Do
                isLastValid = True
                Try
                    For Each node As TreeNode In treeMain.Nodes
                        If node.Nodes.Count = 0 Then
                            treeMain.Nodes(node.Index).Remove()
                            isLastValid = False
                            Exit For
                        End If
                    Next

                Catch ex2 As Exception
                    '
                End Try
            Loop While Not isLastValid

            treeMain.ExpandAll()

        End If


    End Sub

    ''' <summary>
    ''' Removes every space, then puts one space before the first lowercase x. Example: "555 123
    ''' 4567x12" becomes "5551234567 x12". Blank or Nothing input returns Nothing.
    ''' </summary>
    Private Function GetTrimmedPhoneNumber(thePhoneNumber As String) As String
        Dim letters() As Char
        Dim tempString As New Text.StringBuilder
        Dim index As Integer

        If String.IsNullOrEmpty(Trim(thePhoneNumber)) Then GetTrimmedPhoneNumber = Nothing : Exit Function

        GetTrimmedPhoneNumber = Nothing
        letters = thePhoneNumber.ToCharArray()
        For Each c In letters
            If c <> CChar(Space(1)) Then tempString.Append(c, 1)
        Next

        If tempString.ToString.Contains("x") Then
            index = tempString.ToString.IndexOf("x")
            Try
                tempString.Insert(index, Space(1), 1)
            Catch ex As Exception
                '
            End Try

        End If

        GetTrimmedPhoneNumber = tempString.ToString
    End Function

    Private Sub ClearDisplay()

    End Sub

    Private Function getHeader() As String
        getHeader = _CurrNodeText


    End Function

    ''' <summary>
    ''' Drops the trailing T or S from the node's tag: "12S" gives "12".
    ''' </summary>
    Private Function GetAbsoluteIndexofNode(node As TreeNode) As String
        Dim str As String = CStr(node.Tag)
        Return str.Substring(0, str.Length - 1)
    End Function
    ''' <summary>
    ''' gets absolute index of node.tag, which is in the ParentIndex+RelativeIndex format and indexed from'0'
    ''' </summary>
    ''' <param name="nodeTag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAbsoluteIndexofNode(nodeTag As Object) As String
        Dim str As String = CStr(nodeTag)
        Return str.Substring(0, str.Length - 1)
    End Function

    ''' <summary>
    ''' gets the last character of the treeNode.Tag, which can be 'T' as in Top node, or 'S' as in a SubNode
    ''' </summary>
    ''' <param name="node"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTopOrSub(node As TreeNode) As String
        ' Example: tag "12S" gives "S"; CStr of a Nothing tag is Nothing, so an untagged node
        ' throws here.
        Dim str As String = CStr(node.Tag)
        Return str.Substring(str.Length - 1)
    End Function


    ''' <summary>
    ''' gets the last character of the treeNode.Tag, which can be 'T' as in Top node, or 'S' as in a SubNode
    ''' </summary>
    ''' <param name="nodeTag"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTopOrSub(nodeTag As Object) As String
        Dim str As String = CStr(nodeTag)
        Return str.Substring(str.Length - 1)
    End Function

    ''' <summary>
    ''' Renumbers every node in depth-first order and keeps its T or S suffix; the third node, if it
    ''' is a sub node, becomes "2S".
    ''' </summary>
    Private Sub retagNodes()
        Dim allNodes As ArrayList = GetAllNodes(treeMain)
        Dim currentIndex As Integer = 0
        Dim origTag As String
        Dim newTag As String

        For Each n As TreeNode In allNodes
            origTag = GetTopOrSub(n)
            newTag = currentIndex & origTag
            n.Tag = newTag
            Dim otherNode As TreeNode = getNodeFromFullPath(treeMain, n.FullPath)
            If otherNode IsNot Nothing Then otherNode.Tag = newTag

            otherNode = getNodeFromFullPath(treeMain, n.FullPath)
            If otherNode IsNot Nothing Then otherNode.Tag = newTag
            currentIndex += 1
        Next

    End Sub
    ''' <summary>
    ''' Numbers link nodes in depth-first order, with suffix T for groups and S for all others.
    ''' Example: the first root group gets "0T" and its first feature "1S". Nodes whose exact type
    ''' is not LinkNode are skipped and use up no number.
    ''' </summary>
    Private Sub TagNodes()
        Dim allNodes As ArrayList = GetAllNodes(treeMain)
        Dim topOrSub As String
        Dim key As String
        Dim currentIndex As Integer = 0
        Dim str As New StringBuilder

        For Each n As TreeNode In allNodes
            If n.GetType IsNot GetType(LinkNode) Then Continue For
            topOrSub = IIf(DirectCast(n, LinkNode).RecordType = "G", "T", "S")
            key = currentIndex & topOrSub

            n.Tag = key

            currentIndex += 1
        Next


        ' The second pass renumbers a fresh node list by the same rule; the tree has not changed
        ' in between, so it produces the same tags.
        allNodes = GetAllNodes(treeMain)
        currentIndex = 0

        For Each n As TreeNode In allNodes
            If n.GetType IsNot GetType(LinkNode) Then Continue For
            topOrSub = IIf(DirectCast(n, LinkNode).RecordType = "G", "T", "S")
            key = currentIndex & topOrSub

            n.Tag = key

            currentIndex += 1
        Next
    End Sub
    Private Sub LoadAutoHighlightRequiredFields(onOff As Boolean)
        tsmAutoHighlightRequiredFields.Checked = onOff

    End Sub
    ''' <summary>
    ''' Returns the retrieved nodes that pass ShouldLinkNodeBeDisplayed, or Nothing when none pass.
    ''' </summary>
    Private Function getAllSupportedLinkNodes() As LinkNode()
        Dim toret() As LinkNode = Nothing
        Dim idx As Integer = 0

        For Each element In _LinkNodes
            If LinkNode.ShouldLinkNodeBeDisplayed(element) Then
                ReDim Preserve toret(idx)
                toret(idx) = element
                idx += 1
            End If
        Next
        getAllSupportedLinkNodes = toret

    End Function

    ''' <summary>
    ''' Does nothing until setUpStatusStrips has created _SSManager, which lets LoadMe call it
    ''' before the strips exist; any exception is ignored.
    ''' </summary>
    Protected Friend Sub DisplayStatus(ByVal message As String)
        Try
            If _SSManager IsNot Nothing Then
                _SSManager.setStatusMessage(message)
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region
#Region "Region: Properties"

    Friend ReadOnly Property CurrentDataFormMode As Program_Modes
        Get
            Return _CurrDataFormMode
        End Get
    End Property
    Friend ReadOnly Property ApplicationSettingsMgr As ApplicationSettingsManager
        Get
            Return _myAppSettingsMgr
        End Get
    End Property

    ''' <summary>
    ''' Public, so code outside this form can request the manager upload that SaveSettings performs
    ''' on close.
    ''' </summary>
    Public Property HasAppSettingsManagerChanged As Boolean
        Get
            Return _HasAppSettingsManagerChanged
        End Get
        Set(value As Boolean)
            _HasAppSettingsManagerChanged = value
        End Set
    End Property

    Public Property LinkNodes As LinkNode()
        Get
            Return _LinkNodes
        End Get
        Set(value As LinkNode())
            _LinkNodes = value
        End Set
    End Property

#End Region
#Region "Region: TerminateAndClose"
    'call this whenever you want to terminate the application
    ' ITerminator
    Public Sub TerminateApplication(sender As Object, reason As String) Implements ITerminator.TerminateApplication
        ' The flag makes frmMain_FormClosing skip SaveSettings; Environment.Exit then ends the
        ' process with exit code -1 without the normal window close.
        _IsForcedTermination = True
        Environment.Exit(-1)
    End Sub


#End Region

    ''' <summary>
    ''' Records i with the exception manager and then reads element 10 of a three-element array,
    ''' which throws IndexOutOfRangeException; methodB and methodA only call down to this method.
    ''' </summary>
    Private Sub methodC()
        Dim intArray As Integer() = {1, 2, 3}
        Dim i As Integer = 10

        TELTANORExceptionManager.AddProgrammerDefinedInfo("I", i, False)
        Dim str As String = intArray(i).ToString
        MsgBox(str)

    End Sub

    Private Sub methodB()
        methodC()

    End Sub

    Private Sub methodA()
        methodB()

    End Sub

    Private Sub TeltanorCommandButton1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TeltanorCommandButton2_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Stores the menu item's check state; SaveSettings queues it as HighlightRequiredFields.
    ''' </summary>
    Private Sub tsmAutoHighlightRequiredFields_Click(sender As Object, e As EventArgs) Handles tsmAutoHighlightRequiredFields.Click

        SettingsAutoHighlightRequiredFields = tsmAutoHighlightRequiredFields.Checked

    End Sub
    ''' <summary>
    ''' Shows the single JobScriptForm held by EntryPoint, which every main window shares.
    ''' </summary>
    Private Sub ShowJobScript_Click(sender As Object, e As EventArgs) Handles ShowJobScript.Click
        EntryPoint.JobScriptForm.Show()
    End Sub

    Private Sub tsmCopyNodeText_Click(sender As Object, e As EventArgs) Handles tsmCopyNodeText.Click
        Dim copyText As String


        Try
            ' Copy treeMain.SelectedNode.Text to ClipBoard
            ' The Treeview selection is cleared out by the right mouse click
            ' the copy text call must be actioned by a second in app key event only (not a system handled contect menu key event)

            If treeMain.SelectedNode Is Nothing Then Exit Sub
            copyText = treeMain.SelectedNode.Text
            My.Computer.Clipboard.Clear()
            My.Computer.Clipboard.SetText(copyText)

            ' This flag makes frmMain_KeyUp ignore the Enter that chose the menu item, so the copy
            ' does not also open the node.
            _ContextCopyMenuEnterKeyPressed = True
        Catch ex As Exception
            '
        End Try
    End Sub

    Private Sub cmsCopy_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsCopy.Opening

        Try
            If treeMain.SelectedNode Is Nothing Then
                e.Cancel = True
                Exit Sub
            End If
            tsmCopyNodeText.Enabled = treeMain.SelectedNode IsNot Nothing
        Catch ex As Exception
            '
        End Try
    End Sub

    ''' <summary>
    ''' The copy context menu is attached only when a file with this name in the current working
    ''' directory contains exactly the marker text; otherwise, or if the read fails, the tree has no
    ''' context menu.
    ''' </summary>
    Private Sub LoadHiddenButtons()
        Dim FilePathName As String

        Try

            treeMain.ContextMenuStrip = Nothing
            FilePathName = "TELTANORInternal.int"

            If FileIO.FileSystem.FileExists(FilePathName) Then
                If FileIO.FileSystem.ReadAllText(FilePathName) = "TELTANOR_INTERNAL_BUTTONS_INITIALIZE" Then
                    treeMain.ContextMenuStrip = cmsCopy
                End If
            End If
        Catch ex As Exception
            '
        End Try
    End Sub

End Class
