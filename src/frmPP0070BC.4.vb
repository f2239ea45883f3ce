' Maintains one BFTE control header together with its effective-dated control transactions and its
' schedule ranges. SetFormMode switches the form between add, change and display, deciding which
' fields are enabled or editable and which toolbar/menu pairs are available. Save runs three
' server phases in order: header, then transactions from GetValues_ControlTrans, then schedule
' ranges; the later phases need the header ID that the earlier phase produced or confirmed.
' GetValues and SetValues convert between the form fields and a D_BFTE_CTL_HDR. The shared flags
' _mode, _SaveTransactionsOnly and _Deleting steer which of these steps Save runs.
Option Strict Off
Option Explicit On

Imports System
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.ServerErrors
Imports TELTANORSystem.TELTANORNetBase.ServerProxyClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.PERPAY
Partial Public Class frmPP0070BC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the new mode in _mode and on _SSManager and calls DisplayMode before changing any
    ''' controls, so later reads of _mode already see the new mode. Each button and its matching
    ''' menu item are set to the same value.
    ''' </summary>
    Private Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        Dim lastMode As DATA_FORM_MODE
        lastMode = _mode
        _mode = theMode
        _SSManager.DataAccessMode = theMode

        DisplayMode(theMode)
        Select Case theMode
            ' Add mode starts from empty grids and totals and shows a placeholder ID, because the
            ' real ID comes back from the server in Save (result.ID).
            Case DATA_FORM_MODE.ADD_MODE

                CType(qgHistory, System.Windows.Forms.DataGridView).Rows.Clear()
                CType(qgEffective, System.Windows.Forms.DataGridView).Rows.Clear()
                CType(qtbProjectedTotal, TextBoxBase).Clear()
                CType(qtbHistoryTotal, TextBoxBase).Clear()
                CType(qtbStatus, TextBoxBase).Clear()
                qtbID.Enabled = False
                qtbID.Editable = False
                ' GetValues sends 0 as the ID in add mode, so this placeholder is never parsed;
                ' change and display modes clear it.
                CType(qtbID, TextBox).Text = "*AUTO*"
                qtbFY.Enabled = True
                qtbFY.Editable = True
                qtbDesc.Enabled = True
                qtbDesc.Editable = True
                qac1.Enabled = True
                qac1.Editable = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndStay.Enabled = True
                tsmSaveAndStay.Enabled = True
                ' Saving only the transactions is blocked in add mode because transactions need an
                ' ID from a saved header; the full saves store the header first.
                tsmSaveTransactions.Enabled = False
                tsbSaveTransactions.Enabled = False
                tsbAdd.Enabled = False
                tsmAdd.Enabled = False
                tsbChange.Enabled = False
                tsmChange.Enabled = False
                tsbDelete.Enabled = False
                tsmDelete.Enabled = False
                tsbInspect.Enabled = True
                tsmInspect.Enabled = True
                ' Load-from-year is available in add and display modes but is turned off in change
                ' mode.
                tsbLoadFromYear.Enabled = True
                tsmLoadFromYear.Enabled = True
                tsbAddTransactions.Enabled = True
                tsmAddTransactions.Enabled = True
                tsbFTESummary.Enabled = False
                tsmFTESummary.Enabled = False
                tsbClear.Enabled = True
                tsmClear.Enabled = True
                qchkAllowFTEOverages.Enabled = True
                qtbControlType.Enabled = True
                qtbRFU1.Enabled = True
                qtbRFU2.Enabled = True
                qtbRFU3.Enabled = True
                qtbRFU4.Enabled = True
                qtbRFU5.Enabled = True
                qtbRFU6.Enabled = True
                qtbFundProgram.Enabled = True
                ' The fund program box is enabled in add and change modes but is never editable in
                ' any mode.
                qtbFundProgram.Editable = False
                qchkAllowFTEOverages.Editable = True
                qtbControlType.Editable = True
                qtbRFU1.Editable = True
                qtbRFU2.Editable = True
                qtbRFU3.Editable = True
                qtbRFU4.Editable = True
                qtbRFU5.Editable = True
                qtbRFU6.Editable = True
                qgEffective.Editable = True
                CType(qgEffective, System.Windows.Forms.DataGridView).ReadOnly = False
                ' The qgBC grid is disabled while a record is being added or changed and is
                ' enabled only in display mode.
                qgBC.Enabled = False
                qgSS.Editable = True

            Case DATA_FORM_MODE.CHANGE_MODE
                qtbID.Enabled = True
                qtbID.Editable = False
                ' Clears the add-mode placeholder so the ID box is not left holding text that is
                ' not a control number.
                If CType(qtbID, TextBox).Text = "*AUTO*" Then
                    CType(qtbID, TextBoxBase).Clear()
                End If

                qtbFY.Enabled = True
                ' The fiscal year is locked in change mode; Save sends this box's value as the
                ' year for the header, the transactions and the schedules.
                qtbFY.Editable = False
                qtbDesc.Enabled = True
                qtbDesc.Editable = True
                qac1.Enabled = True
                qac1.Editable = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndStay.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsmSaveTransactions.Enabled = True
                tsbSaveTransactions.Enabled = True
                tsbAdd.Enabled = False
                tsmAdd.Enabled = False
                tsbChange.Enabled = False
                tsmChange.Enabled = False
                tsbDelete.Enabled = False
                tsmDelete.Enabled = False
                tsbInspect.Enabled = True
                tsmInspect.Enabled = True
                tsbLoadFromYear.Enabled = False
                tsmLoadFromYear.Enabled = False
                tsbAddTransactions.Enabled = True
                tsmAddTransactions.Enabled = True
                tsbFTESummary.Enabled = True
                tsmFTESummary.Enabled = True
                tsbClear.Enabled = True
                tsmClear.Enabled = True
                qchkAllowFTEOverages.Enabled = True
                qtbControlType.Enabled = True
                qtbRFU1.Enabled = True
                qtbRFU2.Enabled = True
                qtbRFU3.Enabled = True
                qtbRFU4.Enabled = True
                qtbRFU5.Enabled = True
                qtbRFU6.Enabled = True
                qtbFundProgram.Enabled = True
                qtbFundProgram.Editable = False
                qchkAllowFTEOverages.Editable = True
                qtbControlType.Editable = True
                qtbRFU1.Editable = True
                qtbRFU2.Editable = True
                qtbRFU3.Editable = True
                qtbRFU4.Editable = True
                qtbRFU5.Editable = True
                qtbRFU6.Editable = True
                qgEffective.Editable = True
                CType(qgEffective, System.Windows.Forms.DataGridView).ReadOnly = False
                qgBC.Enabled = False
                qgSS.Editable = True
            ' Display mode reverses the editing state: ID and FY become editable, while the
            ' description, account class and all data fields are locked.
            Case DATA_FORM_MODE.DISPLAY_MODE
                qtbID.Enabled = True
                qtbID.Editable = True
                If CType(qtbID, TextBox).Text = "*AUTO*" Then
                    CType(qtbID, TextBoxBase).Clear()
                End If

                qtbFY.Enabled = True
                qtbFY.Editable = True
                qtbDesc.Enabled = True
                qtbDesc.Editable = False
                qac1.Enabled = True
                qac1.Editable = False

                ' When _ReloadSavedControl is set, the header matching FY and ID is looked up in
                ' BCHs and reloaded with its fund program and SsNo. Both values must be numeric
                ' after FormatNumericTextBox; a negative GetBCHIndex result means no match, and
                ' nothing is reloaded.
                If _ReloadSavedControl Then
                    Dim lastHeader As D_BFTE_CTL_HDR

                    Dim fy As String = FormatNumericTextBox(qtbFY, 0)
                    Dim id As String = FormatNumericTextBox(qtbID, 0)

                    If IsNumeric(fy) AndAlso IsNumeric(id) Then
                        Dim i As Integer = GetBCHIndex(fy, id)
                        If i >= 0 Then
                            lastHeader = BCHs(i)

                            CType(qtbProjectedTotal, TextBoxBase).Clear()
                            CType(qtbHistoryTotal, TextBoxBase).Clear()
                            ReLoadBFTEControl(fy, id, lastHeader.BfchField, lastHeader.BfchSsNo)

                        End If
                    End If
                End If

                Dim ScheduleError As Boolean = False
                Dim HeaderError As Boolean = False
                ' Despite their names, HeaderError and ScheduleError enable the commands when
                ' True. Without a system parms record, Add, Change and Delete are all off. With
                ' one, Add is on, and Change and Delete need a numeric ID and a status other than
                ' "D". For example, ID "00000012" with status "D" leaves Change and Delete off.
                If _SystemParms Is Nothing OrElse _SystemParms.Length = 0 Then
                    DisplayMsg("There is no BFTE System Parms record for District " & TELTANORClass.UserDiNo & " and year " & getFullYear(qtbFY.Text))
                    HeaderError = False
                    ScheduleError = False
                Else
                    HeaderError = True
                    ScheduleError = IsNumeric(qtbID.Text) AndAlso qtbStatus.Text <> "D"
                End If


                tsbAdd.Enabled = HeaderError
                tsmAdd.Enabled = HeaderError
                tsbChange.Enabled = ScheduleError
                tsmChange.Enabled = ScheduleError
                tsbDelete.Enabled = ScheduleError
                tsmDelete.Enabled = ScheduleError

                tsbSaveAndReturn.Enabled = False
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsmSaveTransactions.Enabled = False
                tsbSaveTransactions.Enabled = False
                tsbInspect.Enabled = False
                tsmInspect.Enabled = False
                tsbLoadFromYear.Enabled = True
                tsmLoadFromYear.Enabled = True
                tsbAddTransactions.Enabled = False
                tsmAddTransactions.Enabled = False
                ' FTE summary is offered only when BCHs holds at least one header; the menu item
                ' copies the button's state.
                tsbFTESummary.Enabled = BCHs IsNot Nothing AndAlso BCHs.Length > 0
                tsmFTESummary.Enabled = tsbFTESummary.Enabled
                tsbClear.Enabled = False
                tsmClear.Enabled = False
                qchkAllowFTEOverages.Enabled = False
                qtbControlType.Enabled = False
                qtbRFU1.Enabled = False
                qtbRFU2.Enabled = False
                qtbRFU3.Enabled = False
                qtbRFU4.Enabled = False
                qtbRFU5.Enabled = False
                qtbRFU6.Enabled = False
                qtbFundProgram.Enabled = False
                qtbFundProgram.Editable = False
                qchkAllowFTEOverages.Editable = False
                qtbControlType.Editable = False
                qtbRFU1.Editable = False
                qtbRFU2.Editable = False
                qtbRFU3.Editable = False
                qtbRFU4.Editable = False
                qtbRFU5.Editable = False
                qtbRFU6.Editable = False
                qgEffective.Editable = False
                CType(qgEffective, System.Windows.Forms.DataGridView).ReadOnly = True
                qgBC.Enabled = True
                qgSS.Editable = False

        End Select
    End Sub
    ''' <summary>
    ''' Returns True only when every phase it ran succeeded. In change mode with
    ''' _SaveTransactionsOnly, the header and schedule phases are skipped. When deleting, it stops
    ''' after the header update.
    ''' </summary>
    Private Function Save() As Boolean
        Dim success As Boolean
        Dim result As GlobalServerCalls.UpdateBfteControlHeaderResult
        Dim idNo As String = ""
        Dim subSuccess As Boolean
        Dim schedPhaseComplete As Boolean
        Dim scheds As D_BFTE_CTL_SCHED
        Dim i As Integer
        Dim thisRange As GlobalServerCalls.SSRange

        Try
            If Not ValidateData() Then
                Return False
            End If

            DisplayMsg("")

            ' The header is built before the branch, because even the transactions-only path takes
            ' its ID from it.
            _tempBFTE_CTL_HDR = GetValues()

            If _mode = TELTANOREnumerations.DATA_FORM_MODE.CHANGE_MODE AndAlso _SaveTransactionsOnly Then
                'do nothing because header is saved elsewhere..already exists
                idNo = _tempBFTE_CTL_HDR.BfchIdNo.ToString
            Else
                ''''save the current values to the database
                If _Deleting Then
                    ' A delete is sent as a header update with status "D" through the same server
                    ' call, not as a separate removal.
                    _tempBFTE_CTL_HDR.BfchStatus = "D"
                End If
                Dim par As New GlobalServerCalls.UpdateBfteControlHeaderParms

                With par
                    .DiNo = TELTANORClass.UserDiNo
                    .FY = FormatNumericTextBox(qtbFY, 0)
                    ' The ID stays empty in add mode so the server assigns one. For change or
                    ' delete, the key comes from _OriginalBFTE_CTL_HDR rather than from the ID
                    ' box.
                    .ID = ""

                    'used to supply the critical key for the child table
                    If _Deleting OrElse _mode = DATA_FORM_MODE.CHANGE_MODE Then
                        .ID = _OriginalBFTE_CTL_HDR.BfchIdNo.ToString
                    End If

                    .RFU = ""
                    .BFTEControlHeader = _tempBFTE_CTL_HDR
                End With


                DisplayMsg("Saving Control Header ...")
                result = GlobalServerCalls.UpdateBfteControlHeader(EntryPoint._MySocketProxy, par)
                success = result.IsValid
                If success Then
                    ' A new ID returned in add mode is written back to the ID box; idNo carries it
                    ' into the transaction and schedule phases.
                    If _mode = DATA_FORM_MODE.ADD_MODE Then
                        idNo = result.ID
                        CType(qtbID, TextBox).Text = idNo
                    Else
                        idNo = _tempBFTE_CTL_HDR.BfchIdNo.ToString
                    End If

                    If _Deleting Then
                        ' A successful delete returns here, so no transactions or schedules are
                        ' sent.
                        Return success
                    End If
                Else
                    DisplayMsg(result.ErrMsg)
                    ' A failed header update returns False before any child rows are sent, so none
                    ' go out without a valid header ID.
                    Return success

                End If
            End If

            'now save the control transactions
            _tempBFTE_CTL_TRANS = GetValues_ControlTrans(idNo)
            ' Nothing is returned when no grid row has both a date and a nonzero amount. If the
            ' grid then has more than one row, Save returns False, after the header may already be
            ' saved, and shows a message only when columns 1–2 hold entries. With one row or none,
            ' the missing transactions count as success.
            If Not _tempBFTE_CTL_TRANS Is Nothing Then
                If _SaveTransactionsOnly Then
                    DisplayMsg("Saving Control transactions ...")
                Else
                    DisplayMsg("Header saved; saving Control transactions ...")
                End If

                Dim pControlTrans As New GlobalServerCalls.UpdateBFTECtlTransRecordsParms
                With pControlTrans
                    .BFTECtlTransRecords = _tempBFTE_CTL_TRANS
                    .DiNo = TELTANORClass.UserDiNo
                    .FY = FormatNumericTextBox(qtbFY, 0)
                    'can this now be added? yes, because the header is saved above
                    If _mode = DATA_FORM_MODE.ADD_MODE Then
                        .ID = idNo
                    ElseIf _mode = DATA_FORM_MODE.CHANGE_MODE Then
                        .ID = _tempBFTE_CTL_HDR.BfchIdNo.ToString
                    End If
                    ' The count is sent as text, for example "3" for three qualifying rows.
                    .RecordCount = _tempBFTE_CTL_TRANS.Length.ToString
                End With

                subSuccess = GlobalServerCalls.UpdateBFTECtlTransRecords(EntryPoint._MySocketProxy, pControlTrans)
                ' A transaction failure only shows its message; the schedule phase still runs, and
                ' the failure is folded into the final result.
                If Not subSuccess Then
                    DisplayMsg(GlobalServerCalls._UpdateBFTECtlTransRecordsResultErrorMsg)
                End If
            Else
                If qgEffective.RowCount > 1 Then
                    If GridHasEntries(qgEffective, 1, 2, False) Then
                        DisplayMsg("Header saved; Control transaction failed validation")
                    End If
                    Return False
                End If
                subSuccess = True    'it's ok if no transactions here...
            End If

            If Not _SaveTransactionsOnly Then

                ' Schedules are sent only on a full save; an empty range list counts as a
                ' completed phase.
                _tempListOfControlScheduleRanges = GetMyListOfControlScheduleRanges()
                If _tempListOfControlScheduleRanges.Count = 0 Then
                    schedPhaseComplete = True
                Else
                    ' The progress message is shown only when transactions succeeded, so a
                    ' transaction error message is not overwritten.
                    If subSuccess Then DisplayMsg("Control transactions saved; saving schedules and ranges  ...")

                    Dim pControlSched As GlobalServerCalls.UpdateBFTECtlSchedParms = _
                        New GlobalServerCalls.UpdateBFTECtlSchedParms()

                    With pControlSched
                        .DiNo = TELTANORClass.UserDiNo
                        .FY = qtbFY.Text
                        If _mode = DATA_FORM_MODE.ADD_MODE Then
                            .HeaderID = idNo
                        Else
                            .HeaderID = _tempBFTE_CTL_HDR.BfchIdNo.ToString
                        End If
                        ' Scheds is sized to the range count, and i, which starts at 0, fills it
                        ' in list order.
                        ReDim .Scheds(_tempListOfControlScheduleRanges.Count - 1)
                    End With


                    For Each thisRange In _tempListOfControlScheduleRanges
                        scheds = New TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_SCHED("")

                        scheds.BfcsDiNo = thisRange.DiNo
                        ' Every schedule takes its ID from HeaderID rather than from the range, so
                        ' a header created in this call reaches all its schedules.
                        scheds.BfcsIdNo = pControlSched.HeaderID
                        scheds.BfcsRangeBeg = thisRange.RangeBegin
                        scheds.BfcsRangeEnd = thisRange.RangeEnd
                        scheds.BfcsSeqNo = thisRange.SeqNo
                        scheds.BfcsSsNo = thisRange.SSNo
                        scheds.BfcsYrNo = thisRange.FY
                        pControlSched.Scheds(i) = scheds
                        i = i + 1
                    Next


                    schedPhaseComplete = GlobalServerCalls.UpdateBFTECtlSched(EntryPoint._MySocketProxy, pControlSched)
                    If schedPhaseComplete Then
                        If subSuccess Then DisplayMsg("Schedules and ranges saved")
                    Else
                        DisplayMsg(GlobalServerCalls._UpdateBFTECtlSchedResultErrorMsg)

                    End If
                End If
            End If

        Catch ex As Exception
            ' Flags not yet set by the time of the exception stay False, so Save reports failure.
            DisplayMsg(ex.Message)
        End Try

        ' A transactions-only save reports just the transaction phase. Otherwise all three must
        ' hold; for example, header and transactions saved but schedules failed gives False.
        If _SaveTransactionsOnly Then
            success = subSuccess
        Else
            success = success And subSuccess And schedPhaseComplete
        End If

        Return success


    End Function
    ''' <summary>
    ''' Makes two passes over qgEffective: the first counts qualifying rows and the second fills an
    ''' array of exactly that size. A row qualifies when its column 1 date is not zero and its
    ''' column 2 amount is not 0. Column 3 supplies the description and column 4 the transaction
    ''' flag.
    ''' </summary>
    Private Function GetValues_ControlTrans(ByVal id As String) As D_BFTE_CTL_TRANS()
        Dim rtnArray As D_BFTE_CTL_TRANS()
        Dim effArray As D_BFTE_CTL_TRANS()
        Dim eff As D_BFTE_CTL_TRANS
        Dim i As Integer
        Dim entries As Integer
        Dim projectedAmount As Double
        Dim effDate As Date
        Dim desc As String
        Dim tranFlag As String


        ' Commits any cell still being edited so the last typed value is read.
        CType(qgEffective, System.Windows.Forms.DataGridView).EndEdit()

        For i = 0 To CType(qgEffective, System.Windows.Forms.DataGridView).RowCount - 1
            effDate = GetCellValue_Date(qgEffective, i, False, 1, "", Nothing)
            projectedAmount = GetCellValue_Double(qgEffective, i, 2, "", 0)

            ' For example, rows (date, 0), (date, 125.5) and (no date, 40) give entries = 1; only
            ' the second row counts.
            If Not isZeroDate(effDate) AndAlso projectedAmount <> 0 Then
                entries += 1
            End If
        Next

        ' Returns Nothing rather than an empty array; Save checks for Nothing to decide whether
        ' there is anything to send.
        If entries < 1 Then     'what!...nothing there
            Return Nothing
        End If

        effArray = New D_BFTE_CTL_TRANS(entries - 1) {}
        ' entries is reused as the write index. Because both passes apply the same condition, it
        ' never runs past the array size.
        entries = 0
        For i = 0 To CType(qgEffective, System.Windows.Forms.DataGridView).RowCount - 1
            effDate = GetCellValue_Date(qgEffective, i, False, 1, "", Nothing)
            projectedAmount = GetCellValue_Double(qgEffective, i, 2, "", 0)
            desc = GetCellValue_String(qgEffective, i, 3, "", "")
            tranFlag = GetCellValue_String(qgEffective, i, 4, "", "")

            If Not isZeroDate(effDate) AndAlso projectedAmount <> 0 Then
                eff = New D_BFTE_CTL_TRANS("")
                eff.BfctDiNo = TELTANORClass.UserDiNo
                eff.BfctTranFlag = tranFlag
                ' If id is not numeric (for example ""), TryParse leaves BfctIdNo at 0.
                Integer.TryParse(id, eff.BfctIdNo)
                eff.BfctYrNo = FormatNumericTextBox(qtbFY, 0)
                eff.BfctEffDate = effDate
                eff.BfctBfteAmt = projectedAmount
                eff.BfctDesc = desc
                effArray(entries) = eff
                entries += 1
            End If

        Next
        rtnArray = effArray
        Return rtnArray
    End Function
    ''' <summary>
    ''' Builds the header from the fields. Audit fields are reset to zero or blank, and every
    ''' district field receives the user's district.
    ''' </summary>
    Private Function GetValues() As D_BFTE_CTL_HDR
        Dim B As D_BFTE_CTL_HDR = New D_BFTE_CTL_HDR("")
        Dim E As String = ""

        With B
            .BfchAcctclass = qac1.ClipText
            .BfchAuditDate = ZeroDate
            .BfchAuditId = ""
            .BfchAuditTime = 0
            ' Control type goes through GetFixedLengthString with width 1 and a space pad; fund
            ' program gets width 20.
            .BfchCtlType = GetFixedLengthString(qtbControlType.Text.Trim, 1, " "c, True)
            .BfchDesc = qtbDesc.Text
            .BfchDiNo = TELTANORClass.UserDiNo
            .BfchDiNo2 = TELTANORClass.UserDiNo
            .BfchDiNo3 = TELTANORClass.UserDiNo
            .BfchDist = TELTANORClass.UserDiNo
            .BfchField = GetFixedLengthString(qtbFundProgram.Text.Trim, 20, " "c, True)
            ' BfchField3 receives E while E is still empty; E is reused below for the flag string.
            .BfchField3 = E
            If _mode = DATA_FORM_MODE.ADD_MODE Then
                ' Add mode sends 0 for the server to replace; otherwise the ID box is read with
                ' CInt, so "00000012" becomes 12.
                .BfchIdNo = 0
            Else
                .BfchIdNo = CInt(qtbID.Text)    'control number 
            End If
            'be concatenated MF_SELFUND10, MF_SELFUND12, MF_SELFUND13, MF_SELFUND14, RFU14, & RFU15



            E = GetFixedLengthString(qtbRFU1.Text.Trim, 1, " "c, True) & _
                GetFixedLengthString(qtbRFU2.Text.Trim, 1, " "c, True) & _
                GetFixedLengthString(qtbRFU3.Text.Trim, 1, " "c, True) & _
                GetFixedLengthString(qtbRFU4.Text.Trim, 1, " "c, True) & _
                GetFixedLengthString(qtbRFU5.Text.Trim, 1, " "c, True) & _
                GetFixedLengthString(qtbRFU6.Text.Trim, 1, " "c, True)

            ' The six one-character flags are joined in box order into one string, for example
            ' "Y", blank, "N", blank, blank, "Y" gives "Y N  Y". SetValues splits it back by
            ' position.
            .BfchMfRfu = E

            .BfchOverlimit = BooleanToHPYesNo(qchkAllowFTEOverages.Checked)
            ' Resync comes from _OriginalBFTE_CTL_HDR, not from qtbResync, so editing the form
            ' does not change it.
            .BfchResync = _OriginalBFTE_CTL_HDR.BfchResync       'semaphore
            .BfchStatus = qtbStatus.Text
            ' The year, formatted with zero decimals, is copied into BfchYrNo, BfchYrNo2 and
            ' BfchYrNo3.
            .BfchYear = FormatNumericTextBox(qtbFY, 0)     'BFTE Year
            .BfchYrNo = .BfchYear
            .BfchYrNo2 = .BfchYear
            .BfchYrNo3 = .BfchYear

        End With

        Return B

    End Function

    ''' <summary>
    ''' Fills the form from a header, reversing GetValues, and stores the header through
    ''' OriginalBFTE_CTL_HDR before any field is set.
    ''' </summary>
    Private Sub SetValues(ByVal BCH As D_BFTE_CTL_HDR)
        Dim s As String

        ' Cleared on every load so a notice from a previously shown record does not remain.
        CType(qlScheduleNotOnFile, Label).Text = ""        'important to clear this

        OriginalBFTE_CTL_HDR = BCH

        With BCH
            qac1.ClipText = .BfchAcctclass
            s = .BfchAuditDate.ToShortDateString
            s = .BfchAuditId
            s = .BfchAuditTime.ToString
            s = .BfchCtlType
            qtbControlType.Text = s

            s = .BfchDesc
            qtbDesc.Text = s

            s = .BfchDiNo
            s = .BfchDiNo2
            s = .BfchDiNo3
            s = .BfchDist
            s = .BfchField
            qtbFundProgram.Text = s

            s = .BfchField3


            'BFTE batch id number
            s = .BfchIdNo.ToString.PadLeft(8, "0"c)
            ' The ID is zero-padded to 8 digits, for example 12 becomes "00000012"; CInt in
            ' GetValues reads it back as 12.
            qtbID.Text = s

            'will now contain MF_SELFUND10, MF_SELFUND12, MF_SELFUND13, MF_SELFUND14, RFU14, & RFU15

            s = .BfchMfRfu
            ' Mid returns "" past the end of the string, so a short value leaves the later boxes
            ' blank: "YN" fills RFU1 with "Y", RFU2 with "N" and leaves the rest empty.
            qtbRFU1.Text = Mid(s, 1, 1)
            qtbRFU2.Text = Mid(s, 2, 1)
            qtbRFU3.Text = Mid(s, 3, 1)
            qtbRFU4.Text = Mid(s, 4, 1)
            qtbRFU5.Text = Mid(s, 5, 1)
            qtbRFU6.Text = Mid(s, 6, 1)

            s = .BfchOverlimit
            ' HPYesNoToBoolean reverses the BooleanToHPYesNo conversion used in GetValues.
            qchkAllowFTEOverages.Checked = HPYesNoToBoolean(s)

            s = .BfchResync
            qtbResync.Text = s
            s = .BfchSsNo

            s = .BfchStatus
            qtbStatus.Text = s
            ' A deleted header shows the deleted label and turns off saving and Change, matching
            ' display mode, which also withholds Change from status "D".
            If qtbStatus.Text = "D" Then
                qlDeleted.Visible = True
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmChange.Enabled = False
                tsbChange.Enabled = False
            Else
                qlDeleted.Visible = False
            End If


            s = .BfchYear
            s = .BfchYrNo
            s = .BfchYrNo2
            s = .BfchYrNo3

        End With
    End Sub


End Class
