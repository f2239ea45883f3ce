' Partial form that edits one server-side parameter record, identified by the user's district
' number and a fiscal year. Toolbar buttons and their matching menu items share handlers. Add,
' Change and Inspect all go through SetFormMode, which records the mode, shows it on the status
' strip and turns editing on or off. Save runs ValidateData and then sends the values from
' GetValues to the server. Delete sends the year of the loaded record. SetFormMode reaches
' _SSManager without a null check, so SetUpStatusStrips must run before any mode change.
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmPP0070SP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the saved window position and size, then keeps the window inside the screen working
    ''' area. Example: the working area is 0,0 to 1920x1040, the saved X is 1500 and the width is
    ''' 800. 1500+800=2300 is past 1920, so Left becomes 1920-800=1120. If a setting can't be
    ''' converted, the location falls back to (0,0), and the size keeps whatever the form already
    ''' had.
    ''' </summary>
    Private Sub LoadFormDimensions()

        ' Initialize quantities
        Dim screenWALeft As Integer = My.Computer.Screen.WorkingArea.Left
        Dim screenWATop As Integer = My.Computer.Screen.WorkingArea.Top
        Dim screenWARight As Integer = My.Computer.Screen.WorkingArea.Right
        Dim screenWABottom As Integer = My.Computer.Screen.WorkingArea.Bottom
        Dim screenWAWidth As Integer = My.Computer.Screen.WorkingArea.Width
        Dim screenWAHeight As Integer = My.Computer.Screen.WorkingArea.Height
        Dim formX As Integer
        Dim formY As Integer
        Dim formW As Integer
        Dim formH As Integer

        ' Location
        Try
            ' CType throws when a stored setting is not numeric, and control then goes to the
            ' Catch below.
            formX = CType(SettingsPP0070SPFormLocationX, Integer)
            formY = CType(SettingsPP0070SPFormLocationY, Integer)

            ' Only the left and top edges are checked here. The right and bottom edges are handled
            ' after the size is applied, because that check needs the final width and height.
            If formX < screenWALeft Then formX = screenWALeft
            If formY < screenWATop Then formY = screenWATop

            Me.Location = New System.Drawing.Point(formX, formY)
        Catch ex As Exception
            Me.Location = New Point(0, 0)
        End Try

        ' Size
        Try
            formW = CType(SettingsPP0070SPFormWidth, Integer)
            formH = CType(SettingsPP0070SPFormHeight, Integer)

            ' Capping the size at the working area means the shift below can move the form back to
            ' the left edge at most, never past it.
            If formW > screenWAWidth Then formW = screenWAWidth
            If formH > screenWAHeight Then formH = screenWAHeight

            Me.Width = formW
            Me.Height = formH
        Catch ex As Exception
            ' Keep default width and height
        End Try

        ' Make sure the form is in the screen working area
        Try
            ' Moves the form left, not narrower, when it runs past the right edge. The same
            ' applies to the bottom edge below.
            If (Me.Left + Me.Width) > screenWARight Then
                Me.Left = screenWARight - Me.Width
            End If

            If (Me.Top + Me.Height) > screenWABottom Then
                Me.Top = screenWABottom - Me.Height
            End If
        Catch ex As Exception
            ' May be MDI 
        End Try

        ' Set the minimum size of the form
        CoreRoutines.ValidateFormSizing(Me, 600, 676, 0, 0, -1, -1, -1, -1)
    End Sub

    ''' <summary>
    ''' Closes the form without saving. Each handler in this file is wired to both a toolbar button
    ''' and its menu item.
    ''' </summary>
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches to add mode and puts the cursor in the year box. Any focus failure is ignored so
    ''' that the mode change still stands.
    ''' </summary>
    Private Sub tsbAdd_Click(sender As Object, e As EventArgs) Handles tsmAdd.Click, tsbAdd.Click
        SetFormMode(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD)
        Try
            qtbFY.Focus()
            qtbFY.SelectAll()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the fields of the record currently shown so they can be edited.
    ''' </summary>
    Private Sub tsbChange_Click(sender As Object, e As EventArgs) Handles tsmChange.Click, tsbChange.Click
        SetFormMode(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.CHANGE)
    End Sub

    ''' <summary>
    ''' Does nothing unless a record has been loaded, meaning OriginalBFTESysParms.BfspDist is set.
    ''' </summary>
    Private Sub tsbDelete_Click(sender As Object, e As EventArgs) Handles tsmDelete.Click, tsbDelete.Click
        If OriginalBFTESysParms.BfspDist IsNot Nothing Then
            Dim DeleteParms As New GlobalServerCalls.BFTESystemParmsDeleteParms
            DeleteParms.DiNo = TELTANORClass.UserDiNo
            ' The year sent is the loaded record's, not the FY box's, which stays editable in
            ' inspect mode.
            DeleteParms.FY = GetLoadedYear()

            ' If the server call returns False, the method stops here, and both the mode and the
            ' screen values stay as they were.
            If GlobalServerCalls.DeleteBFTESystemParms(EntryPoint._MySocketProxy, DeleteParms) Then
                ' A Yes result clears the fields. Any other answer leaves them on screen. Either
                ' way the form goes back to inspect mode.
                If MessageBox.Show("Delete succeeded", "Delete BFTE System Parms", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Clear the values on this screen", "Leave the values", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft) = DialogResult.Yes Then
                    ClearFields()
                End If
                SetFormMode(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECT)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Locks the data fields and enables Add, Change and Delete again. Nothing is reloaded, so
    ''' unsaved edits stay visible.
    ''' </summary>
    Private Sub tsbInspect_Click(sender As Object, e As EventArgs) Handles tsmInspect.Click, tsbInspect.Click
        SetFormMode(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECT)
    End Sub

    ''' <summary>
    ''' Loads the record for the year typed in the year box. It refuses to run on a blank year,
    ''' reports this on the status strip and puts the cursor back in the box.
    ''' </summary>
    Private Sub tsbLoadFromYear_Click(sender As Object, e As EventArgs) Handles tsbLoadFromYear.Click, tsmLoadFromYear.Click
        Dim strFY As String
        strFY = FormatNumericTextBox(qtbFY, 0)
        If strFY.Trim = "" Then
            DisplayMsg("Please enter the year")
            qtbFY.Focus()
            Exit Sub
        End If

        RetrieveBFTESysParms(strFY)
    End Sub

    ''' <summary>
    ''' After a successful save, the form switches to inspect mode and reloads the same year, so the
    ''' screen shows what the server now holds. On failure it stays in the current mode with the
    ''' entries intact.
    ''' </summary>
    Private Sub tsbSaveAndStay_Click(sender As Object, e As EventArgs) Handles tsmSaveAndStay.Click, tsbSaveAndStay.Click
        If Save() Then
            SetFormMode(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECT)
            Dim strFY As String = qtbFY.Text
            RetrieveBFTESysParms(strFY)
        End If
    End Sub

    ''' <summary>
    ''' Closes only when Save succeeds. A validation or server failure keeps the form open.
    ''' </summary>
    Private Sub tsbSaveAndReturn_Click(sender As Object, e As EventArgs) Handles tsmSaveAndReturn.Click, tsbSaveAndReturn.Click
        If Save() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clears the values but leaves the mode as it is.
    ''' </summary>
    Private Sub tsbClear_Click(sender As Object, e As EventArgs) Handles tsbClear.Click, tsmClear.Click
        ClearFields()
    End Sub

    ''' <summary>
    ''' Prints the current screen through the shared form printer.
    ''' </summary>
    Private Sub tsbPrintScreen_Click(sender As Object, e As EventArgs) Handles tsbPrintScreen.Click, tsmPrintScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Loads each menu item's icon from the shared icon set. Each toolbar button then reuses its
    ''' menu item's Image object.
    ''' </summary>
    Private Sub SetupIcons()

        ' Toolstrip menu button images
        tsmAdd.Image = TELTANORGlobal.GetTELTANORIcon("icoADD224").ToBitmap()
        tsmChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap()
        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXIT124").ToBitmap()
        tsmDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap()
        tsmInspect.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap()
        tsmSaveAndReturn.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsmSaveAndStay.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsmClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap()
        tsmLoadFromYear.Image = TELTANORGlobal.GetTELTANORIcon("icoPROCESS24").ToBitmap()

        ' Toolstrip buttons images
        tsbAdd.Image = tsmAdd.Image
        tsbChange.Image = tsmChange.Image
        tsbClose.Image = tsmClose.Image
        tsbDelete.Image = tsmDelete.Image
        tsbInspect.Image = tsmInspect.Image
        tsbSaveAndReturn.Image = tsmSaveAndReturn.Image
        tsbSaveAndStay.Image = tsmSaveAndStay.Image
        tsbPrintScreen.Image = tsmPrintScreen.Image
        tsbClear.Image = tsmClear.Image
        tsbLoadFromYear.Image = tsmLoadFromYear.Image


        ' Toolstrip buttons' tooltip texts
        tsbAdd.ToolTipText = tsmAdd.Text & " [" & tsmAdd.ShortcutKeyDisplayString & "]"
        tsbChange.ToolTipText = tsmChange.Text & " [" & tsmChange.ShortcutKeyDisplayString & "]"
        tsbClose.ToolTipText = tsmClose.Text & " [" & tsmClose.ShortcutKeyDisplayString & "]"
        tsbDelete.ToolTipText = tsmDelete.Text & " [" & tsmDelete.ShortcutKeyDisplayString & "]"
        tsbInspect.ToolTipText = tsmInspect.Text & " [" & tsmInspect.ShortcutKeyDisplayString & "]"
        tsbSaveAndReturn.ToolTipText = tsmSaveAndReturn.Text & " [" & tsmSaveAndReturn.ShortcutKeyDisplayString & "]"
        tsbSaveAndStay.ToolTipText = tsmSaveAndStay.Text & " [" & tsmSaveAndStay.ShortcutKeyDisplayString & "]"
        tsbPrintScreen.ToolTipText = tsmPrintScreen.Text & " [" & tsmPrintScreen.ShortcutKeyDisplayString & "]"
        tsbClear.ToolTipText = tsmClear.Text & " [" & tsmClear.ShortcutKeyDisplayString & "]"
        tsbLoadFromYear.ToolTipText = tsmLoadFromYear.Text & " [" & tsmLoadFromYear.ShortcutKeyDisplayString & "]"




    End Sub

    ''' <summary>
    ''' Registers the tagged required controls with the highlighter, then turns highlighting on or
    ''' off according to the user setting. The array passed in is Nothing when no control qualifies.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim arrControls() As Windows.Forms.Control = GetRequiredControls()
        RequiredFieldsHighlighter.RegisterForm(Me, arrControls)

        ' _PinkON keeps the setting's value so the rest of the class can tell whether highlighting
        ' is on.
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON = True Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)

        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)

        End If
    End Sub

    ''' <summary>
    ''' Collects required controls. A control qualifies when its Tag is a string equal to "R" after
    ''' trimming, it is not a TELTANORLabel, and it is visible at the time of the call.
    ''' </summary>
    Private Function GetRequiredControls() As Windows.Forms.Control()
        Dim RequiredControls() As Windows.Forms.Control = Nothing
        Dim intArrayCount As Integer = 0

        Dim ctlWk As Windows.Forms.Control
        ' Only controls placed directly on the form are scanned. Controls inside panels or group
        ' boxes are not visited.
        For Each ctlWk In Me.Controls
            If ctlWk.Tag IsNot Nothing AndAlso ctlWk.GetType IsNot GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) AndAlso ctlWk.Visible Then
                If ctlWk.Tag.GetType Is GetType(String) AndAlso Trim(CType(ctlWk.Tag, String)) = "R" Then
                    ' The array grows by one slot for each match, so it stays Nothing when no
                    ' control matches.
                    ReDim Preserve RequiredControls(intArrayCount)
                    RequiredControls(intArrayCount) = ctlWk
                    intArrayCount = intArrayCount + 1
                End If
            End If
        Next ctlWk

        Return RequiredControls
    End Function


    ''' <summary>
    ''' Selects all text when one of the four text boxes is entered, so typing replaces the old
    ''' value.
    ''' </summary>
    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles qtbFY.Enter, qtbNextID.Enter, qtbFieldHeading.Enter, qtbFieldPrompt.Enter
        Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If qtb IsNot Nothing Then
            qtb.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Resets every flag, the mnemonic list, the next ID and the heading and prompt texts. The year
    ''' box is not cleared, so a following load or save still has a year.
    ''' </summary>
    Private Sub ClearFields()

        UcFieldMnemonics1.ClearField()
        qchkFlagRfu1.Checked = False
        qchkFlagRfu2.Checked = False
        qchkFlagRfu3.Checked = False
        qchkFlagRfu4.Checked = False
        qchkFlagRfu5.Checked = False
        qchkFlagRfu6.Checked = False
        qchkFlagRfu7.Checked = False
        qchkFlagRfu8.Checked = False
        qchkFlagRfu9.Checked = False
        qchkFlagRfu10.Checked = False
        qchkFlagRfu11.Checked = False
        qchkFlagRfu12.Checked = False
        qchkQuestionPreset.Checked = False
        qchkLockPos.Checked = False
        qchkRequireDesc.Checked = False
        qchkManufactureFte.Checked = False
        qchkUseFteAdj.Checked = False
        qchkEnforceBfte.Checked = False
        qchkCtlReqRange.Checked = False
        qchkFlagRfu11.Checked = False
        qchkControlsRequireSchedule.Checked = False
        qchkResetPP02PO.Checked = False
        qchkResetPP0020.Checked = False
        qchkResetSync.Checked = False
        qtbNextID.Clear()

        qtbFieldHeading.Clear()
        qtbFieldPrompt.Clear()

    End Sub

    ''' <summary>
    ''' Shows a message on the status strip. DoEvents lets the strip repaint before any slow server
    ''' call that follows. Nothing happens if the status strip has not been set up.
    ''' </summary>
    Friend Sub DisplayMsg(msg As String)
        If _SSManager IsNot Nothing Then
            _SSManager.setStatusMessage(msg)
            Application.DoEvents()
        End If

    End Sub

    ''' <summary>
    ''' Puts the text for the mode into the status strip's data access panel, if that panel exists.
    ''' </summary>
    Friend Sub DisplayMode(theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        If _SSManager IsNot Nothing Then
            If _SSManager.DataAccessModePanel IsNot Nothing Then _SSManager.DataAccessModePanel.Text = ModeString(theMode)
        End If
    End Sub

    ''' <summary>
    ''' Validate the entered information
    ''' </summary>
    Private Function ValidateData() As Boolean

        ' Initialize quantities
        Dim strFY As String

        ' Check for entries

        ' Fiscal year must be entered
        strFY = FormatNumericTextBox(qtbFY, 0)
        ' The checks run in a fixed order, and the first failure reports its message and returns
        ' False. The order is year, at least one mnemonic, all mnemonics defined, then next ID.
        If Not IsNumeric(Trim(strFY)) Then
            DisplayMsg("The Fiscal year must be entered")
            qtbFY.Focus()
            Return False
        End If

        ' acctclass link values must be entered
        If UcFieldMnemonics1.GetValuesAsString.Trim = "" Then
            DisplayMsg("At least one acctclass field linkage value must be entered")
            Return False

        End If

        ' The acctclass link values entered are valid
        Dim arrBadMnemonics(0) As String
        ' AllValid fills arrBadMnemonics with the names it rejects. The array is declared with one
        ' slot so a non-empty array is passed in.
        If Not UcFieldMnemonics1.AllValid(arrBadMnemonics) Then
            Dim strBuilder As New System.Text.StringBuilder(16)

            ' Joins the bad names. For example, "AB" and "CD" give "AB, CD, ". TrimEnd removes the
            ' trailing space and then the comma, leaving "AB, CD".
            For Each str As String In arrBadMnemonics
                strBuilder.Append(str & ", ")
            Next str

            ' display the bad mnemonics
            DisplayMsg("Undefined field mnemonic: " & strBuilder.ToString.TrimEnd().TrimEnd(","c))
            Return False

        End If


        ' Next ID must be entered
        Dim strNextID As String = FormatNumericTextBox(qtbNextID, 8)
        ' The next ID is formatted with an argument of 8, while the year uses 0. Either way, the
        ' trimmed result must pass IsNumeric.
        If Not IsNumeric(Trim(strNextID)) Then
            DisplayMsg("The Next ID must be entered")
            qtbNextID.Focus()
            Return False
        End If


        ' Clears any earlier error message once every check passes.
        DisplayMsg("")
        Return True

    End Function

    ''' <summary>
    ''' The toolbar icons, window size and status strip are set by other members of the class, not
    ''' in this constructor.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Creates the status strip manager that DisplayMsg, DisplayMode and SetFormMode rely on, and
    ''' starts it in inspect mode.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Standard, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECT)
        DisplayMode(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECT)


    End Sub

    ''' <summary>
    ''' True when the value is Nothing, empty or only trailing spaces. RTrim removes spaces only, so
    ''' "  " gives True while " a" gives False.
    ''' </summary>
    Friend Function BlankStringValue(strValue As String) As Boolean
        Dim boolBlanks As Boolean = False
        If Len(RTrim(strValue)) < 1 Then boolBlanks = True
        Return boolBlanks
    End Function

    ''' <summary>
    ''' Pads the caption toward a total of 120 characters, with equal gaps between the parts. The
    ''' parts are placed in the order title, year/district text, then the fixed middle text.
    ''' </summary>
    Friend Sub SetFormTitle(strTitle As String)

        ' Calculate the length of the form title
        ' Figure out how many spaces are between the form
        ' title and the system information that we want 
        ' at the upper right of the screen
        '
        Dim lngTotalChars As Long
        Dim lngSpace As Long
        Dim lngCount As Long
        Dim strMidSpace As String = ""
        Dim strLeft As String = strTitle
        Dim strMiddle As String = "TELTANOR/OASIS"
        Dim strRight As String = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo &
                                 " - " & RTrim(TELTANORClass.UserDiName)

        lngTotalChars = Len(strLeft) + Len(strMiddle) + Len(strRight)

        ' Example: lengths 30+14+46=90 give (120-90)\2=15 spaces per gap, for 120 in all. A total
        ' of 91 gives 14 per gap and 119 in all. At 120 or more the count is zero or negative, the
        ' loop does not run, and the parts touch.
        lngSpace = (120 - lngTotalChars) \ 2

        For lngCount = 1 To lngSpace
            strMidSpace = strMidSpace & " "
        Next lngCount

        Me.Text = strLeft & strMidSpace & strRight & strMidSpace & strMiddle

    End Sub


    ''' <summary>
    ''' ADD and CHANGE both unlock every field and enable the save actions. They differ only in that
    ''' Load From Year stays visible in ADD and is hidden in CHANGE. Each toolbar button and its
    ''' menu item are always set together.
    ''' </summary>
    Private Sub SetFormMode(theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        _mode = theMode
        ' This line throws if SetUpStatusStrips has not created _SSManager yet.
        _SSManager.DataAccessMode = theMode
        DisplayMode(theMode)

        Select Case theMode

            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndStay.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbAdd.Enabled = False
                tsmAdd.Enabled = False
                tsbChange.Enabled = False
                tsmChange.Enabled = False
                tsbDelete.Enabled = False
                tsmDelete.Enabled = False
                tsbInspect.Enabled = True
                tsmInspect.Enabled = True
                tsbLoadFromYear.Visible = True
                tsmLoadFromYear.Visible = True
                UcFieldMnemonics1.Enabled = True

                qchkFlagRfu12.Editable() = True
                qchkFlagRfu3.Editable() = True
                qchkFlagRfu2.Editable() = True
                qchkFlagRfu1.Editable() = True
                qchkQuestionPreset.Editable() = True
                qchkLockPos.Editable() = True
                qchkRequireDesc.Editable() = True
                qchkManufactureFte.Editable() = True
                qchkUseFteAdj.Editable() = True
                qchkEnforceBfte.Editable() = True
                qchkCtlReqRange.Editable() = True
                qchkFlagRfu11.Editable() = True
                qchkControlsRequireSchedule.Editable() = True
                qchkResetPP02PO.Editable = True
                qchkResetPP0020.Editable = True
                qchkResetSync.Editable = True
                qchkFlagRfu10.Editable() = True
                qchkFlagRfu9.Editable() = True
                qchkFlagRfu8.Editable() = True
                qchkFlagRfu7.Editable() = True
                qchkFlagRfu6.Editable() = True
                qchkFlagRfu5.Editable() = True
                qchkFlagRfu4.Editable() = True

                qtbFY.Editable() = True
                qtbNextID.Editable() = True

                qtbFieldHeading.Editable() = True
                qtbFieldPrompt.Editable() = True


            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.CHANGE
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndStay.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbAdd.Enabled = False
                tsmAdd.Enabled = False
                tsbChange.Enabled = False
                tsmChange.Enabled = False
                tsbDelete.Enabled = False
                tsmDelete.Enabled = False
                tsbInspect.Enabled = True
                tsmInspect.Enabled = True
                tsbLoadFromYear.Visible = False
                tsmLoadFromYear.Visible = False
                UcFieldMnemonics1.Enabled = True

                qchkFlagRfu12.Editable() = True
                qchkFlagRfu3.Editable() = True
                qchkFlagRfu2.Editable() = True
                qchkFlagRfu1.Editable() = True
                qchkQuestionPreset.Editable() = True
                qchkLockPos.Editable() = True
                qchkRequireDesc.Editable() = True
                qchkManufactureFte.Editable() = True
                qchkUseFteAdj.Editable() = True
                qchkEnforceBfte.Editable() = True
                qchkCtlReqRange.Editable() = True
                qchkFlagRfu11.Editable() = True
                qchkControlsRequireSchedule.Editable() = True
                qchkResetPP02PO.Editable() = True
                qchkResetPP0020.Editable() = True
                qchkResetSync.Editable() = True
                qchkFlagRfu10.Editable() = True
                qchkFlagRfu9.Editable() = True
                qchkFlagRfu8.Editable() = True
                qchkFlagRfu7.Editable() = True
                qchkFlagRfu6.Editable() = True
                qchkFlagRfu5.Editable() = True
                qchkFlagRfu4.Editable() = True

                qtbFY.Editable() = True
                qtbNextID.Editable() = True

                qtbFieldHeading.Editable() = True
                qtbFieldPrompt.Editable() = True

            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.INSPECT
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbAdd.Enabled = True
                tsmAdd.Enabled = True
                tsbChange.Enabled = True
                tsmChange.Enabled = True
                tsbDelete.Enabled = True
                tsmDelete.Enabled = True
                tsbInspect.Enabled = False
                tsmInspect.Enabled = False
                tsbLoadFromYear.Visible = True
                tsmLoadFromYear.Visible = True
                UcFieldMnemonics1.Enabled = False
                qchkFlagRfu12.Editable() = False
                qchkFlagRfu3.Editable() = False
                qchkFlagRfu2.Editable() = False
                qchkFlagRfu1.Editable() = False
                qchkQuestionPreset.Editable() = False
                qchkLockPos.Editable() = False
                qchkRequireDesc.Editable() = False
                qchkManufactureFte.Editable() = False
                qchkUseFteAdj.Editable() = False
                qchkEnforceBfte.Editable() = False
                qchkCtlReqRange.Editable() = False
                qchkFlagRfu11.Editable() = False
                qchkControlsRequireSchedule.Editable() = False
                qchkResetPP02PO.Editable = False
                qchkResetPP0020.Editable = False
                qchkResetSync.Editable = False
                qchkFlagRfu10.Editable() = False
                qchkFlagRfu9.Editable() = False
                qchkFlagRfu8.Editable() = False
                qchkFlagRfu7.Editable() = False
                qchkFlagRfu6.Editable() = False
                qchkFlagRfu5.Editable() = False
                qchkFlagRfu4.Editable() = False
                ' The year stays editable in inspect mode so that another year can be typed and
                ' loaded while the other fields stay locked.
                qtbFY.Editable() = True
                qtbNextID.Editable() = False

                qtbFieldHeading.Editable() = False
                qtbFieldPrompt.Editable() = False

        End Select

    End Sub

    ''' <summary>
    ''' Save the parameters of the BFTE System Data Form
    ''' </summary>
    Private Function Save() As Boolean

        ' Check for entry errors
        If Not ValidateData() Then Return False

        ''''''''''''''''''''''''''''''''''''''''''''
        'Doing the update on the server side
        Dim TempUpdateParms As TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS = New TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS("")
        ' The update is keyed by the user's district number and the raw text of the year box.
        ' GetValues builds the record from the controls.
        Dim UpdateParms As New GlobalServerCalls.BFTESystemParmsUpdateParms
        UpdateParms.DiNo = TELTANORClass.UserDiNo
        UpdateParms.FY = qtbFY.Text
        UpdateParms.BFTESysParms = GetValues()

        ' The server's result becomes the return value. A validation failure returns False
        ' earlier, without any server call.
        Return GlobalServerCalls.UpdateBFTESystemParms(EntryPoint._MySocketProxy, UpdateParms)

    End Function


End Class
