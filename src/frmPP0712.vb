' Hosts one report-parameter control, checks its date range, sends a job-launch command over the
' shared client socket, and pumps `DoEvents` until the server callback `ProcessReport` or
' `HandleTimeout` clears the shared wait flags. Each reply is cut into fixed-width records that
' are appended to the job script viewer and kept in a shared array for the View Job Script menu.
' Presets are stored as a 101-slot string array through the shared `SaveData` and `RetrieveData`,
' which pick their branch from `ReportSelection` on the shared `_PP0712form` instance. `Load`
' builds the control only when the selection is "PP0712", so `LoadSelection` must run before the
' form loads.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms
Imports System.Array
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures


Public Class frmPP0712
    Inherits Form

    ''' <summary>
    ''' Created with the form but only placed on it in `Load` when the selection matches; every
    ''' toolbar and menu action works on this one instance.
    ''' </summary>
    Friend PP0712 As New ucPP0712
    ''' <summary>
    ''' Shared, so setting it through `_PP0712form` in `LoadSelection` also decides what `Load`
    ''' builds on any instance.
    ''' </summary>
    Shared _ReportSelection As String
    Dim c As Integer

#Region " Constants "

    Friend retrieveClick As Boolean = False

#End Region

#Region " Report Variables "

    ' Display
    Friend snapshotFile() As String
    Friend snapshotSize As Integer

    ' Field Variables
    Friend errorMsg As String
#End Region

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' Shared buffer of job script lines, grown with `ReDim Preserve` by `ProcessReport` and joined
    ''' for the viewer. `Submit` does not shrink it, so lines from a longer earlier reply stay past
    ''' the new ones.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    Dim flagC As Integer = 0
    Dim checkE As Integer = 0
    Dim bucketPreStart As Boolean = False
    Dim bucketStart As Boolean = False
    Dim flagB As Integer = 0
    ''' <summary>
    ''' Number of lines already written to `holdJobScript` for the current submission, used as the
    ''' write offset. `Submit` resets it to zero, so the next reply writes from index 0.
    ''' </summary>
    Dim intJobScriptEntries As Integer

    Friend ReportName As String = ""

    ''' <summary>
    ''' Shared wait flags: `Submit` loops while `_IsSearching` is set and then while `_IsProcessing`
    ''' is set. `ProcessReport` and `HandleTimeout` clear them.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

    Private Shared dataPP0712(100) As String

    ''' <summary>
    ''' Tracks whether required-field highlighting is on. It starts from the user setting and is
    ''' flipped by Ctrl+H.
    ''' </summary>
    Private _PinkON As Boolean


#Region " Link Variables "

    Private _MyLinkNode As LinkNode

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

#End Region
#Region "fields"

    ''' <summary>
    ''' Uppercases on both set and get, so the Select Case checks against "PP0712" match whatever
    ''' case was passed in. The getter calls `ToUpper` on the stored value, so a value must be set
    ''' before it is read.
    ''' </summary>
    Friend Property ReportSelection As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper
        End Set
    End Property

#End Region

#Region "dynamic maintenance form load"

    ''' <summary>
    ''' Flags the hosted control before the form goes away; the Close button does the same before
    ''' calling `Close`.
    ''' </summary>
    Private Sub frmPP0712_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        PP0712.ParentIsClosing = True
    End Sub
    Private Sub frmPP0712_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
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
            Case "PP0712"
                With PP0712
                    .Left = 40
                    .Top = 80
                    Me.Controls.Add(PP0712)
                End With
                ' Places the form 100 pixels wider and 170 taller than the control, e.g. a 600x400
                ' control gives a 700x570 form. This leaves room for the 40,80 offset and the
                ' strips.
                Dim SReport As Size = PP0712.MySize
                Me.Size = New Size(SReport.Width + 100, SReport.Height + 170)
                SetFormTitle("BTFE Control Transaction Report (PP0712)")
                ' Must follow `Controls.Add`, because the required fields are read from the hosted
                ' control.
                GetRequiredFields()
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every repaint. Any exception, such as `MyLinkNode` not being set, is swallowed and
    ''' only skips the caption update.
    ''' </summary>
    Private Sub frmPP0712_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, MyLinkNode.Text, GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmPP0712_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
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
    ''' Registers the control's required fields with the highlighter, then applies the initial state
    ''' from the user setting so `_PinkON` and the screen agree before the first Ctrl+H.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim requiredFields() As Control
        requiredFields = PP0712.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, requiredFields)

        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

#End Region

