' Hosts a ucPP0730 input panel, checks its fiscal year, sends a job request to the server through
' the shared socket proxy and reports the launched job. Submit sets the shared _IsSearching flag
' and attaches ProcessReport and HandleTimeout to _SCB, sends the command, then pumps the message
' loop until one of those handlers clears the flags. ProcessReport shows the launch result, cuts
' each reply into fixed-width records, and collects them in holdJobScript and the frmJobScript
' text box for the View Job Script menu. Save and Retrieve keep the panel's four values as a
' 101-slot user preset keyed by the link node's MasterFileID. The shared SaveData and RetrieveData
' read the selection and link node from the shared _PP0730form, so that instance must be set
' before they run.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.QSSNETControls

Public Class frmPP0730

    ''' <summary>
    ''' Supplies the caption text used in Paint and the MasterFileID that keys the saved presets.
    ''' </summary>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' Created with the form, but added to Controls and sized against only when the selection is
    ''' "PP0730" in Load.
    ''' </summary>
    Friend PP0730 As New ucPP0730
    ''' <summary>
    ''' Shared by every instance of the form. It must be set, normally through LoadSelection, before
    ''' Load or any menu handler reads it, because both the getter and the setter call ToUpper on
    ''' it.
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend Property ReportSelection() As String

        Get
            Return _ReportSelection.ToUpper
        End Get

        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper
        End Set

    End Property
    Private c As Integer
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    Private flagC As Integer = 0
    Private checkE As Integer = 0
    Private bucketPreStart As Boolean = False
    Private bucketStart As Boolean = False
    Private flagB As Integer = 0
    ''' <summary>
    ''' Shared and grown with ReDim Preserve in ProcessReport. ViewJobScript joins its slots into
    ''' one text, and slots never written are Nothing, which join as empty.
    ''' </summary>
    Public Shared holdJobScript(1) As String  ' Rev#25 Decosting. JobScript is sent and held. There will be two scripts - one for decosting and one for the report.
    ''' <summary>
    ''' Index in holdJobScript where the next reply piece's first line goes. Submit resets it to 0,
    ''' and ProcessReport advances it by each piece's line count.
    ''' </summary>
    Private intJobScriptEntries As Integer 'Rev#25 Need to specify the array size
    Friend ReportName As String = ""

    ''' <summary>
    ''' Submit's first wait loop spins while this is True. ProcessReport and HandleTimeout set it to
    ''' False.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False
    Private _PinkON As Boolean
    Dim _MyLinkNode As LinkNode

    ''' <summary>
    ''' Starts with 101 slots, indices 0 to 100. SaveData replaces it with the array it is given,
    ''' and RetrieveData replaces it with the stored preset.
    ''' </summary>
    Private Shared dataPP0730(100) As String

