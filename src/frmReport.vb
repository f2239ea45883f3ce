' Hosts the parameter control for one report selection (only "pcl100" is handled) and turns a
' click on Submit into a job-launch request to the server. Submit validates the entered ranges and
' packs the fields into a message string. It then sends a command and keeps the UI alive in
' DoEvents loops until the socket callbacks ProcessReport or HandleTimeout clear the shared flags.
' Each reply is cut into fixed-width lines, which are appended to the job-script text box and
' stored in a shared array for later viewing. Presets go through the shared SaveData and
' RetrieveData, keyed on the link node's master file ID. Because the selection is shared,
' LoadSelection must run before the form loads.
Option Strict Off
Imports System.Drawing
Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase

Public Class frmReport

    Friend PCL100 As New ucPCL100

    ''' <summary>
    ''' Shared by every instance and tested by every Select Case in the form; any value other than
    ''' "pcl100" leaves the form without a control, and the buttons then do nothing.
    ''' </summary>
    Private Shared _ReportSelection As String
    Private c As Integer

    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Dim _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String

    ''' <summary>
    ''' These counters and flags, together with c, are set back to zero or False at the end of every
    ''' ProcessReport call.
    ''' </summary>
    Dim flagC As Integer = 0
    Dim checkE As Integer = 0
    Dim bucketPreStart As Boolean = False
    Dim bucketStart As Boolean = False
    Dim flagB As Integer = 0

    Friend ReportName As String = ""

    ''' <summary>
    ''' Count of lines already stored in holdJobScript for the current submission; Submit resets it
    ''' to 0 and ProcessReport uses it as the write offset and then advances it.
    ''' </summary>
    Dim intJobScriptEntries As Integer
    ''' <summary>
    ''' Shared job-script buffer, declared with upper bound 1 and resized by ReDim Preserve in
    ''' ProcessReport; ViewJobScript joins it for display.
    ''' </summary>
    Public Shared holdJobScript(1) As String

    ''' <summary>
    ''' Submit sets _IsSearching and loops until a reply or a timeout clears it, then loops while
    ''' _IsProcessing is True; both ProcessReport and HandleTimeout clear these flags.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

    ''' <summary>
    ''' Whether required fields are shown highlighted; it starts from the user setting in
    ''' GetRequiredFields and Ctrl+H flips it.
    ''' </summary>
    Private _PinkON As Boolean
    Private _MyLinkNode As LinkNode
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Friend Property ReportSelection As String
        Get
            Return _ReportSelection
        End Get
        Set(value As String)
            _ReportSelection = value
        End Set
    End Property

    ''' <summary>
    ''' Status strips are created first so that DisplayMsg has a manager. For "pcl100" the control
    ''' is placed at (40,80) and the form is sized to the control plus 100 wide and 170 high, e.g. a
    ''' 600x400 control gives a 700x570 form.
    ''' </summary>
    Private Sub frmReport_Load(sender As Object, e As EventArgs) Handles Me.Load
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
            Case "pcl100"
                With PCL100
                    .Left = 40
                    .Top = 80
                End With
                Me.Controls.Add(PCL100)
                Dim s As Size = ucPCL100.MySize
                Me.Size = New Size(s.Width + 100, s.Height + 170)
                SetFormTitle("Estimated Payables Transactions (PCL100)")

                ' Needs the control to be created and added already, because it asks PCL100 for
                ' its required controls.
                GetRequiredFields()


        End Select

    End Sub

    ''' <summary>
    ''' Resets the caption on every paint. Any exception is swallowed, including a
    ''' NullReferenceException when MyLinkNode was never set, so painting continues with the current
    ''' title.
    ''' </summary>
    Private Sub frmReport_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Me.MyLinkNode.Text, modGlobal.GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmReport_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Ctrl+H on key-up toggles the highlight, so each press alternates between
    ''' HighlightRequiredFields and UnHighlightRequiredFields.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) _
    Handles MyBase.KeyUp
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
    ''' Registers the control's required fields with the highlighter, then applies the saved
    ''' auto-highlight setting, so the form opens in the state the user last chose.
    ''' </summary>
    Private Sub GetRequiredFields()

        Dim ctrlRequired() As Control = PCL100.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, ctrlRequired)
        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    ''' <summary>
    ''' Shared so the selection can be set before any instance exists; frmReport_Load reads it to
    ''' decide which control to build.
    ''' </summary>
    Public Shared Sub LoadSelection(selectTree As String)
        _ReportSelection = selectTree
    End Sub

    ''' <summary>
    ''' Relies on _SSManager, which is created in SetUpStatusStrips during Load; calling it before
    ''' Load would dereference Nothing.
    ''' </summary>
    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub
    ''' <summary>
    ''' Validates the fields, packs them into msgStr, sets up comms, subscribes the callbacks, sends
    ''' one command and then blocks in DoEvents loops until the callbacks or the 120-second limit
    ''' release it.
    ''' </summary>
    Private Sub Submit()
        Dim msgStr As String = ""

        Dim strCmd As String
        Dim strOption As String
        ' Resets the offset and clears the viewer so that lines from this submission start at
        ' index 0.
        intJobScriptEntries = 0
        frmJobScript.RichTextBox1.Clear()

        Select Case _ReportSelection
            Case "pcl100"
                ' A failed check has already shown its message and moved focus, so nothing is
                ' sent.
                If Not CheckPCL100() Then
                    Exit Sub
                End If


                DisplayMsg("")

                PCL100.Send(msgStr) 'Send the report text field data to the string 

        End Select

        ' These are also the values used for any selection other than "pcl100", which then sends
        ' an empty msgStr.
        strCmd = "03"
        strOption = "01"

        Select Case _ReportSelection

            Case "pcl100"
                strCmd = "03" 'cmd Opens a window display for a specific job.
                strOption = "01" 'Option 01 will launch the job.
        End Select

        'GET THE SOCKET BEFORE LAUNCHING JOB
        With _TaskInformation
            .Task_App = "QCC"
            .Task_Module = "QJS"
            .Task_Task = "GENERAL"
        End With
        ' Runs before the proxy is read from TELTANORStartup.ClientSocket below, and the proxy is
        ' then given the same task information.
        _QStartup.SetupComms(_TaskInformation, "QSYSTEM", "JOBMENU")
        Try
            ' Each progress close is wrapped so that a failure there cannot stop the request.
            Application.DoEvents()
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception

        End Try

        _MySocketProxy = TELTANORStartup.ClientSocket
        _MySocketProxy.TaskInfo = _TaskInformation
        Try
            Application.DoEvents()
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception

        End Try

        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()

        _IsSearching = True

        ' In VB, RemoveHandler on a handler that is not attached does nothing, so removing and
        ' then adding leaves exactly one subscription even after repeated submits.
        RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The command carries the task info, strCmd, strOption, the fixed values "00" and "Y", and
        ' the packed field text.
        _MySocketProxy.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_MySocketProxy.TaskInfo, strCmd, strOption, "00", "Y", msgStr))

        'Allow cancel
        Dim starttime As Date = Now
        Dim diff As TimeSpan = Now - starttime


        ' DoEvents lets the socket callbacks run on this thread. For example, with a start at
        ' 10:00:00 the check first succeeds at 10:02:00; HandleTimeout clears _IsSearching and the
        ' loop ends on its next test.
        While _IsSearching
            Application.DoEvents()

            diff = Now - starttime

            If diff.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If

        End While

        ' HandleTimeout clears this flag too, so a timeout also ends this loop.
        While _IsProcessing
            Application.DoEvents()

        End While
    End Sub
    ''' <summary>
    ''' Checks the reference range, the payable range and the sort option in that order. Text that
    ''' does not convert to Long is caught and leaves the value at 0, so From "abc" with To "5"
    ''' passes as 0 to 5, while From "10" with To "3" fails.
    ''' </summary>
    Private Function CheckPCL100() As Boolean
        Dim fromInt As Long
        Dim toInt As Long
        Dim returnValue As Boolean = True

        With PCL100
            'First verify that one is not out of order        

            If Trim(.qtxtRefFrom.Text + .qtxtRefTo.Text) <> "" Then
                Try
                    fromInt = .qtxtRefFrom.Text
                Catch ex As Exception

                End Try
                Try
                    toInt = .qtxtRefTo.Text
                Catch ex As Exception

                End Try
                ' Only To < From fails, and equal values pass. With From "5" and To blank, the
                ' range is open-ended and the check is skipped.
                If Trim(.qtxtRefTo.Text) <> "" AndAlso toInt < fromInt Then
                    DisplayMsg("'From' PO must be before 'To' PO")
                    Try
                        .qtxtRefFrom.Focus()
                    Catch ex As Exception

                    End Try
                    returnValue = False
                    Exit Function
                End If
            End If

            ' Both bounds are reset because fromInt and toInt still hold the reference values.
            If Trim(.qtxtPayFrom.Text + .qtxtPayTo.Text) <> "" Then
                fromInt = 0
                toInt = 0
                Try
                    fromInt = .qtxtPayFrom.Text
                Catch ex As Exception

                End Try

                Try
                    toInt = .qtxtPayTo.Text
                Catch ex As Exception

                End Try

                If Trim(.qtxtPayTo.Text) <> "" AndAlso toInt < fromInt Then
                    DisplayMsg("'From' Payable must be before 'To' Payable")
                    Try
                        .qtxtPayFrom.Focus()
                    Catch ex As Exception

                    End Try
                    returnValue = False
                    Exit Function
                End If
            End If

            ' Unlike the range checks, this one does not exit early, but it is reached only after
            ' both ranges have passed; it returns False through returnValue.
            If .qcboSortBy.Text = "" Then
                returnValue = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception

                End Try
            End If
        End With


        Return returnValue
    End Function
    ''' <summary>
    ''' Called by the server timeout event or by Submit with Nothing after 120 seconds. It detaches
    ''' both callbacks and clears both flags, so both wait loops in Submit end.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)

        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport
        Catch
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch
        End Try
        _IsSearching = False
        _IsProcessing = False

    End Sub
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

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

        'Processing when Job is launched with err code 03-00

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01" 'job poll completion option
                        Select Case MH.strStatus
                            Case "00" 'not started or not spooled
                            Case "01" 'running
                            ' Status "00" and "01" leave _IsProcessing as it is, so Submit keeps
                            ' waiting for a later poll reply.
                            Case "02", "03" 'job completed, job error on launch or run
                                ' Clearing the flag ends only the processing wait in Submit, not
                                ' the application.
                                _IsProcessing = False
                        End Select
                End Select

            Case "03"
                Select Case MH.strOption
                    Case "00" 'job launch error
                        ' Only the first 4 characters are tested. "    rest" gives the error box,
                        ' while "ABCD123456XYZ" reports job "ABCD123456".
                        If BlankStringValue(Microsoft.VisualBasic.Left(strInfo, 4)) Then
                            MsgBox("Error launching Job!", vbCritical, "Launch Job")
                            _IsProcessing = False
                            'Stop Timer
                            booServerResponse = True
                        Else
                            MsgBox("Job launched: " & Microsoft.VisualBasic.Left(strInfo, 10), vbInformation, "Launch Job")
                            DisplayMsg("Last Job " & Microsoft.VisualBasic.Left(strInfo, 10))
                            _IsProcessing = False

                            'Stop Timer
                            booServerResponse = True
                        End If

                    Case "01" 'list file immediately after launch
                End Select
        End Select


        flagC = 0
        c = 0
        checkE = 0
        bucketPreStart = False
        bucketStart = False
        flagB = 0

        ' sender must be a TELTANORSocketProxy or the cast throws. ServerDataType decides the
        ' record width used below.
        If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
            Dim s As Double
            Dim i As Double, jobScriptLine As String

            ' A 150-character reply gives 3 chunks: 1-72, 73-144 and 145-150. An empty reply gives
            ' 0, so no line is written.
            s = Math.Ceiling(strInfo.Length / 72)

            ' Preserve keeps the lines from earlier replies in this submission; the new lines go
            ' at intJobScriptEntries onward.
            ReDim Preserve holdJobScript(CInt(s) + intJobScriptEntries)

            For i = 1 To s
                jobScriptLine = getJobScriptLine(Mid(strInfo, 1 + ((CInt(i) - 1) * 72), 72))

                frmJobScript.RichTextBox1.Text += jobScriptLine
                holdJobScript(CInt(i - 1) + intJobScriptEntries) = jobScriptLine

            Next

            intJobScriptEntries += CInt(s)

        Else

            Dim s As Double
            Dim i As Double, jobScriptLine As String

            ' For a 300-character reply, s is 2.34375 plus 1, the loop runs for i = 1, 2 and 3,
            ' and CInt(s) is 3. For exactly 256 characters, s stays 2.
            s = strInfo.Length / 128
            If strInfo.Length Mod 128 <> 0 Then
                s += 1
            End If

            ReDim Preserve holdJobScript(CInt(s) + intJobScriptEntries)

            For i = 1 To s
                jobScriptLine = getJobScriptLine(Mid(strInfo, 1 + ((CInt(i) - 1) * 128), 128))

                frmJobScript.RichTextBox1.Text += jobScriptLine
                holdJobScript(CInt(i - 1) + intJobScriptEntries) = jobScriptLine

            Next
            intJobScriptEntries += CInt(s)
        End If

        ' The same reply is also appended split on "!", so each entry after a "!" starts a new
        ' line prefixed with "!".
        Dim sArr() As String = strInfo.Split("!")
        ' A reply such as "X!ab !cd" adds the lines "!ab" and "!cd"; a reply without "!" adds
        ' nothing here.
        For Each jobEntry As String In sArr.Skip(1)
            frmJobScript.RichTextBox1.Text += Environment.NewLine & "!" & jobEntry.Trim
        Next

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessReport

    End Sub
    ''' <summary>
    ''' Trims a fixed-width chunk and returns it with a leading space, so "  LOAD X   " becomes "
    ''' LOAD X" followed by a newline.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim returnVal As String = ""

        ' Only a chunk that trims to "PACT" gets " !" with no newline, so the next line continues
        ' on the same row.
        If s1.Trim = "PACT" Then
            returnVal += " !" & s1.Trim
        Else
            returnVal += " " & s1.Trim() & Environment.NewLine
        End If

        Return returnVal
    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnClear.Click

        Select Case _ReportSelection
            Case "pcl100"
                PCL100.ClearField()
        End Select

    End Sub
    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnSave.Click

        Select Case _ReportSelection
            Case "pcl100"
                SavePCL100()
        End Select

    End Sub
    ''' <summary>
    ''' Slots 0 to 5 of a 101-slot array take the report name, both ranges and the sort index as
    ''' text; the rest stay Nothing. SaveData keeps this same array as the shared preset.
    ''' </summary>
    Public Sub SavePCL100()

        Dim data(100) As String

        With PCL100
            data(0) = .qtxtReportName.Text
            data(1) = .qtxtRefFrom.Text
            data(2) = .qtxtRefTo.Text
            data(3) = .qtxtPayFrom.Text
            data(4) = .qtxtPayTo.Text
            data(5) = .qcboSortBy.SelectedIndex.ToString
        End With
        SaveData(data)
    End Sub

    ''' <summary>
    ''' Handles both the toolbar button and the menu item.
    ''' </summary>
    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click

        Select Case _ReportSelection
            Case "pcl100"
                RetrievePCL100()
                'Give form back it's focus, otherwise is stays with Preset Report Name Screen
                Me.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Each field calls RetrieveData again, so the preset is re-read six times. Slot 5 holds
    ''' SelectedIndex as text and is converted back implicitly, so "2" selects the third item and
    ''' "-1" clears the selection.
    ''' </summary>
    Private Sub RetrievePCL100()

        With PCL100
            .qtxtReportName.Text = RetrieveData()(0)
            .qtxtRefFrom.Text = RetrieveData()(1)
            .qtxtRefTo.Text = RetrieveData()(2)
            .qtxtPayFrom.Text = RetrieveData()(3)
            .qtxtPayTo.Text = RetrieveData()(4)
            .qcboSortBy.SelectedIndex = RetrieveData()(5)
        End With

    End Sub


    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case _ReportSelection
            Case "pcl100"
                SavePCL100()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case _ReportSelection
            Case "pcl100"
                PCL100.ClearField()
        End Select

    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lines already end with their own newlines from getJobScriptLine, so they are joined with no
    ''' separator; entries that are Nothing join as empty text.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        frmJobScript.RichText = Join(holdJobScript, "")
        frmJobScript.Show()
    End Sub

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Normal, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Normal)

    End Sub

    ''' <summary>
    ''' RTrim removes only spaces, so a string made only of spaces counts as blank, while one
    ''' holding a tab does not.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean

        ' If the string value is zero length, blanks, or nothing, return
        ' true. Otherwise, return false
        Dim blnReturn As Boolean = False

        If Len(RTrim(strValue)) < 1 Then
            blnReturn = True
        End If

        BlankStringValue = blnReturn

    End Function
    ''' <summary>
    ''' Centres the title in a 120-character line by putting the same padding on both sides of the
    ''' year/district text. A 40-character caption, 14-character app name and 30-character year text
    ''' total 84, which gives (120-84)\2 = 18 spaces each side; totals of 120 or more give no
    ''' padding.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim i As Long
        Dim varString As String
        Dim varStart As Long
        Dim varSeg As Long
        Dim strCaption As String = strTitle
        Dim strApp As String = "TELTANOR/OASIS"
        Dim strYearDist As String = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)

        varSeg = Len(strCaption) + Len(strApp) + Len(strYearDist)
        varStart = (120 - varSeg) \ 2   'Desired Length of Line minus the length of the caption divided by 2 = the number of spaces needed to center it
        varString = ""

        For i = 1 To varStart
            varString = varString & " "
        Next i

        Me.Text = strCaption & varString & strYearDist & varString & strApp
        ' Customize the caption.

    End Sub

    ''' <summary>
    ''' Holds the last preset saved or retrieved for "pcl100".
    ''' </summary>
    Private Shared dataPCL100(100) As String


    ''' <summary>
    ''' The preset is keyed on the link node of the form held by EntryPoint._ReportForm, not on this
    ''' instance's own MyLinkNode.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case _ReportSelection
            Case "pcl100"

                dataPCL100 = x
                modGlobal.SaveUserPreset(EntryPoint._ReportForm.MyLinkNode.MasterFileID, dataPCL100)
        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than "pcl100".
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case _ReportSelection
            Case "pcl100"
                dataPCL100 = modGlobal.GetUserPreset(EntryPoint._ReportForm.MyLinkNode.MasterFileID)
                Return dataPCL100
            Case Else
                Return Nothing
        End Select

    End Function
End Class