#Region " Set Report Selections "

    Public Shared Sub LoadSelection(ByVal selectTree As String)

        _PP0712form.ReportSelection = selectTree

    End Sub

    ''' <summary>
    ''' Relies on `_SSManager`, which `SetUpStatusStrips` creates in `Load`; calling this before
    ''' `Load` fails.
    ''' </summary>
    Friend Sub DisplayMsg(ByVal msg As String)

        _SSManager.setStatusMessage(msg)

    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click

        Submit()

    End Sub
#End Region


#Region " Miscellaneous Functions "

#Region "Socket Handling"

    ''' <summary>
    ''' Validates first, then sets up comms, attaches callbacks, sends the command and blocks with
    ''' message pumping until a reply or timeout clears the flags.
    ''' </summary>
    Private Sub Submit()
        Dim aSubFunc As String = ""
        ' Clears the counter and viewer so the new reply replaces the previous script rather than
        ' adding to it.
        intJobScriptEntries = 0
        frmJobScript.RichTextBox1.Clear()
        Select Case ReportSelection
            Case "PP0712"
                ' On a failed check it returns before any socket work, leaving the message set by
                ' the check on the status strip.
                If CheckPP0712() = False Then
                    Exit Sub
                Else
                    DisplayMsg("")
                    PP0712.Send(aSubFunc)
                End If
        End Select

        Dim HdrMain As String = "03"
        Dim HdrSub As String = "01"
        ' Both the defaults and the "PP0712" branch give "03"/"01", so the command header is the
        ' same for every selection.
        Select Case _ReportSelection
            Case "PP0712"
                HdrMain = "03"
                HdrSub = "01"
        End Select

        With _TaskInformation
            .Task_App = "QCC"
            .Task_Module = "QJS"
            .Task_Task = "GENERAL"
        End With
        _QStartup.SetupComms(_TaskInformation, "QSYSTEM", "JOBMENU")
        Try
            ' Any failure closing the progress display is ignored so the request still goes out.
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
        ' reset the record counter because we are going to fill in this structure from scratch.
        _SCB.ResetRecords()


        _IsSearching = True
        ' Removing before adding keeps at most one copy of each handler attached across repeated
        ' submits; removing a handler that is not attached does nothing.
        RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _MySocketProxy.SendCommand(New TELTANORDataStructures.ServerCommandInfo(_MySocketProxy.TaskInfo, HdrMain, HdrSub, "00", "Y", aSubFunc))
        Dim startReq As DateTime = Now
        Dim reqTime As TimeSpan = Now - startReq

        ' `DoEvents` lets socket callbacks and the UI run while waiting. A reply after 30 seconds
        ' ends the loop through `ProcessReport`; at 120 seconds `HandleTimeout` detaches the
        ' handlers and clears the flag instead.
        While _IsSearching
            Application.DoEvents()

            reqTime = Now - startReq
            If reqTime.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        ' Waits a second time for `ProcessReport` or `HandleTimeout` to clear the processing flag
        ' before `Submit` returns.
        While _IsProcessing
            Application.DoEvents()
        End While

    End Sub

    ''' <summary>
    ''' Three cases: both dates set passes only when To is not earlier than From (equal dates pass);
    ''' exactly one date set fails; neither set passes. On failure it shows a message and tries to
    ''' focus the From field, ignoring focus errors.
    ''' </summary>
    Private Function CheckPP0712() As Boolean
        '----------------------------------------------
        ' This Function checks entries on the PP0712
        ' report form.
        '----------------------------------------------
        Dim isOK As Boolean = True

        With PP0712
            Dim FromDate As Date = .qdpFrom.DateOnScreen
            Dim ToDate As Date = .qdpTo.DateOnScreen

            ' Returns straight away when both dates are present, so the one-date check below is
            ' reached only when at least one date is zero.
            If isZeroDate(FromDate) = False AndAlso isZeroDate(ToDate) = False Then
                If ToDate < FromDate Then
                    DisplayMsg("'From' date must be before 'To' date")
                    Try
                        .qdpFrom.MaskedTB.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                Else
                    Return True
                End If
            End If


            If (isZeroDate(FromDate) = True AndAlso isZeroDate(ToDate) = False) OrElse
                (isZeroDate(FromDate) = False AndAlso isZeroDate(ToDate) = True) Then

                DisplayMsg("Please enter both dates or no dates")
                Try
                    .qdpFrom.MaskedTB.Focus()
                Catch ex As Exception
                End Try
                Return False
            End If
        End With

        Return isOK

    End Function

    ''' <summary>
    ''' Ends both wait loops in `Submit` by detaching the callbacks and clearing both flags. The
    ''' sender is not used; `Submit` passes `Nothing`.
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
    ''' Called for each server message. Handlers are detached only when the text is "Done", so
    ''' further messages keep arriving until then. Every call ends the search loop in `Submit`.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim jobScriptLine As String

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

        ' For command "01"/"01", only status "02" or "03" ends processing; "00" and "01" leave the
        ' wait running.
        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00"
                            Case "01"
                            Case "02", "03"
                                _IsProcessing = False
                        End Select
                    Case Else
                End Select
            Case "03"
                Select Case MH.strOption
                    Case "00"
                        ' Command "03"/"00" is the launch reply. A blank first four characters is
                        ' treated as a failure; otherwise the first ten characters are shown as
                        ' the job identifier. Both paths end processing and set
                        ' `booServerResponse`.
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

        End Select

        ' JOB SCRIPT
        flagC = 0
        c = 0
        checkE = 0
        bucketPreStart = False
        bucketStart = False
        flagB = 0
        Dim y As Double

        ' The sender must be a TELTANORSocketProxy or this cast throws.
        If CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy).ServerDataType = "MPE" Then
            ' MPE data is read as 72-character records with a partial last record counted, e.g.
            ' 144 characters give two lines and 150 give three.
            Dim x As Double = Math.Ceiling(strInfo.Length / 72)
            ' Grows the array so indexes `intJobScriptEntries` through `intJobScriptEntries + x -
            ' 1` exist, keeping earlier lines. An empty reply gives x = 0 and writes nothing.
            ReDim Preserve holdJobScript(CInt(x) + intJobScriptEntries)
            For y = 1 To x
                jobScriptLine = getJobScriptLine(Mid(strInfo, 1 + ((CInt(y) - 1) * 72), 72))
                frmJobScript.RichTextBox1.Text &= jobScriptLine
                holdJobScript(CInt(y - 1) + intJobScriptEntries) = jobScriptLine
            Next

            intJobScriptEntries += CInt(x)
        Else
            ' The division is fractional and is rounded up by adding 1. For example, 300
            ' characters give 2.34375, then 3.34375; CInt makes 3, and the For loop runs y = 1, 2,
            ' 3 over three 128-character slices. Exactly 256 characters give 2 with no addition.
            Dim x As Double = strInfo.Length / 128
            If strInfo.Length Mod 128 <> 0 Then
                x += 1
            End If
            ReDim Preserve holdJobScript(CInt(x) + intJobScriptEntries)
            For y = 1 To x
                ' `Mid` returns a shorter string for the last partial record, so the final slice
                ' may be under 128 characters.
                jobScriptLine = getJobScriptLine(Mid(strInfo, 1 + ((CInt(y) - 1) * 128), 128))
                frmJobScript.RichTextBox1.Text &= jobScriptLine
                holdJobScript(CInt(y - 1) + intJobScriptEntries) = jobScriptLine
            Next

            intJobScriptEntries += CInt(x)
        End If

        ' Each segment after a "!" in the raw reply is also appended on its own line.
        For Each Line As String In strInfo.Split("!"c).Skip(1)
            frmJobScript.RichTextBox1.Text &= Environment.NewLine & "!" & Line.Trim
        Next

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessReport
    End Sub

    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim bucket As String = ""
        ' A record that trims to "PACT" is marked with "!" and gets no line break, so it joins the
        ' next line; every other record ends with a new line.
        If s1.Trim = "PACT" Then
            bucket &= " !" & s1.Trim
        Else
            bucket &= " " & s1.Trim & Environment.NewLine
        End If

        Return bucket
    End Function