#Region "Loading Form"

    ''' <summary>
    ''' SetUpStatusStrips runs first because DisplayMsg, used later, needs _SSManager. Any selection
    ''' other than "PP0730" leaves the form without its input panel.
    ''' </summary>
    Private Sub frmPP0730_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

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
            Case "PP0730"
                With PP0730
                    .Left = 40
                    .Top = 80
                End With
                Me.Controls.Add(PP0730)

                ' The form is 100 pixels wider and 170 taller than the panel's MySize. For
                ' example, a 600 by 400 panel gives a 700 by 570 form, leaving room for the 40 and
                ' 80 pixel offsets and the strips.
                Me.Size = New Size(PP0730.MySize.Width + 100, PP0730.MySize.Height + 170)
                SetFormTitle("BFTE Resynchronization (PP0730)")
                GetRequiredFields()
        End Select

    End Sub

    ''' <summary>
    ''' Any exception from building the caption is swallowed, so painting continues.
    ''' </summary>
    Private Sub frmPP0730_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, MyLinkNode.Text, GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmPP0730_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'This function makes sure that the Options Form is the current application form
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Ctrl+H flips the highlight state. _PinkON starts from the user setting applied in
    ''' GetRequiredFields.
    ''' </summary>
    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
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
    ''' The highlighter must know the panel's required controls before it can highlight them, so
    ''' RegisterForm comes before the initial highlight or unhighlight.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim required As System.Windows.Forms.Control() = PP0730.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, required)
        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Writes through the shared _PP0730form instance, and the property setter uppercases the
    ''' value.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        _PP0730form.ReportSelection = selectTree
    End Sub

    ''' <summary>
    ''' Works only after SetUpStatusStrips has created _SSManager.
    ''' </summary>
    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub


    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub
    ''' <summary>
    ''' Runs synchronously. It validates, sends one command, and does not return until a reply, a
    ''' timeout, or a cleared processing flag ends the wait loops below.
    ''' </summary>
    Private Sub Submit()

        Dim ClntMsg As String = "" 'Rev#25 Decosting. Added Dim ClntMsg.
        ' Each submission rebuilds the job script from index 0 and starts with an empty text box.
        intJobScriptEntries = 0
        'Rev#25 Decosting. Added the line below.
        frmJobScript.RichTextBox1.Clear()

        Select Case Me.ReportSelection

            Case "PP0730"
                ' On failure CheckPP0730 has already shown the message and moved focus, so nothing
                ' is sent.
                If Not CheckPP0730() Then Exit Sub
                DisplayMsg("")
                ' ClntMsg is passed to the panel's Send and then used as the payload of the
                ' ServerCommandInfo sent below.
                PP0730.Send(ClntMsg)

            Case Else

        End Select

        ' put good calls in here

        Dim section As String = "03"
        Dim report As String = "01"


        ' Put all new ReportSelection lines here

        Select Case _ReportSelection
            ' These become the second and third arguments of ServerCommandInfo.
            Case "PP0730"
                section = "03"
                report = "01"
            Case Else

        End Select

        '=========================================================            
        '  Setup Comms for BSFTE Reports to transmit to the server
        '=========================================================            
        With _TaskInformation
            ' This task information goes to SetupComms and is then assigned to the proxy, so the
            ' command is built from it.
            .Task_App = "QCC"
            .Task_Module = "QJS"
            .Task_Task = "GENERAL"
        End With

        ' set up Host Cmmands/Options for QCC routines and submit the command
        _QStartup.SetupComms(_TaskInformation, "QSYSTEM", "JOBMENU")

        ' A failure while closing the progress display is ignored so the request still goes out.
        ' DoEvents lets pending window messages run first.
        Try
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

        'get the job number from the server
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING

        _SCB.ResetRecords()

        _IsSearching = True

        ' Removing before adding keeps exactly one subscription when Submit runs again. Otherwise
        ' ProcessReport would run once per earlier attachment for every reply.
        RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _MySocketProxy.SendCommand(New TELTANORDataStructures.ServerCommandInfo(_MySocketProxy.TaskInfo, section, report, "00", "Y", ClntMsg))  'Rev#25 Decosting.

        ' Keeps the form responsive while it waits for callbacks. Once Now minus Start reaches 120
        ' seconds, HandleTimeout clears _IsSearching and the loop ends after showing the message.
        Dim Start As DateTime = Now
        Dim Result As TimeSpan = Now - Start
        While _IsSearching
            Application.DoEvents()
            Result = Now - Start
            If Result.TotalSeconds >= 120.0 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        ' Spins only while _IsProcessing is True. ProcessReport clears it on the launch reply and
        ' on status 02 or 03, and HandleTimeout clears it.
        While _IsProcessing
            Application.DoEvents()
        End While

    End Sub

    ''' <summary>
    ''' Returns True unless the fiscal year text is not numeric. IsNumeric returns False for an
    ''' empty box, so a blank year also fails. The Focus call is wrapped so that a control unable to
    ''' take focus still lets the method return False.
    ''' </summary>
    Private Function CheckPP0730() As Boolean
        CheckPP0730 = True
        With PP0730
            If Not IsNumeric(.qtbFY.Text) Then
                DisplayMsg("Fiscal year missing")
                Try : .qtbFY.Focus() : Catch ex As Exception : End Try
                Return False
            End If
        End With

    End Function

    ''' <summary>
    ''' Detaches both handlers so a late reply no longer runs ProcessReport, then clears both flags,
    ''' which releases both of Submit's loops.
    ''' </summary>
    Private Sub HandleTimeout(sender As Object)
        Try : RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport : Catch ex As Exception : End Try
        Try : RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : Catch ex As Exception : End Try

        _IsSearching = False
        _IsProcessing = False 'just in case  
    End Sub

    ''' <summary>
    ''' Runs once for each reply piece. The handlers are removed only when the piece is exactly
    ''' "Done", so earlier pieces keep them attached. Every call clears _IsSearching, which ends
    ''' Submit's first loop.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If strInfo = "Done" Then
            Try : RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessReport : Catch ex As Exception : End Try
            Try : RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : Catch ex As Exception : End Try
        End If

        _IsSearching = False

        ' Command 01, option 01 clears _IsProcessing only for status 02 or 03. Status 00 or 01
        ' leaves it unchanged.
        Select Case MH.strCmd
            Case "01"

                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00", "01"

                            Case "02", "03"
                                _IsProcessing = False
                        End Select
                End Select

            Case "03"
                Select Case MH.strOption
                    Case "00"

                        ' In the launch reply, blank leading characters mean no job. For example,
                        ' "    " gives the error box, while "JOB1234567xyz" reports the job as
                        ' "JOB1234567" (its first 10 characters).
                        If BlankStringValue(Strings.Left(strInfo, 4)) Then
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

        flagC = 0
        c = 0

        checkE = 0
        bucketPreStart = False
        bucketStart = False
        flagB = 0

        'Rev#25 Decosting. Added the block below extracting a Job Script from strInfo.
        ' Here is a small DATA portion made of full JobScript. The length is defined by  tokens until the "Done"

        Dim i As Double
        Dim s As String
        Dim TotalLines As Double 'Rev#25 Added TotalLines to get a count of Job Script lines.

        ' Throws InvalidCastException if the sender is not a TELTANORSocketProxy. "MPE" data uses
        ' 72-character records, and anything else uses 128.
        If CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy).ServerDataType = "MPE" Then

            ' The line count rounds up so that a trailing partial record is kept. For example, 150
            ' characters give 2.08, so 3 lines, and the last Mid returns only the final 6
            ' characters.
            TotalLines = Math.Ceiling(strInfo.Length / 72) 'Rev#25 Added TotalLines to get a count of Job Script lines
            ' New lines fill the indices from intJobScriptEntries to intJobScriptEntries plus
            ' TotalLines minus 1. Preserve keeps the lines from earlier pieces of the same
            ' submission.
            ReDim Preserve holdJobScript(CInt(TotalLines) + intJobScriptEntries) 'Rev#25 Added ReDim Preserve
            For i = 1 To TotalLines
                s = getJobScriptLine(Mid(strInfo, 1 + (CInt(i) - 1) * 72, 72))

                frmJobScript.RichTextBox1.Text &= s
                holdJobScript(CInt(i - 1) + intJobScriptEntries) = s
            Next i
        Else ' IBM
            'ANOTHER Job Script Strange Thing. The number should be in  "1000s and 0999s formats" All right, must be only for JobScript. Why? so, I changed from (strInfo.Length / 80) to (strInfo.Length / 128)

            TotalLines = (strInfo.Length / 128)
            ' Adds one when the length is not a multiple of 128, so a trailing partial record is
            ' read. A length of 256 gives exactly 2 lines.
            If strInfo.Length Mod 128 <> 0 Then ' revision 30
                TotalLines = TotalLines + 1
            End If
            ReDim Preserve holdJobScript(CInt(TotalLines) + intJobScriptEntries)
            For i = 1 To TotalLines
                s = getJobScriptLine(Mid(strInfo, 1 + (CInt(i) - 1) * 128, 128))
                frmJobScript.RichTextBox1.Text &= s
                holdJobScript(CInt(i - 1) + intJobScriptEntries) = s
            Next i
        End If

        ' Moves the write offset past this piece so the next piece's lines follow these ones.
        intJobScriptEntries = intJobScriptEntries + CInt(TotalLines)

        'End of Rev#25 Decosting.

        'Printing out the report to the screen, text box  This was matter for Bulk Record Update BUT NOT NOT HERE!

        Dim Lines() As String

        ' Appends each piece of the reply after a "!" a second time, placed on new lines, after
        ' the record text added above.
        Lines = strInfo.Split("!"c)

        ' Skip(1) drops the text before the first "!", so a reply with no "!" adds nothing here.
        For Each lineitem As String In Lines.Skip(1)
            frmJobScript.RichTextBox1.Text &= Environment.NewLine & "!" & lineitem.Trim
        Next

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessReport


    End Sub

    ''' <summary>
    ''' Trims the record and prefixes a space. A record that is exactly "PACT" becomes " !PACT" with
    ''' no line break, so the next record continues on the same line. For example, "  ABC  " becomes
    ''' " ABC" followed by a newline.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String ''Rev#25 Decosting. Renamed from getline to getJobScriptLine.
        Dim holdStr As String = ""

        If s1.Trim = "PACT" Then
            holdStr &= " " & "!" & s1.Trim

        Else

            holdStr &= " " & s1.Trim & Environment.NewLine

        End If

        Return holdStr

    End Function


