' Hosts the ucPP0700 entry control for the PP0700 report selection and sends its request to the
' server as a job submission. LoadSelection sets ReportSelection on the shared EntryPoint instance
' before Load runs, and Load adds and sizes the control only for "PP0700". Submit validates the
' control, attaches ProcessReport and HandleTimeout to EntryPoint._SCB, sends the command, and
' pumps messages until a reply, a timeout or 120 seconds clears _IsSearching. Replies are cut into
' fixed-width lines for the job script viewer and holdJobScript. Presets travel as a string array
' through SavePP0700/SaveData and RetrieveData/RetrievePP0700, keyed by MyLinkNode.MasterFileID.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Partial Public Class frmPP0700
    ''' <summary>
    ''' Shared across instances; ProcessReport grows it with ReDim Preserve, writing each reply's
    ''' lines from index intJobScriptEntries onward, and the view job script menu joins it.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Submit's first wait loop spins while this is True; ProcessReport clears it on any reply and
    ''' HandleTimeout clears it on timeout.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False

    ''' <summary>
    ''' Submit's second wait loop spins while this is True; ProcessReport clears it for some
    ''' statuses and HandleTimeout clears it always.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False

    ''' <summary>
    ''' Shared and always stored upper-case through ReportSelection, so Load can compare the raw
    ''' field with "PP0700".
    ''' </summary>
    Private Shared _ReportSelection As String

    ''' <summary>
    ''' Shared preset buffer, replaced wholesale by SaveData or RetrieveData with the last array
    ''' saved or fetched.
    ''' </summary>
    Private Shared dataPP0700(100) As String
    Friend PP0700 As ucPP0700 = New ucPP0700

    Private formCounter As Integer 'Form Counter
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String  'Hold error message
    Private flagC As Integer = 0
    Private checkE As Integer = 0
    Private bucketPreStart As Boolean = False
    Private bucketStart As Boolean = False
    Private flagB As Integer = 0
    ''' <summary>
    ''' Offset into holdJobScript for the next reply's lines; Submit resets it to 0 and each
    ''' ProcessReport call advances it by the lines it wrote, so several replies append in order.
    ''' </summary>
    Private intJobScriptEntries As Integer

    Friend ReportName As String = ""
    Private _PinkON As Boolean
    Private _MyLinkNode As LinkNode
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' Upper-cases in both directions, so setting "pp0700" makes every Select Case on "PP0700"
    ''' match.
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
    ''' Nothing report-specific happens unless LoadSelection set the selection first;
    ''' SetUpStatusStrips runs first because DisplayMsg needs _SSManager.
    ''' </summary>
    Private Sub frmPP0700_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Form Load 
        SetUpStatusStrips()

        tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"

        tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Rretrieve [Ctrl+T]"

        tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"

        tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"

        tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"

        tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        Select Case _ReportSelection
            Case "PP0700"
                With PP0700
                    .Left = 40
                    .Top = 80
                End With
                Me.Controls.Add(PP0700)
                ' Pads the control's size so the 40/80 offset and the strips fit, e.g. a 600x400
                ' control gives a 700x570 form.
                Me.Size = New Size(ucPP0700.MySize.Width + 100, ucPP0700.MySize.Height + 170)
                SetFormTitle("BTFE Control Listing Report (PP0700)")
                ' Runs after Controls.Add, since the registered controls come from the control
                ' just added.
                GetRequiredFields()

        End Select
    End Sub

    ''' <summary>
    ''' Caption errors, such as MyLinkNode not yet set, are swallowed so painting never throws.
    ''' </summary>
    Private Sub frmPP0700_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, MyLinkNode.Text, modGlobal.GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmPP0700_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Me.BringToFront()
    End Sub


    ''' <summary>
    ''' Ctrl+H flips _PinkON and re-applies highlighting, so each press toggles it.
    ''' </summary>
    Private Sub Form_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Registers this form's required controls, then applies the user's auto-highlight setting as
    ''' the starting state for the Ctrl+H toggle.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim controls() As Control = PP0700.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, controls)

        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Writes to the shared EntryPoint._PP0700form instance, not to any particular form passed in.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        'Given the link node, we load the selection...
        EntryPoint._PP0700form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub
    Private Sub tlStrpBttnSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub


    Private Sub Submit()

        Dim Data As String = ""
        ' Restarts the job script offset and clears the viewer, so a new submission does not
        ' append to the previous one's lines.
        intJobScriptEntries = 0
        frmJobScript.RichTextBox1.Clear()
        Dim iRes As String '- Main Menu entry ID
        Dim iRes2 As String '- Sub Menu entry ID

        Select Case ReportSelection
            Case "PP0700"
                ' On a failed check nothing is sent and no handler is attached.
                If Not CheckPP0700() Then Return

                DisplayMsg("")
                ' The Data string handed to Send is the payload sent with the command below.
                Call PP0700.Send(Data)

        End Select

        ' Menu IDs "03"/"01" select the job submission entry; the Select below sets the same pair
        ' for PP0700.
        iRes = "03"
        iRes2 = "01"

        Select Case _ReportSelection '- "CS3100" 'to see ID in IDTABLE  'Submit each Report
            Case "PP0700"
                iRes = "03"
                iRes2 = "01"
        End Select

        ' Task information must be filled before SetupComms and before it is copied onto the
        ' socket proxy.
        With EntryPoint._TaskInformation
            .Task_App = "QCC"
            .Task_Module = "QJS"
            .Task_Task = "GENERAL"
        End With

        'What it says...
        EntryPoint._QStartup.SetupComms(EntryPoint._TaskInformation, "QSYSTEM", "JOBMENU")

        Try
            Application.DoEvents()
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception
        End Try

        EntryPoint._MySocketProxy = TELTANORStartup.ClientSocket
        EntryPoint._MySocketProxy.TaskInfo = EntryPoint._TaskInformation

        Try
            Application.DoEvents()
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception

        End Try

        'need to reset cache mode
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        ' Caching is turned off and old records dropped so the reply is not mixed with earlier
        ' data.
        EntryPoint._SCB.ResetRecords()

        _IsSearching = True
        ' Removing before adding keeps exactly one subscription even when Submit is run
        ' repeatedly.
        RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        EntryPoint._MySocketProxy.SendCommand(New TELTANORDataStructures.ServerCommandInfo(EntryPoint._MySocketProxy.TaskInfo, iRes, iRes2, "00", "Y", Data))
        ' Busy-wait with DoEvents so callbacks and the UI are serviced; at 120 seconds
        ' HandleTimeout clears _IsSearching, which ends the loop after the message is shown.
        Dim StartTime As Date = Now
        Dim ElapsedTime As TimeSpan = Now - StartTime
        While _IsSearching
            Application.DoEvents()
            ElapsedTime = Now - StartTime

            If ElapsedTime.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        While _IsProcessing
            Application.DoEvents()
        End While


    End Sub

    ''' <summary>
    ''' Only the sort option is required; an empty one shows a message, tries to focus the combo,
    ''' and returns False.
    ''' </summary>
    Private Function CheckPP0700() As Boolean
        With PP0700
            '- Check Sort Option
            If .qcbSortOption.Text = "" Then
                CheckPP0700 = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcbSortOption.Focus()
                Catch ex As Exception
                End Try
                Exit Function
            End If
        End With

        CheckPP0700 = True

    End Function

    ''' <summary>
    ''' Shared cleanup for the server timeout event and Submit's own 2-minute limit (called with
    ''' Nothing); detaches both handlers and releases both wait loops.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        _IsSearching = False
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Raised for each server reply; handlers are detached only when strInfo is "Done", so earlier
    ''' replies keep arriving, but _IsSearching is cleared on the first one.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If strInfo = "Done" Then
            Try
                RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessReport
            Catch ex As Exception
            End Try

            Try
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Catch ex As Exception
            End Try
        End If

        _IsSearching = False

        '- Added when making Submit2Server
        Select Case MH.strCmd
            Case "01"   '- BUDGET AMD/CENTRAL GROUP CONTROL ACCOUNTS - MENU
                Select Case MH.strOption    '-
                    Case "01" '- SUBMIT REQUEST FOR REPORTS    '- Not needed now...
                        Select Case MH.strStatus
                            Case "00"

                            Case "01"

                            Case "02", "03"
                                _IsProcessing = False
                            Case Else
                        End Select
                End Select
            Case "03"   '- JOB SUMISSION
                Select Case MH.strOption    '-
                    Case "00" '- SUBMIT JOB
                        ' A reply whose first 4 characters are blank or spaces counts as a failed
                        ' launch; otherwise its first 10 characters are shown as the job
                        ' identifier.
                        If (BlankStringValue(Strings.Left(strInfo, 4))) Then
                            MsgBox("Error launching Job!", MsgBoxStyle.Critical, "Launch Job")
                            _IsProcessing = False
                            EntryPoint.booServerResponse = True
                        Else
                            MsgBox("Job launched: " & Strings.Left(strInfo, 10), MsgBoxStyle.Information, "Launch Job")
                            DisplayMsg("Last Job " & Strings.Left(strInfo, 10))
                            _IsProcessing = False
                            EntryPoint.booServerResponse = True
                        End If

                    Case "01" '- JOB STATUS
                    Case Else

                End Select
        End Select

        '- This is a standard approach to change the broken error messages down to a string...
        Dim strTemp As String
        flagC = 0
        formCounter = 0
        checkE = 0
        bucketPreStart = False
        bucketStart = False
        flagB = 0
        ' MPE replies are cut into 72-character lines, others into 128-character lines; e.g. 200
        ' MPE characters give Ceiling(200/72)=3 lines: 1-72, 73-144 and 145-200.
        If (CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy).ServerDataType = "MPE") Then
            Dim mpeLineCount As Double = Math.Ceiling(strInfo.Length() / 72)
            'updated to keep script lines for view job script
            ReDim Preserve holdJobScript(CInt(mpeLineCount) + intJobScriptEntries)
            For i As Double = 1 To mpeLineCount
                ' Mid$ returns a shorter final chunk when the text runs out, and an empty reply
                ' gives zero lines.
                strTemp = getJobScriptLine(Mid$(strInfo, 1 + (CInt(i) - 1) * 72, 72))
                frmJobScript.RichTextBox1.Text += strTemp
                holdJobScript(CInt(i - 1) + intJobScriptEntries) = strTemp
            Next i

            intJobScriptEntries += CInt(mpeLineCount)
        Else
            ' lineCount can be fractional; for 300 characters it is 2.34375+1=3.34375, the loop
            ' runs for i=1,2,3 and CInt gives 3 for the offset.
            Dim lineCount As Double = strInfo.Length() / 128
            If (strInfo.Length() Mod 128 <> 0) Then
                lineCount += 1
            End If
            'updated to keep script lines for view job script
            ReDim Preserve holdJobScript(CInt(lineCount) + intJobScriptEntries)
            For i As Double = 1 To lineCount
                strTemp = getJobScriptLine(Mid$(strInfo, 1 + (CInt(i) - 1) * 128, 128))  'no carriage return needed
                frmJobScript.RichTextBox1.Text += strTemp
                holdJobScript(CInt(i - 1) + intJobScriptEntries) = strTemp
            Next i
            intJobScriptEntries += CInt(lineCount)
        End If

        Dim aryPacts() As String
        ' Each segment after a "!" is added to the viewer only, on its own line; these are not
        ' stored in holdJobScript.
        aryPacts = strInfo.Split("!"c)

        ' Skip(1) drops the text before the first "!"; e.g. "A!B !C" adds "!B" and "!C" to the
        ' viewer.
        For Each pact As String In aryPacts.Skip(1)
            frmJobScript.RichTextBox1.Text += System.Environment.NewLine & "!" & pact.Trim
        Next

        'Added to deactivate the ProcessReport routine.  When launching the job, the ProcessReport routine
        'was being launched 3 times.
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessReport

    End Sub

    ''' <summary>
    ''' Trims a chunk; a chunk that is exactly "PACT" becomes " !PACT" with no newline, so the next
    ''' line continues on the same text line, while every other chunk gets a leading space and a
    ''' newline.
    ''' </summary>
    Private Function getJobScriptLine(s1 As String) As String
        Dim s3 As String = ""

        If s1.Trim = "PACT" Then
            s3 = " !" & s1.Trim
        Else
            s3 = " " & s1.Trim & Environment.NewLine
        End If


        Return s3
    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "PP0700"
                PP0700.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "PP0700"
                SavePP0700()
        End Select
    End Sub

    ''' <summary>
    ''' Preset layout: 0 title, 1 fiscal year, 2 effective date as a short date string, 3 first
    ''' letter of the sort option, 4-13 ten account class mask values; RetrievePP0700 reads the same
    ''' slots.
    ''' </summary>
    Public Sub SavePP0700()
        Dim Data0(100) As String

        With PP0700

            Data0(0) = Trim(.qtbReportTitle.Text)
            Data0(1) = Trim(.qtbFY.Text)
            Data0(2) = .qdpEffDate.DateOnScreen.ToShortDateString()
            ' Takes the first letter of the sort option, or an empty string when none is chosen.
            Data0(3) = Strings.Left(.qcbSortOption.Text, 1)
            Dim Data1(9) As String
            ' Array.Copy throws if GetValues returns fewer than 10 values.
            Array.Copy(.UcAccountClassMasks1.GetValues(True), 0, Data0, 4, 10)

            SaveData(Data0)

        End With
    End Sub


    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0700"
                RetrievePP0700()
                Me.BringToFront()
        End Select
    End Sub
    ''' <summary>
    ''' Returns quietly when no preset exists; otherwise it expects the same slots SavePP0700
    ''' writes, including at least 14 entries for the mask copy.
    ''' </summary>
    Private Sub RetrievePP0700()
        Dim data() As String = RetrieveData()
        If data Is Nothing OrElse data.Length = 0 OrElse data(0) Is Nothing Then Return
        With PP0700
            '- Report Title
            .qtbReportTitle.Text = Trim(data(0))
            .qtbFY.Text = Trim(data(1))

            ' The date was saved with ToShortDateString, so it parses back under the same culture;
            ' any unparseable value clears the picker.
            If IsDate(data(2)) Then
                .qdpEffDate.Value = CDate(data(2))
            Else
                .qdpEffDate.ClearDate()
            End If

            Dim tmp As TELTANORComboBox
            tmp = .qcbSortOption
            ' Slot 3 holds only the first letter of the sort option, so that letter is what the
            ' lookup receives.
            modGlobal.SelectItemByString(tmp, Trim(data(3)), True, True, -1)
            .qcbSortOption = tmp
            Dim t0(9) As String
            Array.Copy(data, 4, t0, 0, 10)
            .UcAccountClassMasks1.SetValues(t0)
        End With
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        'Save
        Select Case ReportSelection
            Case "PP0700"
                SavePP0700()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0700"
                PP0700.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        ' Joined with no separator because each stored line already carries its own leading space
        ' and newline.
        frmJobScript.RichText = Join(holdJobScript, "")

        frmJobScript.Show()
    End Sub


    ''' <summary>
    ''' Keeps the given array as dataPP0700 and stores it as the user preset under the shared form's
    ''' MasterFileID; other selections store nothing.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case EntryPoint._PP0700form.ReportSelection
            Case "PP0700"
                dataPP0700 = x
                SaveUserPreset(EntryPoint._PP0700form.MyLinkNode.MasterFileID, dataPP0700)
        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than PP0700; otherwise returns whatever preset
    ''' GetUserPreset gives for the MasterFileID.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case EntryPoint._PP0700form.ReportSelection
            Case "PP0700" : dataPP0700 = GetUserPreset(EntryPoint._PP0700form.MyLinkNode.MasterFileID)
            Case Else
                Return Nothing
        End Select
        Return dataPP0700
    End Function