#End Region

#Region "Clear Button"

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "PP0712"
                PP0712.ClearField()
        End Select
    End Sub

#End Region

#Region "Print Screen"
    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
#End Region

#Region "Save and Retrieve Presets"

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "PP0712"
                SavePP0712()
        End Select
    End Sub

    ''' <summary>
    ''' Preset layout: slot 0 title, 1 fiscal year, 2 and 3 dates as CCYYMMDD strings, 4 the first
    ''' character of the sort option, 5 and 6 blank, 7 to 16 the ten account class mask values.
    ''' Slots 17 to 100 stay `Nothing`.
    ''' </summary>
    Private Sub SavePP0712()
        Dim data(100) As String
        Dim tempData(9) As String


        With PP0712
            data(0) = Trim(.qtxtReportTitle.Text)
            data(1) = Trim(.qtbFY.Text)
            data(2) = getCCYYMMDDStringFromDate(.qdpFrom.DateOnScreen)
            data(3) = getCCYYMMDDStringFromDate(.qdpTo.DateOnScreen)
            ' An empty sort option text stores "".
            data(4) = Strings.Left(.qcbSortOption.Text, 1)
            data(5) = "" : data(6) = ""

            ' Copies exactly ten values, so `GetValues` must return at least ten or `Array.Copy`
            ' throws.
            Array.Copy(.UcAccountClassMasks1.GetValues(True), 0, data, 7, 10)


        End With

        SaveData(data)

    End Sub
    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0712"
                RetrievePP0712()
                'Set focus
                Me.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Restores the fields in the same slot layout `SavePP0712` writes. It returns without changes
    ''' when no preset exists or slot 0 is empty.
    ''' </summary>
    Private Sub RetrievePP0712()
        Dim data() As String = RetrieveData()

        If data Is Nothing OrElse data.Length = 0 OrElse data(0) Is Nothing Then Return

        Dim tempData(9) As String

        With PP0712

            .qtxtReportTitle.Text = Trim(data(0))
            .qtbFY.Text = Trim(data(1))
            .qdpFrom.Value = getDateFromCCYYMMDDString(Trim(data(2)))
            .qdpTo.Value = getDateFromCCYYMMDDString(Trim(data(3)))

            ' Matches the stored single character against the combo items.
            SelectItemByString(.qcbSortOption, Trim(data(4)), True, True, -1)

            ' Needs a stored array of at least 17 elements, since slots 7 to 16 are copied into
            ' the ten-element `tempData`.
            Array.Copy(data, 7, tempData, 0, 10)

            .UcAccountClassMasks1.SetValues(tempData)

        End With

    End Sub

#End Region
#End Region

#Region " Menubar functionality "

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click, tlStrpBttnClose.Click
        PP0712.ParentIsClosing = True
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0712"
                SavePP0712()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "PP0712"
                PP0712.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

#End Region

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        ' Joins with no separator because each line from `getJobScriptLine` already ends in a new
        ' line, except records marked with "!".
        frmJobScript.RichText = Join(holdJobScript, "")
        frmJobScript.Show()
    End Sub

#Region " Initialize the status strips "
    Sub New()
        MyBase.New()

        '-------------------------------------
        ' This calls is required by the
        ' Windows Form Designer.
        '-------------------------------------
        ' Do not change code in here. Use the
        ' Windows Form Designer.
        '-------------------------------------
        InitializeComponent()

    End Sub

    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Edit, TELTANOREnumerations.DATA_FORM_MODE.ADD_FORM)

    End Sub
#End Region

#Region " additional functions "

    ''' <summary>
    ''' Only trailing spaces are ignored, so "   " and `Nothing` count as blank while " A" does not.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        'Returns true if the length of the string value is effectively zero

        BlankStringValue = False

        If Len(RTrim(strValue)) < 1 Then
            'String is blank
            BlankStringValue = True
        Else
        End If
    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strAppName As String
        Dim strUserInfo As String
        Dim intSpacing As Long
        Dim strSpacing As String
        Dim I As Long

        strAppName = "TELTANOR/OASIS"
        strUserInfo = "Year: " & UserYear & " Dist: " & UserDiNo & " - " & RTrim(UserDiName)

        ' Centres the user info between title and application name in about 120 characters. The
        ' 40-character title, 14-character app name and a 30-character user string give (120 - 84)
        ' \ 2 = 18 spaces in each gap. If the total exceeds 120, the count goes negative, the loop
        ' does not run and no padding is added.
        intSpacing = (120 - (Len(strTitle) + Len(strAppName) + Len(strUserInfo))) \ 2
        strSpacing = ""

        For I = 1 To intSpacing
            strSpacing = strSpacing & " "
        Next

        Me.Text = strTitle & strSpacing & strUserInfo & strSpacing & strAppName
    End Sub

    ''' <summary>
    ''' Keeps the array by reference in `dataPP0712` and persists it under the link node's master
    ''' file ID. Any selection other than "PP0712" saves nothing.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        '---------------------------------------------
        'Saves the data in which ever form is active
        '---------------------------------------------

        Select Case _PP0712form.ReportSelection
            Case "PP0712"
                dataPP0712 = x
                SaveUserPreset(_PP0712form.MyLinkNode.MasterFileID, dataPP0712)
        End Select

    End Sub

    ''' <summary>
    ''' Returns `Nothing` for any other selection; `RetrievePP0712` checks for that before reading
    ''' slots.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        '---------------------------------------------------
        'Retrieves the data based on the active form
        '---------------------------------------------------

        Select Case _PP0712form.ReportSelection
            Case "PP0712"
                dataPP0712 = GetUserPreset(_PP0712form.MyLinkNode.MasterFileID)
                Return dataPP0712
            Case Else
                Return Nothing
        End Select

    End Function

#End Region


End Class
