' Collects the parameters for one report through an embedded user control, checks them, and
' submits a job-launch command over a shared socket proxy. Submit runs a busy-wait loop until
' ProcessReport or HandleTimeout, running as callbacks, clears the shared _IsSearching and
' _IsProcessing flags. ProcessReport cuts each server reply into fixed-width slices and stores
' them as job script lines in the shared holdJobScript buffer, which View Job Script joins back
' together. Presets are kept as a string array through SaveUserPreset and GetUserPreset, keyed on
' MyLinkNode.MasterFileID. The static routines work through the instance held in
' EntryPoint._PP0708form, and its ReportSelection must be set before Load for the control to be
' added.
Option Explicit On
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORStartup
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUIHelper

Public Class frmPP0708
    ''' <summary>
    ''' Shared buffer of formatted job script lines, so every instance of the form reads and writes
    ''' the same array; Submit does not clear it, and ProcessReport writes from index
    ''' intJobScriptEntries onward.
    ''' </summary>
    Public Shared holdJobScript(1) As String

    ''' <summary>
    ''' The user control holding the input fields; Load adds it to Controls only when the selection
    ''' is "PP0708".
    ''' </summary>
    Friend PP0708 As New ucPP0708()

    ''' <summary>
    ''' Shared backing field, so a single selection applies to the whole class; LoadSelection writes
    ''' it through the EntryPoint instance.
    ''' </summary>
    Private Shared _ReportSelection As String

    Private c As Integer
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORStatusStripManager

    Friend errorMsg As String

    ''' <summary>
    ''' These counters and flags are reset at the end of each ProcessReport call.
    ''' </summary>
    Private flagC As Integer = 0
    Private checkE As Integer = 0
    Private bucketPreStart As Boolean = False
    Private bucketStart As Boolean = False

    Private flagB As Integer = 0
    ''' <summary>
    ''' Number of job script lines stored for the current submission; Submit resets it to 0, and
    ''' each reply appends after it.
    ''' </summary>
    Private intJobScriptEntries As Integer

    Friend ReportName As String = ""
    ''' <summary>
    ''' Tracks whether required fields are currently highlighted; it starts from the global setting
    ''' and Ctrl+H flips it.
    ''' </summary>
    Private _PinkON As Boolean

    Public Sub New()
        InitializeComponent()

    End Sub

#Region "     Properties    "

    Public Property MyLinkNode() As LinkNode

    ''' <summary>
    ''' Both accessors upper-case the value, so "pp0708" matches the "PP0708" cases; reading or
    ''' setting Nothing calls ToUpper on Nothing and throws.
    ''' </summary>
    Friend Property ReportSelection As String
        Get
            Return _ReportSelection.ToUpper()
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper()
        End Set
    End Property

#End Region