#Region "ToolStrip Buttons"
    ''' <summary>
    ''' Only the PP0730 selection has a panel to clear.
    ''' </summary>
    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click

        Select Case ReportSelection
            Case "PP0730"
                PP0730.ClearField()
        End Select

    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click

        Select Case ReportSelection
            Case "PP0730"
                SavePP0730()
        End Select

    End Sub

    ''' <summary>
    ''' Sends the fiscal year, the first character of each combo's text and the save ID, followed by
    ''' 97 Nothing entries, for 101 slots in all to match dataPP0730. Both combos need non-empty
    ''' text, because Substring(0, 1) on an empty string throws.
    ''' </summary>
    Public Sub SavePP0730()
        SaveData( _
        {PP0730.qtbFY.Text, _
           PP0730.qcblResyncFlag.Text.Substring(0, 1), _
           PP0730.qcbUseSaveFile.Text.Substring(0, 1), _
        PP0730.qtbSaveID.Text, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing})
    End Sub


    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click

        Select Case ReportSelection
            Case "PP0730"
                RetrievePP0730()
                Me.BringToFront()
        End Select

    End Sub

    ''' <summary>
    ''' Reads back only slots 0 to 3 in the order SavePP0730 wrote them. The combos are reselected
    ''' by SelectItemByString from the stored one-character values.
    ''' </summary>
    Private Sub RetrievePP0730()
        Dim data() As String = RetrieveData()
        With PP0730
            .qtbFY.Text = Trim(data(0))
            SelectItemByString(.qcblResyncFlag, Trim(data(1)), True, True, 0)
            SelectItemByString(.qcbUseSaveFile, Trim(data(2)), True, True, 0)
            .qtbSaveID.Text = Trim(data(3))
        End With
    End Sub
