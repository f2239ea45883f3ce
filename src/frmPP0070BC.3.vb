' Backs a data-entry form for a control header: it mirrors menu icons and shortcut hints onto
' toolbar buttons, registers the required input controls with a highlighter, and clears or checks
' the entered values. The status strip manager in _SSManager carries every message and mode
' display, so SetUpStatusStrips must run before DisplayMsg or DisplayMode can show anything.
' ValidateData reads _SystemParms, the account mask and the salary schedule grid, and sends each
' schedule range to a server call through ValidateRange. ValidateCtrlTrans adds the saved
' transaction history from CalculateTransHistory to the budgeted amounts in the effective grid,
' and flags a negative projected total. SetFormTitle and BlankStringValue are small text helpers
' used by the rest of the form.
Imports System.Text
Imports QSSSystem.ServiceLayer.ClientServices
Imports QSSSystem.ServiceLayer.ServiceCalls
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class frmPP0070BC
    Inherits System.Windows.Forms.Form

    Private _SSdic As New Dictionary(Of String, SalarySchedule)
    Private _Rangedic As New Dictionary(Of String, D_PC_RANGE_DEF)
    ''' <summary>
    ''' Current data form mode; it starts at None, the same mode SetUpStatusStrips first shows.
    ''' </summary>
    Private _mode As DATA_FORM_MODE = DATA_FORM_MODE.None

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each menu item gets its icon from the global icon set, and its toolbar twin then reuses that
    ''' same Image object, so the menu assignments must come before the button assignments.
    ''' </summary>
    Private Sub SetupIcons()
        tsmAdd.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap()
        tsmChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap()
        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXIT124").ToBitmap()
        tsmDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap()
        tsmInspect.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap()
        tsmAddTransactions.Image = TELTANORGlobal.GetTELTANORIcon("icoADDROW24").ToBitmap()
        tsmSaveAndReturn.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsmClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap()
        tsmLoadFromYear.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap()

        tsmFTESummary.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH324").ToBitmap()
        tsmRefreshTree.Image = TELTANORGlobal.GetTELTANORIcon("icoREFRESH24").ToBitmap()
        tsmShowGrid.Image = TELTANORGlobal.GetTELTANORIcon("icoGRID24").ToBitmap()
        tsmShowTree.Image = TELTANORGlobal.GetTELTANORIcon("icoTREEVIEW24").ToBitmap()
        tsmExpandTree.Image = TELTANORGlobal.GetTELTANORIcon("icoEXPANDBRANCHES24").ToBitmap()
        tsmCollapseTree.Image = TELTANORGlobal.GetTELTANORIcon("icoCOLLAPSEBRANCHES24").ToBitmap()
        tsmGO.Image = TELTANORGlobal.GetTELTANORIcon("icoGRIDOUTPUT24").ToBitmap()

        tsbAdd.Image = tsmAdd.Image
        tsbChange.Image = tsmChange.Image
        tsbClose.Image = tsmClose.Image
        tsbDelete.Image = tsmDelete.Image
        tsbInspect.Image = tsmInspect.Image
        tsbAddTransactions.Image = tsmAddTransactions.Image
        tsbSaveAndReturn.Image = tsmSaveAndReturn.Image
        tsbPrintScreen.Image = tsmPrintScreen.Image
        tsbClear.Image = tsmClear.Image
        tsbLoadFromYear.Image = tsmLoadFromYear.Image

        tsbFTESummary.Image = tsmFTESummary.Image
        tsbRefreshTree.Image = tsmRefreshTree.Image
        tsbShowGrid.Image = tsmShowGrid.Image
        tsbShowTree.Image = tsmShowTree.Image
        tsbExpandTree.Image = tsmExpandTree.Image
        tsbCollapseTree.Image = tsmCollapseTree.Image
        tsbGO.Image = tsmGO.Image

        ' Tooltips join the menu text and shortcut display, e.g. text "Add" with shortcut "F2"
        ' gives "Add [F2]"; a menu item with no shortcut string yields "Add []".
        tsbAdd.ToolTipText = tsmAdd.Text + " [" + tsmAdd.ShortcutKeyDisplayString + "]"
        tsbChange.ToolTipText = tsmChange.Text + " [" + tsmChange.ShortcutKeyDisplayString + "]"
        tsbClose.ToolTipText = tsmClose.Text + " [" + tsmClose.ShortcutKeyDisplayString + "]"
        tsbDelete.ToolTipText = tsmDelete.Text + " [" + tsmDelete.ShortcutKeyDisplayString + "]"
        tsbInspect.ToolTipText = tsmInspect.Text + " [" + tsmInspect.ShortcutKeyDisplayString + "]"
        tsbAddTransactions.ToolTipText = tsmAddTransactions.Text + " [" + tsmAddTransactions.ShortcutKeyDisplayString + "]"
        tsbSaveAndReturn.ToolTipText = tsmSaveAndReturn.Text + " [" + tsmSaveAndReturn.ShortcutKeyDisplayString + "]"
        tsbPrintScreen.ToolTipText = tsmPrintScreen.Text + " [" + tsmPrintScreen.ShortcutKeyDisplayString + "]"
        tsbClear.ToolTipText = tsmClear.Text + " [" + tsmClear.ShortcutKeyDisplayString + "]"
        tsbLoadFromYear.ToolTipText = tsmLoadFromYear.Text + " [" + tsmLoadFromYear.ShortcutKeyDisplayString + "]"

        tsbFTESummary.ToolTipText = tsmFTESummary.Text + " [" + tsmFTESummary.ShortcutKeyDisplayString + "]"
        tsbRefreshTree.ToolTipText = tsmRefreshTree.Text + " [" + tsmRefreshTree.ShortcutKeyDisplayString + "]"
        tsbShowGrid.ToolTipText = tsmShowGrid.Text + " [" + tsmShowGrid.ShortcutKeyDisplayString + "]"
        tsbShowTree.ToolTipText = tsmShowTree.Text + " [" + tsmShowTree.ShortcutKeyDisplayString + "]"
        tsbExpandTree.ToolTipText = tsmExpandTree.Text + " [" + tsmExpandTree.ShortcutKeyDisplayString + "]"
        tsbCollapseTree.ToolTipText = tsmCollapseTree.Text + " [" + tsmCollapseTree.ShortcutKeyDisplayString + "]"
        tsbGO.ToolTipText = tsmGO.Text + " [" + tsmGO.ShortcutKeyDisplayString + "]"

        ' The two save commands are set up through SetupMenuAndButton with an icon name instead of
        ' being mirrored by hand like the ones above.
        SetupMenuAndButton(Me.tsmSaveAndStay, Me.tsbSaveAndStay, "icoSAVEALL24", "", Nothing)
        SetupMenuAndButton(Me.tsmSaveTransactions, Me.tsbSaveTransactions, "icoFLOPPYGRID124", "", Nothing)
    End Sub

    ''' <summary>
    ''' Registers the required controls first, then shows or hides the highlight according to the
    ''' global auto-highlight setting kept in _PinkON.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim CTLs As Control() = GetRequiredControls()

        Call RequiredFieldsHighlighter.RegisterForm(Me, CTLs)

        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields

        If _PinkON Then
            Call RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            Call RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Scans only the form's direct child controls, not controls nested inside containers. A
    ''' control counts when it is visible, is not exactly a TELTANORLabel, and has a String tag
    ''' equal to "R" after trimming. Returns Nothing, not an empty array, when none qualify.
    ''' </summary>
    Private Function GetRequiredControls() As Control()
        Dim RequiredControls() As Control = Nothing
        Dim i As Integer = 0

        For Each CTL As Control In Me.Controls
            If CTL.Tag IsNot Nothing AndAlso CTL.GetType IsNot GetType(TELTANORLabel) AndAlso CTL.Visible AndAlso CTL.Tag.GetType Is GetType(String) Then
                If Trim(CTL.Tag) = "R" Then
                    ' The array grows one slot per match, so index i always equals the count found
                    ' so far.
                    ReDim Preserve RequiredControls(i)
                    RequiredControls(i) = CTL
                    i = i + 1
                End If
            End If
        Next CTL

        Return RequiredControls
    End Function

    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole value; senders that are not
    ''' TELTANORTextBox are ignored.
    ''' </summary>
    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles qtbFY.Enter, qtbFundProgram.Enter, qtbControlType.Enter, qtbDesc.Enter
        Dim TB As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If TB Is Nothing Then Exit Sub

        TB.SelectAll()
    End Sub

    Private Sub ClearFields()
        ' Resets the account mask to one question mark per account class position, e.g. a length
        ' of 4 gives "????".
        qac1.ClipText = New String("?"c, qac1.CurrGLDSYSDistrict.AcctclassLen)

        qchkAllowFTEOverages.Checked = False
        Call qtbControlType.Clear()

        Call qtbDesc.Clear()
        Call qtbRFU1.Clear()
        Call qtbRFU2.Clear()
        Call qtbRFU3.Clear()
        Call qtbRFU4.Clear()
        Call qtbRFU5.Clear()
        Call qtbRFU6.Clear()
        Call qtbFundProgram.Clear()
    End Sub

    ''' <summary>
    ''' Messages are silently dropped until the status strip manager exists; DoEvents lets the new
    ''' text paint before slower work continues.
    ''' </summary>
    Friend Sub DisplayMsg(ByVal msg As String)
        If Not _SSManager Is Nothing Then
            Call _SSManager.setStatusMessage(msg)
            Call Application.DoEvents()
        End If
    End Sub

    Friend Sub DisplayMode(ByVal themode As DATA_FORM_MODE)
        If Not _SSManager Is Nothing _
        AndAlso Not _SSManager.DataAccessModePanel Is Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(themode)
        End If
    End Sub

    ''' <summary>
    ''' Returns False at once while the form is closing, so no messages appear during shutdown.
    ''' </summary>
    Private Function ValidateData() As Boolean
        If _FormIsClosing Then Return False

        ' Commits any pending cell edit so the grid values read later are current.
        qgEffective.EndEdit()

        Call DisplayMsg("Validating Data ...")

        ' Deleting needs only a loaded header with a nonzero id, numeric ID text, and a status
        ' other than "D"; every save check below is skipped.
        If _Deleting Then
            If (_OriginalBFTE_CTL_HDR.BfchIdNo = 0) OrElse Not IsNumeric(qtbID.Text) Then
                Call DisplayMsg("Nothing to delete")
                Return False
            End If

            If qtbStatus.Text = "D" Then
                Call DisplayMsg("This control header has already been deleted")
                Return False
            Else
                Return True
            End If
        End If

        Dim fy As String = FormatNumericTextBox(qtbFY, 0)

        If Not IsNumeric(fy) Then
            Call DisplayMsg("fiscal year is required")
            Return False
        End If

        ' Element 0 of _SystemParms supplies the schedule and range switches used further down.
        If _SystemParms Is Nothing OrElse _SystemParms.Length = 0 Then
            Call DisplayMsg("a System Parms record must exist for District " + UserDiNo + " year " + fy)
            Return False
        End If

        ' Appending a space before Trim turns a Nothing ClipText into "" instead of failing, e.g.
        ' with length 6 the mask "12??" is too short.
        Dim accountclass As String = (qac1.ClipText + " ").Trim
        Dim acclen As Integer = qac1.CurrAccountClassLength

        If accountclass.Length < acclen Then
            Call DisplayMsg("the account mask must contain " + acclen.ToString + " alpha-numeric characters or question marks")
            Return False
        End If

        ' InStr returns 0 for any character outside the list, so lowercase letters, spaces and
        ' punctuation all fail.
        For i As Integer = 0 To accountclass.Length - 1
            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789?", accountclass.Substring(i, 1)) = 0 Then
                Call DisplayMsg("the account mask can contain only alpha-numeric characters or question marks")
                Return False
            End If
        Next i

        ' Removing every zero leaves "" only for an all-zero mask: "0000" fails, while "00?0"
        ' passes.
        If Trim(Replace(accountclass, "0", "")) = "" Then
            Call DisplayMsg("the account mask cannot contain only zeros")
            Return False
        End If


        ' Salary schedule rows are only checked when the system parms require a schedule.
        If HPYesNoToBoolean(_SystemParms(0).BfspCtlReqSchedule) Then

            Dim validate As New StringBuilder(500)

            Dim hasSS As Boolean
            For Each row As DataGridViewRow In qgSS.Rows
                If row.Cells(0).Value IsNot Nothing Then
                    ' The first two characters of column 0 are taken as the schedule code, and the
                    ' row counts only when they are numeric.
                    Dim ss As String = Mid(Format(row.Cells(0).Value.ToString, ""), 1, 2)
                    If IsNumeric(ss) Then
                        hasSS = True
                        'we have a ss so do the edits if any
                        If HPYesNoToBoolean(_SystemParms(0).BfspCtlReqRange) Then
                            Try
                                'Check range
                                Dim beginrange As String = Trim(row.Cells(2).Value.ToString)
                                Dim endrange As String = Trim(row.Cells(3).Value.ToString)

                                ' A blank range stops validation at the first such row.
                                If beginrange = "" OrElse endrange = "" Then
                                    Call DisplayMsg("a range is required in row " & (row.Index + 1).ToString)
                                    Return False
                                End If

                                Dim errormsg As String = ""
                                ' Server rejections are instead gathered one line per row, so
                                ' every failing row is shown together after the loop.
                                If Not ValidateRange(fy, accountclass, ss, beginrange, endrange, errormsg) Then
                                    validate.AppendLine("row " & (row.Index + 1).ToString & ":" & errormsg)
                                End If
                            Catch ex As Exception
                                Call DisplayMsg("the range in row " & (row.Index + 1).ToString & " could not be validated: " & ex.Message)
                                Return False

                            End Try
                        End If

                    End If
                End If
            Next


            ' A grid with no numeric schedule code fails even when no range checks ran.
            If Not hasSS Then
                Call DisplayMsg("At least one salary schedule must be selected")
                Return False
            End If

            If validate.ToString <> "" Then
                Call MessageBox.Show(validate.ToString, "Validate Data", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft)
                Return False
            End If
        End If

        Call System.Windows.Forms.Application.DoEvents()

        Return True
    End Function

    ''' <summary>
    ''' Sends one schedule range to the server with mode "E" in enhanced mode and "P" otherwise.
    ''' ErrorMsg is only written on failure, so the caller should pass it in empty.
    ''' </summary>
    Private Function ValidateRange(fy As String, accountclass As String, ss As String, rangebegin As String, rangeend As String, ByRef ErrorMsg As String) As Boolean

        Dim parms As New GlobalServerCalls.ValidateBFTEControlHeaderParms
        With parms
            .DiNo = UserDiNo
            .FY = fy
            .Acctclass = accountclass
            .SalarySchedule = ss
            .BeginRange = rangebegin
            .EndRange = rangeend
            If _PostctlUsersec.EnhancedMode Then
                .PositionControlMode = "E"
            Else
                .PositionControlMode = "P"
            End If
        End With

        Dim result As GlobalServerCalls.ValidateBFTEControlHeaderResult = GlobalServerCalls.ValidateBFTEControlHeader(EntryPoint._MySocketProxy, parms)

        If result.IsValid = False Then
            ErrorMsg = result.ErrorMsg
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Only rows whose effective date is a real, nonzero date add to the total. A budgeted value
    ''' that fails to parse counts as 0 because TryParse sets btrans to 0.
    ''' </summary>
    Private Function ValidateCtrlTrans() As Boolean

        Dim transhistory As Decimal = CalculateTransHistory()
        Dim currentprojectedtotal As Decimal = 0

        With qgEffective
            For Each row As DataGridViewRow In .Rows
                Dim effective As Date = ZeroDate
                Dim btrans As Decimal = 0
                Dim description As String = ""

                If IsDate(row.Cells("colE_Effective").Value) AndAlso
                    Not IsZeroDate(row.Cells("colE_Effective").Value.ToString) Then

                    Dim gotbudget As Boolean
                    If row.Cells("colE_Budgeted").Value IsNot Nothing Then
                        gotbudget = Decimal.TryParse(row.Cells("colE_Budgeted").Value.ToString, btrans)
                    End If

                    If row.Cells("colE_Description").Value IsNot Nothing Then
                        description = Trim(row.Cells("colE_Description").Value.ToString)
                    End If

                    currentprojectedtotal += btrans
                End If
            Next
        End With

        ' The total is shown with four decimals, e.g. history 2.5 plus rows of 1.0 and -4.0 shows
        ' -0.5000 in red and returns False.
        qtbProjectedTotal.Text = Format(transhistory + currentprojectedtotal, "#,##0.0000")

        If transhistory + currentprojectedtotal < 0 Then
            qtbProjectedTotal.ForeColor = Color.Red
            Return False
        End If

        qtbProjectedTotal.ForeColor = SystemColors.WindowText
        Return True
    End Function

    ''' <summary>
    ''' Sums the amounts of the originally loaded transactions; Nothing gives 0, and an amount CDec
    ''' cannot convert throws.
    ''' </summary>
    Private Function CalculateTransHistory() As Decimal
        Dim btrans As Decimal = 0
        If OriginalBFTE_CTL_TRANS IsNot Nothing Then
            For i As Integer = 0 To OriginalBFTE_CTL_TRANS.Length - 1
                btrans += CDec(OriginalBFTE_CTL_TRANS(i).BfctBfteAmt)
            Next
        End If
        Return btrans
    End Function

    ''' <summary>
    ''' Must run before any DisplayMsg or DisplayMode call, because both do nothing while _SSManager
    ''' is Nothing.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        Call _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.Standard, DATA_FORM_MODE.None)
        Call DisplayMode(DATA_FORM_MODE.None)
    End Sub

    ''' <summary>
    ''' True for Nothing, "" or trailing spaces only; a value with leading spaces and text, such as
    ''' " a", is not blank.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    ''' <summary>
    ''' Centres the district text inside a 120-character line. For example, lengths 20, 34 and 6
    ''' leave 60 spare, so 30 spaces go on each side. An odd remainder loses one space to integer
    ''' division, and an over-long title gets no padding because the loop never runs.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim i As Long
        Dim strLeft As String = strTitle
        Dim strRight As String = "FIN/HR"
        Dim strMiddle As String = "Year: " & UserYear & " Dist: " & UserDiNo & " - " & RTrim(UserDiName)
        Dim lngPad As Long = (120 - (Len(strLeft) + Len(strRight) + Len(strMiddle))) \ 2L
        Dim strSpaces As String = ""

        For i = 1 To lngPad
            strSpaces &= " "
        Next i

        Me.Text = strLeft & strSpaces & strMiddle & strSpaces & strRight
    End Sub

    ''' <summary>
    ''' Swallows every key except the digits 0 to 9. Backspace (code 8) is below 48 and would be
    ''' blocked by the first test, so the second test re-allows it.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub
End Class