#Region "     Functions    "

    ''' <summary>
    ''' Load reads _ReportSelection directly, so an unset selection matches no case and the control
    ''' is never added; for "PP0708" the control sits at (40, 80) and the form is the control's size
    ''' plus a 100 by 170 margin.
    ''' </summary>
    Private Sub frmPP0708_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetUpStatusStrips()

        tlStrpBttnSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"
        tlStrpBttnRetrieve.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Rretrieve [Ctrl+T]"
        tlStrpBttnClear.Image = GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"
        tlStrpBttnSubmit.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        tlStrpBttnPrtScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"
        tlStrpBttnClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        Select Case _ReportSelection
            Case "PP0708"
                With PP0708
                    .Left = 40
                    .Top = 80

                End With
                Me.Controls.Add(PP0708)
                Me.Size = New Size(ucPP0708.MySize.Width + 100, ucPP0708.MySize.Height + 170)
                Call SetFormTitle("BTFE Control Transaction Report (PP0708)")
                Call GetRequiredFields()

        End Select

    End Sub

    ''' <summary>
    ''' Any failure, such as MyLinkNode still being Nothing, is swallowed so painting carries on.
    ''' </summary>
    Private Sub frmPP0708_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            Call SetupFormCaption(Me, MyLinkNode.Text, GetDistrictString(), "TELTANOR/OASIS")

        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmPP0708_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.H Then 'ctrl is pressed and key is H
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Registers the control's required fields with the highlighter, then applies the global
    ''' auto-highlight setting, so _PinkON and the screen agree before the first Ctrl+H.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim lRequiredFields As Control() = PP0708.GetRequiredFields()

        RequiredFieldsHighlighter.RegisterForm(Me, lRequiredFields)

        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Writes to the instance held in EntryPoint._PP0708form, not to any other instance; that
    ''' instance must exist before this call.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        EntryPoint._PP0708form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' The order is: validate, send the control's values, set up comms, hook the callbacks, send
    ''' the command, then wait; a failed check exits before any comms are touched.
    ''' </summary>
    Private Sub Submit()
        Dim errMsg As String = ""

        intJobScriptEntries = 0
        frmJobScript.RichTextBox1.Clear()
        Select Case ReportSelection
            Case "PP0708"
                If Not CheckPP0708() Then Exit Sub
                DisplayMsg("")
                ucPP0708.Send(errMsg)

        End Select

        Dim svr As String
        Dim task As String

        ' These defaults and the Select below set the same pair, so every submission sends server
        ' "03" with task "01".
        svr = "03"

        task = "01"

        Select Case _ReportSelection
            Case "PP0708"
                svr = "03"
                task = "01"
        End Select

        With _TaskInformation
            .Task_App = "QCC"
            .Task_Module = "QJS"
            .Task_Task = "GENERAL"

        End With

        ' Comms must be set up first because the next steps take ClientSocket and attach
        ' _TaskInformation to it.
        _QStartup.SetupComms(_TaskInformation, "QSYSTEM", "JOBMENU")

        Try
            Application.DoEvents()
            CloseProgress()

        Catch ex As Exception
        End Try

        _MySocketProxy = ClientSocket
        _MySocketProxy.TaskInfo = _TaskInformation

        Try
            Application.DoEvents()
            CloseProgress()

        Catch ex As Exception
        End Try

        ' Caching is switched off and the shared callback object's records are cleared before the
        ' new command goes out.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()

        _IsSearching = True

        ' Removing before adding stops repeat submissions from hooking ProcessReport twice;
        ' removing a handler that is not attached does nothing in VB.
        RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _MySocketProxy.SendCommand(New ServerCommandInfo(_MySocketProxy.TaskInfo, svr, task, "00", "Y", errMsg))

        'Loop until flag is turned off or 2 minutes have passed
        Dim StartDateTime As DateTime = Now
        Dim TimeSpentWaiting As TimeSpan = Now - StartDateTime

        ' DoEvents keeps the UI and the socket callbacks running while waiting; after 120 seconds
        ' HandleTimeout clears both flags, which ends this loop and the next one.
        While _IsSearching
            Application.DoEvents()
            TimeSpentWaiting = Now - StartDateTime
            If TimeSpentWaiting.TotalSeconds >= 120 Then
                Call HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If

        End While

        ' Nothing here sets _IsProcessing to True; if it is already False the loop ends at once,
        ' otherwise it waits for ProcessReport or HandleTimeout to clear it.
        While _IsProcessing
            Application.DoEvents()
        End While

    End Sub

    ''' <summary>
    ''' Accepts both dates empty or both dates filled; exactly one filled date fails. With both
    ''' filled, a To date one day before From fails, while equal dates pass because only a strictly
    ''' earlier To is rejected.
    ''' </summary>
    Private Function CheckPP0708() As Boolean
        Dim IsValid As Boolean = True

        With PP0708
            Dim dateFrom As Date = .qdpFrom.DateOnScreen
            Dim dateTo As Date = .qdpTo.DateOnScreen

            If (Not isZeroDate(dateFrom)) AndAlso (Not isZeroDate(dateTo)) Then
                If dateTo < dateFrom Then
                    DisplayMsg("'From' date must be before 'To' date")
                    Try
                        ' Focus is wrapped so that a focus failure cannot stop the method
                        ' returning False.
                        .qdpFrom.MaskedTB.Focus()
                    Catch ex As Exception
                    End Try

                    Return False
                End If
            ElseIf ((isZeroDate(dateFrom)) AndAlso (Not isZeroDate(dateTo))) OrElse _
                    ((Not isZeroDate(dateFrom)) AndAlso (isZeroDate(dateTo))) Then
                DisplayMsg("Please enter both dates or no dates")
                Try
                    .qdpFrom.MaskedTB.Focus()
                Catch ex As Exception
                End Try

                Return False
            End If

        End With

        Return IsValid

    End Function

    ''' <summary>
    ''' Runs from the server timeout event or from Submit after 120 seconds with a Nothing sender;
    ''' it unhooks both callbacks and clears both wait flags, so Submit's loops end on their next
    ''' pass.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsProcessing = False
    End Sub


    ''' <summary>
    ''' Runs for each server message. _IsSearching is cleared for every message, so the first reply
    ''' ends Submit's first wait, but the handlers come off only when strInfo is "Done". The
    ''' header's command, option and status fields decide whether _IsProcessing is cleared, and then
    ''' the reply text is added to the job script.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim tmpStr As String

        'Added a check to remove the ProcessCommand Handler and to set the _IsSearching flag to false
        If strInfo = "Done" Then
            Try
                RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport
            Catch ex As Exception
            End Try

            Try
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Catch ex As Exception
            End Try


        End If
        _IsSearching = False


        Select Case MH.strCmd
            Case "01"

                Select Case MH.strOption
                    Case "01"

                        Select Case MH.strStatus
                            Case "00"
                            Case "01"
                            Case "02", "03"
                                _IsProcessing = False

                            Case Else
                        End Select

                    Case Else
                End Select
            Case "03"

                Select Case MH.strOption
                    Case "00"
                        ' Blank leading four characters count as a failed launch; otherwise the
                        ' first ten characters are shown as the launched job and kept in the
                        ' status strip.
                        If BlankStringValue(Strings.Left(strInfo, 4)) = True Then
                            MsgBox("Error launching Job!", MsgBoxStyle.Critical, "Launch Job")
                            _IsProcessing = False
                            booServerResponse = True
                        Else
                            MsgBox("Job launched: " & Strings.Left(strInfo, 10), MsgBoxStyle.Information, "Launch Job")
                            DisplayMsg("Last Job " & Strings.Left(strInfo, 10))
                            _IsProcessing = False
                            booServerResponse = True
                        End If
                    Case "01"
                End Select
            Case Else
        End Select

        flagC = 0
        c = 0

        checkE = 0

        bucketPreStart = False
        bucketStart = False

        flagB = 0

        ' The sender must be a TELTANORSocketProxy or this cast throws.
        If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
            Dim jobScriptEntries1 As Double

            jobScriptEntries1 = Math.Ceiling(Len(strInfo) / 72)

            ' ReDim Preserve keeps the lines from earlier replies; the new upper bound is the
            ' slice count plus the lines already held, which leaves one slot past the last written
            ' index, and Join treats that Nothing slot as empty.
            ReDim Preserve holdJobScript(CInt(jobScriptEntries1) + intJobScriptEntries)

            For i = 1 To jobScriptEntries1
                tmpStr = getJobScriptLine(Mid(strInfo, 1 + (CInt(i) - 1) * 72, 72))

                frmJobScript.RichTextBox1.Text += tmpStr
                holdJobScript(CInt(i - 1) + intJobScriptEntries) = tmpStr

            Next
            intJobScriptEntries = intJobScriptEntries + CInt(jobScriptEntries1)
        Else
            Dim jobScriptEntries2 As Double

            ' Other data types use 128-character slices with Double arithmetic. For 300
            ' characters, 300 / 128 = 2.34375, the remainder of 44 adds 1 to make 3.34375, the
            ' loop runs i = 1 to 3, and CInt gives 3.
            jobScriptEntries2 = Len(strInfo) / 128

            If (Len(strInfo) Mod 128) <> 0 Then
                jobScriptEntries2 += 1

            End If

            ReDim Preserve holdJobScript(CInt(jobScriptEntries2) + intJobScriptEntries)

            For i = 1 To jobScriptEntries2
                tmpStr = getJobScriptLine(Mid(strInfo, 1 + (CInt(i) - 1) * 128, 128))

                frmJobScript.RichTextBox1.Text += tmpStr
                holdJobScript(CInt(i - 1) + intJobScriptEntries) = tmpStr

            Next
            intJobScriptEntries = intJobScriptEntries + CInt(jobScriptEntries2)
        End If

        Dim jobScriptNotes() As String
        ' Text after each "!" goes on its own line with a "!" prefix, and the text before the
        ' first "!" is skipped; for "A!B !C" the lines added are "!B" and "!C".
        jobScriptNotes = strInfo.Split("!"c)
        For Each itm In jobScriptNotes.Skip(1)
            frmJobScript.RichTextBox1.Text += Environment.NewLine & "!" & itm.Trim()
        Next

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessReport

    End Sub

    ''' <summary>
    ''' Each slice is trimmed and prefixed with a space and ends in a newline, so a blank slice
    ''' still adds a line holding one space.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim tmpJobScriptLine As String = ""

        ' The comparison uses the trimmed slice, so a padded "PACT" slice matches; that line
        ' gets a "!" prefix and no line break.
        If s1.Trim() = "PACT" Then
            tmpJobScriptLine += " !" + s1.Trim()
        Else
            tmpJobScriptLine += " " + s1.Trim() + Environment.NewLine
        End If

        Return tmpJobScriptLine
    End Function

    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "PP0708"
                PP0708.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        Call TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "PP0708"
                SavePP0708()
        End Select

    End Sub

    ''' <summary>
    ''' Preset layout: 0 title, 1 fiscal year, 2 and 3 dates as CCYYMMDD, 4 first character of the
    ''' sort option, 5 and 6 empty, 7 to 16 the ten account class mask values; slots 17 to 100 stay
    ''' Nothing. RetrievePP0708 reads the same indexes, so both must change together.
    ''' </summary>
    Private Sub SavePP0708()
        Dim dataPP0708(100) As String
        Dim temp(9) As String

        With PP0708
            dataPP0708(0) = Trim(.qtxtReportTitle.Text)
            dataPP0708(1) = Trim(.qtbFY.Text)
            dataPP0708(2) = getCCYYMMDDStringFromDate(.qdpFrom.DateOnScreen)
            dataPP0708(3) = getCCYYMMDDStringFromDate(.qdpTo.DateOnScreen)
            ' An empty sort option text stores "".
            dataPP0708(4) = Strings.Left(.qcbSortOption.Text, 1)
            dataPP0708(5) = "" : dataPP0708(6) = ""

            ' Array.Copy throws if GetValues returns fewer than ten items.
            Array.Copy(.UcAccountClassMasks1.GetValues(True), 0, dataPP0708, 7, 10)

        End With

        Call SaveData(dataPP0708)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0708"
                RetrievePP0708()
                Me.BringToFront()
        End Select

    End Sub

    ''' <summary>
    ''' Returns without change when no preset exists or its first slot is Nothing; slots 5 and 6 are
    ''' not read back.
    ''' </summary>
    Private Sub RetrievePP0708()
        Dim dataPP0708() As String = RetrieveData()

        If Not dataPP0708 Is Nothing Then
            If dataPP0708.Length <> 0 AndAlso dataPP0708(0) IsNot Nothing Then
                With PP0708
                    .qtxtReportTitle.Text = Trim(dataPP0708(0))
                    .qtbFY.Text = Trim(dataPP0708(1))
                    .qdpFrom.Value = getDateFromCCYYMMDDString(Trim(dataPP0708(2)))
                    .qdpTo.Value = getDateFromCCYYMMDDString(Trim(dataPP0708(3)))
                    SelectItemByString(.qcbSortOption, Trim(dataPP0708(4)), True, True, -1)

                    Dim temp(9) As String
                    ' The stored array needs at least 17 elements, or this copy throws; arrays
                    ' saved by SavePP0708 have 101.
                    Array.Copy(dataPP0708, 7, temp, 0, 10)
                    .UcAccountClassMasks1.SetValues(temp)

                End With

            End If
        End If

    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0708"
                SavePP0708()
        End Select

    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0708"
                PP0708.ClearField()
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