#End Region

#Region "Dropdown Menu"
    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click

        Select Case ReportSelection
            Case "PP0730"
                SavePP0730()
        End Select

    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click

        Select Case ReportSelection
            Case "PP0730"
                PP0730.ClearField()
        End Select

    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
#End Region

#Region "Close Button Form"

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub


#End Region

#Region "Job Script"
    ''' <summary>
    ''' Lines are joined with no separator because getJobScriptLine already ends each line with a
    ''' newline.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewJobScriptToolStripMenuItem.Click


        frmJobScript.RichText = Join(holdJobScript, "")

        frmJobScript.Show()
    End Sub

#End Region

#Region "New Form && Status Strip Functions"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Must run before any DisplayMsg call, since it creates the _SSManager that DisplayMsg uses.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.STANDARD, TELTANOREnumerations.DATA_FORM_MODE.EMPTY)
    End Sub

    ''' <summary>
    ''' True for an empty string or one made only of spaces, because RTrim leaves nothing to count.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then BlankStringValue = True
    End Function

    ''' <summary>
    ''' Pads both sides of the center text to spread the title over about 120 characters. For
    ''' example, the 31-character PP0730 title, the 14-character right text and a 35-character
    ''' center text give (120 - 80) \ 2 = 20 spaces on each side. When the total exceeds 120, the
    ''' count is negative, the loop never runs, and no padding is added.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim nBlanks As Long
        Dim strLeft As String = strTitle
        Dim strRight As String = "TELTANOR/OASIS"
        Dim strCenter As String = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)
        Dim nJustPrint As Long = (120 - (Len(strLeft) + Len(strRight) + Len(strCenter))) \ 2
        Dim strBlanks As String = ""
        For nBlanks = 1 To nJustPrint
            strBlanks = strBlanks & " "
        Next nBlanks
        Me.Text = strLeft & strBlanks & strCenter & strBlanks & strRight
    End Sub
#End Region

    ''' <summary>
    ''' Shared, so it goes through _PP0730form for the selection and the link node. For selections
    ''' other than "PP0730" nothing is stored or persisted.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case _PP0730form.ReportSelection
            Case "PP0730"
                dataPP0730 = x
                SaveUserPreset(_PP0730form.MyLinkNode.MasterFileID, dataPP0730)
        End Select
    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than "PP0730". RetrievePP0730 indexes the result
    ''' directly, so it relies on a stored preset being returned.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case _PP0730form.ReportSelection
            Case "PP0730"
                dataPP0730 = GetUserPreset(_PP0730form.MyLinkNode.MasterFileID) 'Rev#24 Cache
                Return dataPP0730
            Case Else
                Return Nothing
        End Select
    End Function

End Class
