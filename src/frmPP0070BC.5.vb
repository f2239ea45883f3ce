' Fills this form's grids and tree from header, schedule, transaction and month records. LoadBCHs
' puts one qgBC row per BCHs entry, and clicking its "View" button in update mode hands FY and ID
' to ShowBCHValues. SetValuesScheds fills qgSS from one header's schedules and writes a summary of
' their SS codes and ranges into that header's qgBC row and tree node. getBFTECtlTransRecords and
' getBFTECtlMonths fetch records through GlobalServerCalls over EntryPoint._MySocketProxy, keep
' them in the Original… fields and pass them to their Load routines. Most steps swallow
' exceptions, leaving partly filled grids on failure.
Partial Public Class frmPP0070BC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only scheds(0).BfcsIdNo identifies the header, so every schedule passed in is taken to
    ''' belong to that one header.
    ''' </summary>
    Private Sub SetValuesScheds(ByVal scheds() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_SCHED)
        Dim pctr As Integer
        qgSS.Rows.Clear()
        ' qgSS is cleared before this check, so empty input leaves an empty grid and does not
        ' touch qgBC or the tree.
        If scheds Is Nothing OrElse scheds.Length = 0 OrElse scheds(0).BfcsDiNo Is Nothing Then Exit Sub

        ' Builds "id<TAB>code(range), code(range), ", which is split on the tab afterwards; 17
        ' characters per schedule is only the starting capacity.
        Dim SSCodes As New System.Text.StringBuilder(scheds.Length * 17) 'SS2(60-80), SS3(90-90)
        SSCodes.Append(scheds(0).BfcsIdNo & vbTab)
        qgSS.AddRow(scheds.Length)
        For Each sched As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_SCHED In scheds
            Try 'DataSource
                ' Column 0 shows Description and stores Value from _SSTable, so the BfcsSsNo
                ' assigned below is matched against that table's Value entries.
                Dim cb As DataGridViewComboBoxCell = TryCast(qgSS.Rows(pctr).Cells(0), DataGridViewComboBoxCell)
                If cb IsNot Nothing Then
                    cb.DataSource = _SSTable
                    cb.DisplayMember = "Description"
                    cb.ValueMember = "Value"
                End If
            Catch ex As Exception

            End Try
            qgSS.Rows(pctr).Cells(0).Value = sched.BfcsSsNo
            qgSS.Rows(pctr).Cells(4).Value = sched.BfcsSeqNo
            SetqgSSRanges(pctr, 0, sched.BfcsSsNo, sched.BfcsRangeBeg, sched.BfcsRangeEnd)
            Try
                With SSCodes
                    .Append(sched.BfcsSsNo)
                    .Append("(")
                    ' A range is written only when both ends are non-blank after trimming, and
                    ' equal ends collapse to one value. Code "3" with 60 and 80 appends "3(60-80),
                    ' ", with 90 and 90 "3(90), ", and with a blank end "3(), ".
                    If Trim(sched.BfcsRangeBeg) <> "" AndAlso Trim(sched.BfcsRangeEnd) <> "" Then
                        If sched.BfcsRangeBeg = sched.BfcsRangeEnd Then
                            .Append(sched.BfcsRangeBeg)
                        Else
                            .Append(sched.BfcsRangeBeg & "-" & sched.BfcsRangeEnd)
                        End If
                    End If
                    .Append("), ")
                End With
            Catch ex As Exception

            End Try
            ' Advances even if building the summary failed, so row pctr stays matched to the
            ' current schedule.
            pctr += 1
        Next
        Try
            ' Splitting on the tab separates the header id from the code list. "12<TAB>3(60-80),
            ' 4(), " gives id "12" and, after trimming the trailing space and comma, "3(60-80),
            ' 4()".
            Dim SS() As String = Split(SSCodes.ToString, vbTab)
            ' A non-numeric id skips both the qgBC and the tree update.
            If SS.Length > 1 AndAlso IsNumeric(SS(0)) Then
                Dim id As String = Trim(SS(0))
                Dim ssList As String = ""
                ssList = SS(1)
                ssList = ssList.TrimEnd(" "c).TrimEnd(","c)
                Try
                    Dim r As Integer = GetGridRowIndexBC(id)
                    If r <> -1 Then
                        ' Cell 7 of the header's row receives the trimmed code list.
                        qgBC.Rows(r).Cells(7).Value = ssList
                    End If
                Catch ex As Exception

                End Try
                'Update Tree
                Try
                    Dim tnBC As TreeNode = Nothing
                    tnBC = GetTVBCNodeByID(id)
                    If tnBC IsNot Nothing Then
                        ' get the node text without all the ss data
                        Dim CurText As String = tnBC.Text
                        ' InStr is 1-based, so Substring(0, i - 1) keeps everything before "SS="
                        ' and drops the marker itself.
                        Dim i As Integer = InStr(CurText, "SS=")
                        If i > 0 Then
                            CurText = CurText.Substring(0, i - 1)
                        Else ' old format without "SS="
                            ' Without "SS=", looks for the first space from 1-based position
                            ' id.Length + 2, past the id and one more character, and keeps the
                            ' text up to and including that space. If there is none, the whole
                            ' text is kept.
                            i = InStr(id.Length + 2, CurText, " ")
                            If i > 0 Then
                                CurText = CurText.Substring(0, i)
                            End If
                        End If
                        ' Appends the list and a closing parenthesis to whatever prefix was kept.
                        CurText = CurText & ssList & ")"
                        tnBC.Text = CurText
                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' An exception stops the loop and leaves the rows added so far. A Nothing BCHs throws on the
    ''' For Each and leaves the grid empty.
    ''' </summary>
    Private Sub LoadBCHs()
        Try
            With qgBC
                .Rows.Clear()
                Dim nr As Integer
                For Each bch As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR In BCHs
                    nr = .Rows.Add
                    .SetCellValue(.Columns("colBCH_FY").Index, nr, bch.BfchYear)
                    .SetCellValue(.Columns("colBCH_Status").Index, nr, bch.BfchStatus)
                    ' The ID is shown at a fixed length of 8 with "0" fill, so grid lookups by ID
                    ' must use that same form.
                    .SetCellValue(.Columns("colBCH_ID").Index, nr, TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(bch.BfchIdNo.ToString), 8, "0"c, False))
                    .SetCellValue(.Columns("colBCH_KeyField").Index, nr, bch.BfchField)
                    .SetCellValue(.Columns("colBCH_AcctClass").Index, nr, bch.BfchAcctclass)
                    .SetCellValue(.Columns("colBCH_SSCode").Index, nr, bch.BfchSsNo)
                    ' The SS name cell stays empty unless both range ends are non-empty; equal
                    ' ends show one value, and different ends show "beg - end".
                    If bch.BfchRangeBeg <> "" AndAlso bch.BfchRangeEnd <> "" Then
                        If bch.BfchRangeBeg = bch.BfchRangeEnd Then
                            .SetCellValue(.Columns("colBCH_SSName").Index, nr, bch.BfchSsNo & "(" & bch.BfchRangeBeg & ")")
                        Else
                            .SetCellValue(.Columns("colBCH_SSName").Index, nr, bch.BfchSsNo & "(" & bch.BfchRangeBeg & " - " & bch.BfchRangeEnd & ")")
                        End If
                    End If
                    ' Header rows with status "D" are painted red on yellow.
                    If bch.BfchStatus = "D" Then
                        .ChangeARowsBackColor(nr, Color.Yellow)
                        .ChangeARowsForeColor(nr, Color.Red)
                    End If
                    ' Column 0's button caption is what qgBC_CellContentClick reacts to.
                    DirectCast(.Rows(nr).Cells(0), DataGridViewButtonCell).Value = "View"
                Next
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Linear search of BCHs comparing the year as a string and the id as a number, so id
    ''' "00000012" matches BfchIdNo 12. CInt runs only on a year match, and a non-numeric id throws
    ''' there to the caller.
    ''' </summary>
    Private Function GetBCHIndex(ByVal yr As String, ByVal id As String) As Integer
        If BCHs Is Nothing OrElse BCHs.Length = 0 Then Return -1
        For r As Integer = 0 To BCHs.Length - 1
            Dim bch As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR = BCHs(r)
            If bch.BfchYear = yr AndAlso bch.BfchIdNo = CInt(id) Then
                Return r
            End If
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Compares cells 2 and 3 as exact strings, so yr and id must be in the same form as the grid
    ''' text, padding included. Returns -1 when no row matches.
    ''' </summary>
    Private Function GetBCHIndexInGrid(ByVal yr As String, ByVal id As String) As Integer
        With qgBC
            For Each r As DataGridViewRow In .Rows
                If modGlobal.GetCellValue_String(qgBC, r.Index, 2, "", "") = yr Then
                    If modGlobal.GetCellValue_String(qgBC, r.Index, 3, "", "") = id Then
                        Return r.Index
                    End If
                End If
            Next
        End With
        Return -1
    End Function


    Private Function GetLoadedYear() As String
        Return ""
    End Function
    ''' <summary>
    ''' Shared by both text boxes. The value is formatted with no decimals first, and in add mode a
    ''' non-numeric fiscal year sets e.Cancel, which keeps focus in the box.
    ''' </summary>
    Private Sub qtb_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles qtbFY.Validating, qtbControlType.Validating
        If _FormIsClosing Then Exit Sub
        DisplayMsg("")
        Dim oCtrl As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If oCtrl IsNot Nothing Then
            modGlobal.FormatNumericTextBox(oCtrl, 0)
            If oCtrl Is qtbFY AndAlso _mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE AndAlso Not IsNumeric(DirectCast(oCtrl, TextBox).Text) Then
                DisplayMsg("Fiscal year is required")
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause here, so it fires only if attached elsewhere.
    ''' </summary>
    Private Sub qtbRFU1_Enter(sender As Object, e As EventArgs)
        TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORCheckBox).BackColor = Color.DarkGreen
    End Sub
    Private Sub qtbRFU1_Leave(sender As Object, e As EventArgs)
        TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORCheckBox).BackColor = SystemColors.Control
    End Sub
    Private Sub qgBC_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles qgBC.CellContentClick
        ' Reacts only to column 0, the "View" button, and only in update mode.
        If _mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.UPDATE_MODE OrElse e.ColumnIndex <> 0 Then Exit Sub
        Try
            ' Rows without an ID or FY value are ignored.
            If qgBC.GetCellValue(qgBC.Columns("colBCH_ID").Index, e.RowIndex) Is Nothing OrElse qgBC.GetCellValue(qgBC.Columns("colBCH_FY").Index, e.RowIndex) Is Nothing Then
                Exit Sub
            End If
            Dim id As String = qgBC.GetCellValue(qgBC.Columns("colBCH_ID").Index, e.RowIndex).ToString
            Dim FY As String = qgBC.GetCellValue(qgBC.Columns("colBCH_FY").Index, e.RowIndex).ToString
            ShowBCHValues(FY, id, True, False)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub getBFTECtlTransRecords(ByVal bch As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR)
        DisplayMsg("Getting BFTE Control Trans Records ...")
        Dim criteria As New GlobalServerCalls.GetBFTECtlTransSearchParms
        criteria.DiNo = bch.BfchDiNo
        criteria.FY = bch.BfchYear
        criteria.ID = bch.BfchIdNo.ToString

        ' The server result is kept unchanged in OriginalBFTE_CTL_TRANS before it is loaded into
        ' the grids.
        Dim fcts() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS = GlobalServerCalls.GetBFTECtlTransRecords(EntryPoint._MySocketProxy, criteria)
        OriginalBFTE_CTL_TRANS = fcts
        LoadBFTECtlTransRecords(fcts)

        Dim dFrom As Date = qdpFTEDateFrom.DateOnScreen
        Dim dTo As Date = qdpFTEDateTo.DateOnScreen
        ' The summary is refreshed only when both dates are set. _BFTESummaryDontSwitchTab is True
        ' only while the click runs.
        If Not modGlobal.isZeroDate(dFrom) AndAlso Not modGlobal.isZeroDate(dTo) Then
            _BFTESummaryDontSwitchTab = True
            tsmFTESummary.PerformClick()
            _BFTESummaryDontSwitchTab = False
        End If
        DisplayMsg("")
    End Sub
    Private Sub LoadBFTECtlTransRecords(ByVal bcts() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS)

        DisplayMsg("Displaying BFTE Control Trans Records ...")

        'rate related
        qgFTESummary.Rows.Clear()
        qgFTESummaryAD.Rows.Clear()

        'Summary History related
        qgHistory.Rows.Clear()
        qgEffective.Rows.Clear()
        qtbProjectedTotal.Clear()
        qtbHistoryTotal.Clear()

        ' The grids and totals are cleared first, so empty input leaves them blank while
        ' _HistoryDictionary keeps its previous contents.
        If bcts Is Nothing OrElse bcts.Length = 0 Then Exit Sub
        Dim bctsD As New SortedDictionary(Of String, TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS)
        For r As Integer = 0 To bcts.Length - 1
            Dim bct As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS = bcts(r)
            ' Only the "cannot change" tag is tested later; any other flag gets the longer tag.
            If bct.BfctTranFlag = "D" Then
                bct.Tag = "cannot change" '"since it is deleted"
            Else
                bct.Tag = "can change if not deleted later with a transaction of the same date and opposite amount"
            End If
            ' The key is the effective date, the audit date and the zero-filled 8-character audit
            ' time joined by dots, so the dictionary orders transactions by effective date, then
            ' audit date and time.
            Dim HKey As String = modGlobal.getCCYYMMDDStringFromDate(bct.BfctEffDate) & "." _
                & modGlobal.getCCYYMMDDStringFromDate(bct.BfctAuditDate) & "." _
                & TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(bct.BfctAuditTime.ToString, 8, "0"c, False)
            ' Identical keys get extra dots until unique, so a second identical record is kept and
            ' sorts right after the first.
            Do While bctsD.ContainsKey(HKey)
                HKey &= "."
            Loop
            bctsD.Add(HKey, bct)
        Next
        _HistoryDictionary = bctsD

        'history 
        Dim hbt As Decimal = 0
        With qgHistory
            .Rows.Clear()
            If bcts.Length > 1 Then
                .AddRow(bcts.Length - 1)
            End If
            ' Rows are filled from the bottom up, so the earliest key lands in the last row and
            ' the latest at the top.
            Dim r2 As Integer = bcts.Length - 1
            For Each vp As KeyValuePair(Of String, TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS) In bctsD
                Dim bct As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS = vp.Value
                Try
                    .SetCellValue(.Columns("colH_ID").Index, r2, bct.BfctIdNo.ToString)
                    .SetCellValue(.Columns("colH_Available").Index, r2, Format$(bct.BfctEffDate, "MM/dd/yyyy"))
                    .SetCellValue(.Columns("colH_Quantity").Index, r2, Format$(bct.BfctBfteAmt, "#,##0.0000"))
                    .SetCellValue(.Columns("colH_Description").Index, r2, Trim(bct.BfctDesc))
                    .SetCellValue(.Columns("colH_Flag").Index, r2, bct.BfctTranFlag)
                    .SetCellValue(.Columns("colH_AuditID").Index, r2, bct.BfctAuditId)
                    .SetCellValue(.Columns("colH_AuditDate").Index, r2, Format$(bct.BfctAuditDate, "MM/dd/yyyy"))
                    .SetCellValue(.Columns("colH_AuditTime").Index, r2, modGlobal.HPTimetoStrMulti(bct.BfctAuditTime, "HH:mm:ss"))
                    ' Deleted transactions get blank, gray, padded buttons in cells 1 and 2.
                    If Format$(bct.Tag, "") = "cannot change" Then
                        DirectCast(.Rows(r2).Cells(1), DataGridViewButtonCell).Value = ""
                        DirectCast(.Rows(r2).Cells(2), DataGridViewButtonCell).Value = ""
                        Dim st As DataGridViewCellStyle = DirectCast(.Rows(r2).Cells(1), DataGridViewButtonCell).Style
                        Dim pad As New Padding(50, 7, 0, 7)
                        st.BackColor = Color.Gray
                        st.Padding = pad
                        DirectCast(.Rows(r2).Cells(1), DataGridViewButtonCell).Style = st
                        DirectCast(.Rows(r2).Cells(2), DataGridViewButtonCell).Style = st
                    End If
                    ' An exception earlier in this block skips the amount, so the total covers
                    ' only rows that filled without error.
                    hbt += CDec(bct.BfctBfteAmt)
                Catch ex As Exception
                    'do nothing
                End Try
                r2 -= 1
            Next
        End With
        qtbHistoryTotal.Text = Format$(hbt, "#,##0.0000")
        ValidateCtrlTrans()

    End Sub

    ''' <summary>
    ''' The division number comes from the current user's UserDiNo, not from a header. The dates and
    ''' column names go unchanged to LoadBFTECtlMonths, and the fetched records are kept in
    ''' OriginalBFTE_CTL_MONTHs.
    ''' </summary>
    Private Sub getBFTECtlMonths(ByVal FY As String, ByVal ID As String,
                                 ByVal Datefrom As Date, ByVal Dateto As Date, ByVal columns() As String)
        DisplayMsg("Getting BFTE Control Month Records ...")
        Dim criteria As New GlobalServerCalls.GetBFTECtlMonthParms
        criteria.DiNo = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
        criteria.FY = FY
        criteria.BFTECtI_ID = ID
        Dim bcms() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_MONTH = GlobalServerCalls.GetBFTECtlMonthRecords(EntryPoint._MySocketProxy, criteria)
        OriginalBFTE_CTL_MONTHs = bcms
        LoadBFTECtlMonths(bcms, Datefrom, Dateto, columns)
        DisplayMsg("")
    End Sub

End Class
