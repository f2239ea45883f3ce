' Drives a report-request form: on load it places a ucPP0704 control, sizes the window, sets the
' caption and registers the control's required fields for highlighting. Submit checks the date
' range, passes msg to ucPP0704.Send and rewires the shared socket proxy and callback object. It
' then sends the command and pumps the message loop until ProcessReport or HandleTimeout clears
' the shared _IsSearching and _IsProcessing flags. ProcessReport reacts to the reply codes and
' cuts the reply text into fixed-width lines, which it keeps in holdJobScript and shows in the job
' script window. Save and Retrieve move the control's values to and from a user preset through a
' string array, where indexes 0 to 6 hold the fields and 7 to 16 hold the account class masks.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

Public Class frmPP0704

    Friend PP0704 As New ucPP0704
    ''' <summary>
    ''' Shared, so every instance sees one selection. The setter stores it upper-cased, so Load and
    ''' Submit, which read this raw field, compare it the same way the property does.
    ''' </summary>
    Private Shared _ReportSelection As String

    Friend retrieveClick As Boolean = False
    Private c As Integer
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Private _SSManager As TELTANORStatusStripManager

    Friend errorMsg As String
    ''' <summary>
    ''' Shared wait flag. Submit sets it True just before sending, and its first wait loop runs
    ''' until ProcessReport or HandleTimeout sets it False.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False

    Private flagC As Integer = 0
    Private checkE As Integer = 0
    Private bucketPreStart As Boolean = False
    Private bucketStart As Boolean = False

    Private flagB As Integer = 0

    ''' <summary>
    ''' Number of lines already stored in holdJobScript for the current submission. Submit resets it
    ''' to zero, and each ProcessReport call writes after it, so a reply that arrives over several
    ''' calls accumulates.
    ''' </summary>
    Private intJobScriptEntries As Integer

    Friend ReportName As String = ""
    Public Shared holdJobScript(1) As String

    Private _PinkON As Boolean
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Submit's second wait loop runs while this is True; ProcessReport and HandleTimeout set it
    ''' False.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Private Shared dataPP0704(100) As String

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property
    ''' <summary>
    ''' Upper-cases on both set and get, so callers may pass "pp0704" and still match the "PP0704"
    ''' cases.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' SetUpStatusStrips runs first because DisplayMsg depends on the manager it creates. The
    ''' control is added before GetRequiredFields so the registered controls are already on the
    ''' form. The form is made 100 wider and 170 taller than the control's MySize.
    ''' </summary>
    Private Sub frmPP0704_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        SetUpStatusStrips()

        tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"

        tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"

        tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"

        tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"

        tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"

        tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        Select Case _ReportSelection
            Case "PP0704"
                With PP0704
                    .Left = 40
                    .Top = 80
                End With

                Me.Controls.Add(PP0704)
                Me.Size = New System.Drawing.Size(ucPP0704.MySize.Width + 100, ucPP0704.MySize.Height + 170)
                SetFormTitle("BTFE Control Transaction Report (PP0704)")
                GetRequiredFields()
        End Select

    End Sub

    ''' <summary>
    ''' Refreshes the caption on every paint. Any exception is swallowed, for example the
    ''' NullReferenceException raised when MyLinkNode has not been assigned yet.
    ''' </summary>
    Private Sub frmPP0704_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Try
            Call CoreRoutines.SetupFormCaption(Me, MyLinkNode.Text, GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            'do nothing
        End Try

    End Sub
    
    Private Sub frmPP0704_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        BringToFront()

    End Sub
    ''' <summary>
    ''' Ctrl+H flips _PinkON, so each press switches between highlighted and plain, starting from
    ''' the state GetRequiredFields set.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp

        If e.Control = True And e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                Call RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                Call RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Registers the control's required fields with the highlighter, then applies the user's
    ''' auto-highlight setting so the form opens in that state.
    ''' </summary>
    Private Sub GetRequiredFields()

        Dim s() As Control

        s = PP0704.GetRequiredFields
        Call RequiredFieldsHighlighter.RegisterForm(Me, s)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            Call RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            Call RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    ''' <summary>
    ''' Stores the selection on the form instance held by EntryPoint, not on whichever instance
    ''' calls it. Load builds the screen only if this has already set "PP0704".
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)

        EntryPoint._PP0704form.ReportSelection = selectTree

    End Sub

    ' Display message
    Friend Sub DisplayMsg(ByVal msg As String)

        ' Relies on _SSManager, which SetUpStatusStrips creates during Load.
        _SSManager.setStatusMessage(msg)

    End Sub
    Private Sub tlStrpBttnSubmit_Click(sender As System.Object, e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Clears the job script buffer first, so a new reply starts at index 0. If validation fails it
    ''' returns before any comms setup, so nothing is sent. Otherwise it configures the task, proxy
    ''' and callback, attaches the handlers, sends, and then blocks in two DoEvents loops.
    ''' </summary>
    Private Sub Submit()

        Dim msg As String = ""
        Dim cmd As String
        Dim commandOption As String

        intJobScriptEntries = 0
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "PP0704"


                If CheckPP0704() = False Then
                    Exit Sub
                End If

                DisplayMsg("")
                ' Called on the control type rather than the PP0704 instance; the same msg
                ' variable becomes the payload of the command sent below.
                Call ucPP0704.Send(msg)


        End Select

        cmd = "03"
        commandOption = "01"

        Select Case _ReportSelection
            Case "PP0704"

                cmd = "03"
                commandOption = "01"
        End Select


        ' The task fields are filled before SetupComms and before being copied to the proxy's
        ' TaskInfo, which ServerCommandInfo reads when the command is built.
        With EntryPoint._TaskInformation
            .Task_App = "QCC"
            .Task_Module = "QJS"
            .Task_Task = "GENERAL"
        End With

        EntryPoint._QStartup.SetupComms(EntryPoint._TaskInformation, "QSYSTEM", "JOBMENU")

        Try
            ' DoEvents lets pending UI work run before the progress display is closed; a failure
            ' to close it is ignored.
            System.Windows.Forms.Application.DoEvents()
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception
            'Do Nothing
        End Try

        EntryPoint._MySocketProxy = TELTANORStartup.ClientSocket
        EntryPoint._MySocketProxy.TaskInfo = EntryPoint._TaskInformation

        Try
            System.Windows.Forms.Application.DoEvents()
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception
            'Do Nothing
        End Try

        ' Caching is turned off and the records reset on the shared callback object before the
        ' reply handlers are attached.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING

        EntryPoint._SCB.ResetRecords()

        _IsSearching = True

        ' Removing before adding keeps a repeated Submit from attaching ProcessReport twice.
        ' RemoveHandler on a delegate that is not attached does nothing.
        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessReport

        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessReport


        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The reply comes back through NotifyProcessCommand into ProcessReport. A server timeout
        ' comes through NotifyServerTimeout into HandleTimeout.
        EntryPoint._MySocketProxy.SendCommand(New TELTANORDataStructures.ServerCommandInfo(EntryPoint._MySocketProxy.TaskInfo, cmd, commandOption, "00", "Y", msg))

        'Wait 2 minutes for a reply.
        Dim startTime = DateAndTime.Now
        Dim diffResult = DateAndTime.Now - startTime
        ' DoEvents keeps the form responsive and lets queued events run while waiting. When 120
        ' seconds have passed, for example after 120.3 s, HandleTimeout clears both flags and the
        ' loop ends after the timeout message is shown.
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
            diffResult = DateAndTime.Now - startTime
            If diffResult.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop

        ' If HandleTimeout ran, this flag is already False and the loop is skipped.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Two empty dates pass, and so do two dates with To on or after From, since only thruDate &lt;
    ''' fromdate fails. Exactly one empty date fails. For example, From 1 March with To 28 February
    ''' fails. Focusing is wrapped in Try so that a failure to focus does not stop the False result.
    ''' </summary>
    Private Function CheckPP0704() As Boolean

        Dim isValid As Boolean = True
        Dim fromdate As Date
        Dim thruDate As Date

        With PP0704

            fromdate = .qdpFrom.DateOnScreen
            thruDate = .qdpTo.DateOnScreen

            If isZeroDate(fromdate) = False And isZeroDate(thruDate) = False Then
                If thruDate < fromdate Then
                    DisplayMsg("'From' date must be before 'To' date")
                    Try
                        .qdpFrom.MaskedTB.Focus()
                    Catch ex As Exception
                        'DO NOTHING
                    End Try
                    isValid = False
                    Return isValid
                End If
            ElseIf (isZeroDate(fromdate) = True And isZeroDate(thruDate) = False) Or
                (isZeroDate(fromdate) = False And isZeroDate(thruDate) = True) Then
                DisplayMsg("Please enter both dates or no dates")
                Try
                    .qdpFrom.MaskedTB.Focus()
                Catch ex As Exception
                    'DO NOTHING
                End Try
                isValid = False
                Return isValid
            End If

        End With

        Return isValid

    End Function

    ''' <summary>
    ''' Called by the server timeout event and by Submit's own 120-second check, with Nothing as
    ''' sender. It detaches both handlers and clears both wait flags, which releases both of
    ''' Submit's loops.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)

        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
            'Do Nothing
        End Try

        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            'Do Nothing
        End Try

        _IsSearching = False
        _IsProcessing = False

    End Sub

    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                              ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' PURPOSE - event handler for processing the server reply to a report request
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' PARAMETERS - sender - server proxy socket
        '            - MH - message header
        '            - strInfo - text Info
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ':RETURNS: nothing
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim CMD As String
        Dim s2 As String

        ' Only a "Done" reply detaches the handlers; other replies leave them attached so later
        ' parts of the reply reach this method too.
        If strInfo = "Done" Then
            Try
                RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessReport
            Catch ex As Exception
                'Do Nothing
            End Try
            Try
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Catch ex As Exception
                'Do Nothing
            End Try
        End If

        ' Any reply ends Submit's first wait loop, even one that arrives before "Done".
        _IsSearching = False

        CMD = MH.strCmd
        Select Case CMD
            Case Is = "01"

                Select Case MH.strOption
                    Case Is = "01"
                        Select Case MH.strStatus
                            Case Is = "00"  'Report Submitted
                            Case Is = "01"  'Report Received
                            Case Is = "02", "03"  'No rows returned / Multiple rows returned
                                _IsProcessing = False
                        End Select
                End Select
            Case Is = "03"
                Select Case MH.strOption
                    ' Both branches below clear _IsProcessing and set booServerResponse, which
                    ' releases Submit's second wait loop. The first 10 characters are shown as the
                    ' job number.
                    Case Is = "00"
                        If BlankStringValue(Strings.Left(strInfo, 4)) Then  'if not valid jobnumber, no message returned
                            MsgBox("Error launching Job!", vbCritical, "Launch Job")
                            _IsProcessing = False
                            EntryPoint.booServerResponse = True
                        Else    'if valid jobnumber, note message "Job released for execution."
                            MsgBox("Job launched: " & Strings.Left(strInfo, 10), vbInformation, "Launch Job")
                            DisplayMsg("Last Job " + Strings.Left(strInfo, 10))
                            _IsProcessing = False
                            EntryPoint.booServerResponse = True

                        End If
                    Case Is = "01"

                End Select
        End Select

        flagC = 0
        c = 0
        checkE = 0

        bucketPreStart = False
        bucketStart = False

        flagB = 0
        Dim s As String
        Dim i, maxI As Double
        Dim jobscriptLen As Double
        ' The sender is cast to TELTANORSocketProxy. When its ServerDataType is "MPE" the reply is
        ' cut into 72-character lines; otherwise the lines are 128 characters.
        If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
            ' This is a ceiling division, so a trailing partial line is also read. For example,
            ' 144 characters give two lines and 150 characters give three.
            jobscriptLen = Math.Ceiling(strInfo.Length() / 72)
            ' ReDim Preserve keeps the lines from earlier calls. With 150 characters and no
            ' earlier lines, the upper bound becomes 3, indexes 0 to 2 are written and the count
            ' becomes 3.
            ReDim Preserve holdJobScript(CInt(jobscriptLen) + intJobScriptEntries)
            maxI = jobscriptLen
            For i = 1 To maxI
                ' Mid returns a shorter final chunk. For 150 characters, i = 3 starts at position
                ' 145 and yields 6 characters.
                s = getJobScriptLine(Mid(strInfo, 1 + ((i - 1) * 72), 72))
                frmJobScript.RichTextBox1.Text = frmJobScript.RichTextBox1.Text + s
                holdJobScript(i - 1 + intJobScriptEntries) = s
            Next i
            intJobScriptEntries = intJobScriptEntries + CInt(jobscriptLen)

        Else
            ' Integer division plus the remainder check gives a ceiling. For example, 300
            ' characters give 2 with remainder 44, so 3 lines, while 256 characters give exactly
            ' 2.
            jobscriptLen = strInfo.Length() \ 128
            If strInfo.Length Mod 128 <> 0 Then
                jobscriptLen = jobscriptLen + 1
            End If
            ReDim Preserve holdJobScript(CInt(jobscriptLen) + intJobScriptEntries)
            maxI = jobscriptLen
            For i = 1 To maxI
                s = getJobScriptLine(Mid(strInfo, 1 + ((i - 1) * 128), 128))
                frmJobScript.RichTextBox1.Text = frmJobScript.RichTextBox1.Text + s
                holdJobScript(i - 1 + intJobScriptEntries) = s
            Next i
            intJobScriptEntries = intJobScriptEntries + CInt(jobscriptLen)

        End If

        Dim arrInfo As String()

        ' The reply is also split on "!" and each piece after a "!" is appended, so the text box
        ' shows both the fixed-width lines and these pieces.
        arrInfo = strInfo.Split("!")

        ' Skip(1) drops the text before the first "!", so a reply with no "!" adds nothing here.
        For Each s2 In arrInfo.Skip(1)

            frmJobScript.RichTextBox1.Text = frmJobScript.RichTextBox1.Text & Environment.NewLine & "!" & s2.Trim

        Next

        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessReport

    End Sub
    ''' <summary>
    ''' For example, "  PACT  " becomes " !PACT", while "ABC  " becomes " ABC" followed by a
    ''' newline.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim s As String = ""

        ' Only a chunk that trims to "PACT" gets a "!" prefix and no line break. Every other
        ' chunk is trimmed and ends with a newline, and each result begins with a space.
        If s1.Trim = "PACT" Then
            s = s & " " & "!" & s1.Trim
        Else
            s = s & " " & s1.Trim & Environment.NewLine
        End If

        Return s

    End Function

    ''' <summary>
    ''' Clearing happens only for the "PP0704" selection; any other selection leaves the screen as
    ''' it is.
    ''' </summary>
    Private Sub tlStrpBttnClear_Click(sender As System.Object, e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "PP0704"
                PP0704.ClearField()
        End Select
    End Sub


    Private Sub tlStrpBttnPrtScreen_Click(sender As System.Object, e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        Call TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(sender As System.Object, e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "PP0704"
                SavePP0704()

        End Select
    End Sub

    ''' <summary>
    ''' Builds a 101-slot array. The dates are stored as CCYYMMDD strings. The mask values from
    ''' GetValues(True) are copied into indexes 7 to 16, so that array must hold at least 10
    ''' entries. SaveData then replaces the shared preset as a whole.
    ''' </summary>
    Private Sub SavePP0704()

        Dim s(100) As String
        Dim l(9) As String

        With Me.PP0704
            s(0) = Trim(.qtxtReportTitle.Text)
            s(1) = Trim(.qtbFY.Text)
            s(2) = getCCYYMMDDStringFromDate(.qdpFrom.DateOnScreen)
            s(3) = getCCYYMMDDStringFromDate(.qdpTo.DateOnScreen)
            ' Only the first character of the combo text is stored, or "" when no sort option is
            ' chosen. An empty description select text makes Substring throw.
            s(4) = Strings.Left(.qcbSortOption.Text, 1)
            s(5) = .qcbDescriptionSelect.Text.Substring(0, 1)
            s(6) = Trim(.qtbDescription.Text)

            l = .UcAccountClassMasks1.GetValues(True)
            Array.Copy(l, 0, s, 7, 10)


        End With

        'Send As Parameter
        SaveData(s)


    End Sub
    Private Sub tlStrpBttnRetrieve_Click(sender As System.Object, e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0704"
                RetrievePP0704()
                Me.BringToFront()

        End Select
    End Sub

    ''' <summary>
    ''' Returns quietly when no preset exists, when it is empty or when its first entry is Nothing.
    ''' Otherwise it expects at least 17 entries, because the masks are read from indexes 7 to 16.
    ''' </summary>
    Private Sub RetrievePP0704()

        Dim s() As String

        'Get Values
        'Receive As Parameter
        s = RetrieveData()


        If s Is Nothing Then
            Exit Sub
        ElseIf s.Length = 0 Then
            Exit Sub
        ElseIf s(0) Is Nothing Then
            Exit Sub
        End If

        With Me.PP0704
            .qtxtReportTitle.Text = Trim(s(0))
            .qtbFY.Text = Trim(s(1))
            .qdpFrom.Value = getDateFromCCYYMMDDString(Trim(s(2)))
            .qdpTo.Value = getDateFromCCYYMMDDString(Trim(s(3)))
            SelectItemByString(.qcbSortOption, Trim(s(4)), True, True, -1)
            SelectItemByString(.qcbDescriptionSelect, Trim(s(5)) & " ", True, True, -1)
            ' Appending a space before TrimEnd turns a Nothing entry into an empty string instead
            ' of failing, and it removes trailing spaces from the stored description.
            .qtbDescription.Text = (s(6) & " ").TrimEnd

            Dim l(9) As String
            Array.Copy(s, 7, l, 0, 10)
            .UcAccountClassMasks1.SetValues(l)

        End With

    End Sub

  
    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0704"
                SavePP0704()

        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0704"
                PP0704.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click
        Call TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click

        ' Joined with no separator because each stored line already carries its own leading space
        ' and, apart from "PACT" lines, a trailing newline.
        frmJobScript.RichText = Join(holdJobScript, "")
        frmJobScript.Show()

    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Must run before any DisplayMsg call, since DisplayMsg writes through _SSManager.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Display, TELTANOREnumerations.DATA_FORM_MODE.NO_MODE)
    End Sub

    ''' <summary>
    ''' Also True for Nothing, since Len(RTrim(Nothing)) is 0. Only spaces are trimmed, so a string
    ''' of tabs counts as non-blank. ProcessReport uses it on the first four reply characters.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' PURPOSE - function to determine if string is only spaces
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' PARAMETERS - strValue - value to check
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ':RETURNS: boolean - True=blank
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        BlankStringValue = False

        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If

    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'PURPOSE
        '   Sets the title of the form.  The program name is taken as a parameter.
        '   The title appears at the far left, the user information in the middle
        '   and the TELTANOR/OASIS name on the far right.  The (3) strings are spread over
        '   a string of 120 characters and the form's Text property is set to this string.
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'PARAMETERS
        '   strTitle - the title of the form (passed as a parameter)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'RETURN VALUE
        '   Sets form caption/title text.
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim intBegBlanks As Long
        Dim strBeg As String
        Dim strMid As String
        Dim strEnd As String
        Dim strBlanks As String
        Dim i As Long


        'get string lengths and spaces to be put between the strings
        strBeg = strTitle
        strEnd = "TELTANOR/OASIS"
        strMid = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)
        ' The padding is inserted twice, on each side of the middle text. For example, a
        ' 40-character title, the 14-character right-hand text and a 30-character middle give (120
        ' - 84) \ 2 = 18 spaces each side, 120 in all. An odd remainder loses one space, and a
        ' total over 120 gives a negative count, so the loop adds nothing.
        intBegBlanks = (120 - ((Len(strBeg) + Len(strEnd)) + (Len(strMid)))) \ 2

        strBlanks = ""
        For i = 1 To intBegBlanks
            strBlanks = strBlanks & " "
        Next

        Me.Text = strBeg & strBlanks & strMid & strBlanks & strEnd

    End Sub

    ''' <summary>
    ''' Shared, so it reads the selection and link node from the form instance held by EntryPoint.
    ''' It keeps the array in dataPP0704 and saves it under that node's MasterFileID.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case EntryPoint._PP0704form.ReportSelection
            Case "PP0704"
                dataPP0704 = x
                Call SaveUserPreset(EntryPoint._PP0704form.MyLinkNode.MasterFileID, dataPP0704)

        End Select

    End Sub
    ''' <summary>
    ''' Returns Nothing for any selection other than "PP0704", and RetrievePP0704 treats that as no
    ''' preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()

        Select Case EntryPoint._PP0704form.ReportSelection
            Case "PP0704"

                dataPP0704 = GetUserPreset(EntryPoint._PP0704form.MyLinkNode.MasterFileID)
                Return dataPP0704

        End Select

        Return Nothing

    End Function

End Class