#Region " Common private routines for all reports in this program capsule "
    ''' <summary>
    ''' Creates _SSManager, which DisplayMsg relies on, so it must run before any message is shown.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        '- Use lstMessages from Query Status Manager

        _SSManager.SetUpStatusStrips( _
        True, _
        True, _
        True, _
        False, _
        False, _
        True, _
        True, _
        True, _
        True, _
        TELTANORStatusStripMode.msMessages, _
        DATA_FORM_MODE.dmNONE)
    End Sub

    ''' <summary>
    ''' True for Nothing, "" or all spaces; leading spaces before text still count as not blank.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        'strTitle can come from node
        Dim strFrmTitle As String = strTitle '- "Budgeted Full Time Equivalent Submissions"
        Dim strBallOLeather As String = "TELTANOR/OASIS"
        Dim strUserInfo As String = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)
        Dim intForLoopLength As Long
        Dim qmcLoop As Long

        ' Centers the user info in a 120-character title: a 36-character title, the 14-character
        ' label and 40 characters of user info give (120-90)\2=15 spaces on each side; if they
        ' total over 120 the count is negative, the loop does not run and no padding is added.
        intForLoopLength = ((120 - (Len(strFrmTitle) + Len(strBallOLeather) + Len(strUserInfo))) \ 2)
        Dim txt As String = ""

        For qmcLoop = 1 To intForLoopLength
            txt &= " "
        Next
        Me.Text = strFrmTitle & txt & strUserInfo & txt & strBallOLeather
    End Sub


#End Region

End Class