#Region "Job Script"

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click

        ' Each stored line already carries its own newline or "!" prefix, so joining with ""
        ' rebuilds the script.
        frmJobScript.RichText = Join(holdJobScript, "")
        frmJobScript.Show()
    End Sub

#End Region

#End Region

#Region "Private Subs and Functions"

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        ' The arguments choose which status strip panels appear, the offline on-screen mode and
        ' the view data mode.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.OnScreenOffline, DATA_FORM_MODE.VIEW)

        'OnScreenOffline
        'Status Strips: Location [X], Records [X], NumLock [X]
        '               Base Yr[X], Version[X], Distict[X]

        'Addnew mode: Add[X]
        ' modify mode: Edit[X]     
        ' view mode:   View[ ]    ... the default
    End Sub

    ''' <summary>
    ''' True for Nothing, "" or a string of spaces only; RTrim removes spaces but not tabs, so a tab
    ''' counts as content.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        Dim outFlag As Boolean = False

        If Len(RTrim$(strValue)) < 1 Then
            outFlag = True
        End If
        BlankStringValue = outFlag

    End Function

    ''' <summary>
    ''' Centres the middle section in a 120-character width. A 40-character title, the 14-character
    ''' right text and a 36-character middle leave 30 spare characters, which gives 15 spaces on
    ''' each side; if the parts exceed 120, padLen is negative and no spaces are added.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim i As Long
        Dim strMid As String
        Dim leftTitle As String
        Dim rightTitle As String
        Dim padLen As Long
        Dim strSpaces As String

        leftTitle = strTitle
        rightTitle = "TELTANOR/OASIS"
        strMid = "Year: " & UserYear & " Dist: " & UserDiNo & " - " & RTrim$(UserDiName)
        padLen = (120 - (Len(leftTitle) + Len(rightTitle) + Len(strMid))) \ 2

        strSpaces = ""
        For i = 1 To padLen
            strSpaces = strSpaces + " "
        Next i

        Me.Text = leftTitle & strSpaces & strMid & strSpaces & rightTitle

    End Sub

#End Region

    ''' <summary>
    ''' Shared between Submit's wait loops and the socket callbacks, and across all form instances.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

    ''' <summary>
    ''' Holds the last preset saved or retrieved; it is assigned by reference, not copied element by
    ''' element.
    ''' </summary>
    Private Shared dataPP0708(100) As String

    ''' <summary>
    ''' Works through EntryPoint._PP0708form rather than any particular instance, keyed by its link
    ''' node's MasterFileID; a selection other than "PP0708" saves nothing.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case EntryPoint._PP0708form.ReportSelection
            Case "PP0708"
                dataPP0708 = x
                SaveUserPreset(EntryPoint._PP0708form.MyLinkNode.MasterFileID, dataPP0708)

        End Select
    End Sub

    ''' <summary>
    ''' Returns Nothing when the selection is not "PP0708", which RetrievePP0708 treats as no
    ''' preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Dim input() As String = Nothing

        Select Case EntryPoint._PP0708form.ReportSelection
            Case "PP0708"
                dataPP0708 = GetUserPreset(EntryPoint._PP0708form.MyLinkNode.MasterFileID)
                input = dataPP0708
        End Select

        Return input
    End Function

End Class
