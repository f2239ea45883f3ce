' Fills the budgeted-FTE and position-control views of frmPP0070BC from server records.
' LoadBFTECtlMonths turns per-month control records into per-day series for a date range. It
' writes the latest day as a frozen top row of qgFTESummaryAD, then lists the days where a chosen
' series changed, newest first; before that it calls LoadFTESummaryHistory to list the in-range
' transactions from _HistoryDictionary. GetSalarySchedules fills the shared _SSdic cache and the
' _SSTable choice list, and GetSSName reads names back from that cache, so it finds only years
' already loaded. ReLoadBFTEControl refetches one control header, updates its cached copy and its
' grid row, then reloads the detail views that depend on it.
Imports TELTANORSystem
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Partial Public Class frmPP0070BC
    Inherits System.Windows.Forms.Form

#Region "Budgeted FTE"
    ''' <summary>
    ''' columns holds column codes (BU, P, PA, PX, R, A, AA, AX, FA or blank), each mapped in order
    ''' to one of six value slots; a seventh cell in every row holds the date.
    ''' </summary>
    Private Sub LoadBFTECtlMonths(ByVal bcms() As D_BFTE_CTL_MONTH, ByVal Datefrom As Date, ByVal Dateto As Date, ByVal columns() As String)

        Dim ValDte As Date
        ' Each day's date is this fiscal-year start plus (month index − 1) months plus the day
        ' offset. If Datefrom lies in an earlier fiscal year, startMonth can exceed endMonth, the
        ' month loop runs zero times and the method exits at the indd check.
        Dim FSY As Date = FiscalYearStartDate(Dateto)
        Dim headerText As String
        Dim line(6) As String
        Dim i As Integer
        Dim fi As Integer
        Dim se As Integer
        Dim defaultCellStyle As DataGridViewCellStyle

        DisplayMsg("Displaying BFTE Control Month Records ...")
        qgFTESummary.Rows.Clear()
        qgFTESummaryAD.Rows.Clear()
        ' The history grid is filled before the empty check, so it is shown even when there are no
        ' month records.
        LoadFTESummaryHistory(Datefrom, Dateto)

        If bcms Is Nothing OrElse bcms.Length = 0 Then Exit Sub

        Dim SortedMonth As New SortedList(Of Integer, D_BFTE_CTL_MONTH)
        Dim bcm As D_BFTE_CTL_MONTH

        ' Month index counts from July as Month − 6, wrapped by adding 12 when ≤ 0: July → 1,
        ' December → 6, January → −5 + 12 = 7, June → 12.
        Dim startMonth As Integer = DateFrom.Month - 6
        Dim endMonth As Integer = DateTo.Month - 6
        Dim startDay As Integer = DateFrom.Day
        Dim endDay As Integer = DateTo.Day

        If startMonth <= 0 Then startMonth += 12
        If endMonth <= 0 Then endMonth += 12

        For Each bcm In bcms
            ' Keying by month index lets the next loop walk months in order; Add throws if two
            ' in-range records share a month index.
            If bcm.BfcmMonth >= startMonth AndAlso bcm.BfcmMonth <= endMonth Then SortedMonth.Add(bcm.BfcmMonth, bcm)
        Next

        ' The grid needs at least columns.Length columns, because headers are set by position.
        For i = 0 To columns.Length - 1
            headerText = ColumnHeaderTextFTE(columns(i))
            qgFTESummaryAD.Columns(i).HeaderText = headerText
        Next

        '----for ActualDousted
        Dim s1(5) As Double
        ' s1 has six slots (0..5); Actual(s1.Length) declares indexes 0..6, so the extra last cell
        ' holds the date.
        Dim Actual(s1.Length) As String
        Dim budgeteds As New List(Of ValDate)
        Dim positions As New List(Of ValDate)
        Dim positionsAL As New List(Of ValDate)
        Dim positionsAX As New List(Of ValDate)
        Dim REL As New List(Of ValDate)
        Dim assigned As New List(Of ValDate)
        Dim assignedA As New List(Of ValDate)
        Dim assignedAX As New List(Of ValDate)
        Dim FAB As New List(Of ValDate)
        ' Positions in the day series of the days to list beneath the summary row.
        Dim highlightIndexes As New List(Of Integer)
        Dim highLightSelected As New List(Of String)
        Dim firstRow As Boolean = True
        Dim indd As Integer = -1


        ' The trimmed non-blank codes decide which series' changes cause a day to be listed.
        For z As Integer = 0 To columns.Length - 1
            If Not columns(z).Trim = "" Then
                highLightSelected.Add(columns(z).Trim)
            End If
        Next

        For se = startMonth To endMonth
            If SortedMonth.ContainsKey(se) Then
                bcm = SortedMonth(se)
                ' fi is the day offset within the month, up to the record's BfcmDays daily slots.
                For fi = 0 To bcm.BfcmDays - 1
                    ValDte = FSY.AddMonths(bcm.BfcmMonth - 1).AddDays(fi)
                    ' Days before Datefrom are skipped; the first day after Dateto ends this
                    ' month, and the check after the day loop then ends the month loop too.
                    If ValDte < Datefrom Then Continue For
                    If ValDte > Dateto Then Exit For
                    ' All nine lists gain exactly one entry per in-range day, so indd indexes the
                    ' same day in each.
                    indd += 1
                    budgeteds.Add(New ValDate(bcm.BfcmBfteBudget(fi), ValDte))
                    positions.Add(New ValDate(bcm.BfcmBftePos(fi), ValDte))
                    positionsAL.Add(New ValDate(bcm.BfcmBftePosAdj(fi), ValDte))
                    ' PX and AX are base plus adjustment. FA is budget − positions − position
                    ' adjustment + released; budget 10, pos 6, adj 1, rel 0.5 gives FA 3.5.
                    positionsAX.Add(New ValDate(bcm.BfcmBftePos(fi) + bcm.BfcmBftePosAdj(fi), ValDte))
                    REL.Add(New ValDate(bcm.BfcmBftePosRel(fi), ValDte))
                    assigned.Add(New ValDate(bcm.BfcmBfteAssign(fi), ValDte))
                    assignedA.Add(New ValDate(bcm.BfcmBfteAssignAdj(fi), ValDte))
                    assignedAX.Add(New ValDate(bcm.BfcmBfteAssign(fi) + bcm.BfcmBfteAssignAdj(fi), ValDte))
                    FAB.Add(New ValDate(bcm.BfcmBfteBudget(fi) - bcm.BfcmBftePos(fi) - bcm.BfcmBftePosAdj(fi) + bcm.BfcmBftePosRel(fi), ValDte))
                    ' The first in-range day has no predecessor, so it is always listed, and only
                    ' its budget delta is set here.
                    If firstRow Then
                        budgeteds(indd).Delta = 0
                        highlightIndexes.Add(indd)
                        firstRow = False
                    Else
                        ' The lists run continuously across months, so a delta compares with the
                        ' previous day even over a month boundary; budget 12.0 after 10.5 gives
                        ' delta 1.5.
                        budgeteds(indd).Delta = budgeteds(indd).Value - budgeteds(indd - 1).Value
                        positions(indd).Delta = positions(indd).Value - positions(indd - 1).Value
                        positionsAL(indd).Delta = positionsAL(indd).Value - positionsAL(indd - 1).Value
                        positionsAX(indd).Delta = positionsAX(indd).Value - positionsAX(indd - 1).Value
                        REL(indd).Delta = REL(indd).Value - REL(indd - 1).Value
                        assigned(indd).Delta = assigned(indd).Value - assigned(indd - 1).Value
                        assignedA(indd).Delta = assignedA(indd).Value - assignedA(indd - 1).Value
                        assignedAX(indd).Delta = assignedAX(indd).Value - assignedAX(indd - 1).Value
                        FAB(indd).Delta = FAB(indd).Value - FAB(indd - 1).Value

                        ' A day is listed when any selected series differs from the day before;
                        ' changes in unselected series are ignored.
                        If (highLightSelected.Contains("BU") AndAlso budgeteds(indd).Value <> budgeteds(indd - 1).Value) OrElse
                        (highLightSelected.Contains("P") AndAlso positions(indd).Value <> positions(indd - 1).Value) OrElse
                        (highLightSelected.Contains("PA") AndAlso positionsAL(indd).Value <> positionsAL(indd - 1).Value) OrElse
                        (highLightSelected.Contains("PX") AndAlso positionsAX(indd).Value <> positionsAX(indd - 1).Value) OrElse
                        (highLightSelected.Contains("R") AndAlso REL(indd).Value <> REL(indd - 1).Value) OrElse
                        (highLightSelected.Contains("A") AndAlso assigned(indd).Value <> assigned(indd - 1).Value) OrElse
                        (highLightSelected.Contains("AA") AndAlso assignedA(indd).Value <> assignedA(indd - 1).Value) OrElse
                        (highLightSelected.Contains("AX") AndAlso assignedAX(indd).Value <> assignedAX(indd - 1).Value) OrElse
                        (highLightSelected.Contains("FA") AndAlso FAB(indd).Value <> FAB(indd - 1).Value) Then
                            highlightIndexes.Add(indd)
                        End If
                    End If
                Next
                If ValDte > Dateto Then Exit For
            End If
        Next

        ' No day fell inside the range, so only the headers and history remain.
        If indd < 0 Then Exit Sub

        ' i is the output slot. A blank code still uses a slot, leaving an empty cell. A code not
        ' listed here leaves i unchanged, so later codes move one slot left.
        i = 0
        For fi = 0 To columns.Length - 1
            Select Case columns(fi).Trim
                Case ""
                    i += 1
                Case "BU"
                    s1(i) = budgeteds(indd).Value
                    i += 1
                Case "P"
                    s1(i) = positions(indd).Value
                    i += 1
                Case "PA"
                    s1(i) = positionsAL(indd).Value
                    i += 1
                Case "PX"
                    ' Summing positions and adjustment gives the same value as positionsAX for
                    ' that day.
                    s1(i) = positions(indd).Value + positionsAL(indd).Value
                    i += 1
                Case "R"
                    s1(i) = REL(indd).Value
                    i += 1
                Case "A"
                    s1(i) = assigned(indd).Value
                    i += 1
                Case "AA"
                    s1(i) = assignedA(indd).Value
                    i += 1
                Case "AX"
                    s1(i) = assigned(indd).Value + assignedA(indd).Value
                    i += 1
                Case "FA"
                    s1(i) = budgeteds(indd).Value - positions(indd).Value - positionsAL(indd).Value + REL(indd).Value
                    i += 1
            End Select
        Next

        For i = 0 To s1.Length - 1
            ' Zero shows as blank; other values get four decimals and thousands separators, so
            ' 1234.5 becomes "1,234.5000".
            If s1(i) <> 0 Then Actual(i) = Format(s1(i), "#,##0.0000") Else Actual(i) = ""
        Next
        Actual(UBound(Actual)) = TELTANORDateString(budgeteds(indd).Dte)

        ' Added first, the latest-day summary becomes row 0; freezing it, colouring it turquoise
        ' and thickening its divider keep it apart above the listed days.
        qgFTESummaryAD.AddRow(Actual)
        qgFTESummaryAD.Rows(0).Frozen = True
        defaultCellStyle = qgFTESummaryAD.Rows(0).DefaultCellStyle
        defaultCellStyle.BackColor = Color.MediumTurquoise
        qgFTESummaryAD.Rows(0).DividerHeight = 3
        qgFTESummaryAD.Rows(0).DefaultCellStyle = defaultCellStyle

        '-----for Actual
        If highlightIndexes.Count = 0 Then
            Exit Sub
        End If
        Dim s(5) As Double
        Dim Actuals(s.Length) As String
        ' Walking the list backwards puts the newest listed day directly under the summary row.
        For k As Integer = highlightIndexes.Count - 1 To 0 Step -1

            indd = highlightIndexes.Item(k)
            i = 0
            For fi = 0 To columns.Length - 1
                Select Case columns(fi).Trim
                    Case ""
                        i += 1
                    Case "BU"
                        ' optActuals chooses absolute values over day-to-day deltas for listed
                        ' days; the summary row always shows values.
                        If optActuals.Checked = True Then
                            s(i) = budgeteds(indd).Value
                        Else
                            s(i) = budgeteds(indd).Delta
                        End If
                        i += 1
                    Case "P"
                        If optActuals.Checked = True Then
                            s(i) = positions(indd).Value
                        Else
                            s(i) = positions(indd).Delta
                        End If
                        i += 1
                    Case "PA"
                        If optActuals.Checked = True Then
                            s(i) = positionsAL(indd).Value
                        Else
                            s(i) = positionsAL(indd).Delta
                        End If
                        i += 1
                    Case "PX"
                        If optActuals.Checked = True Then
                            s(i) = positions(indd).Value + positionsAL(indd).Value
                        Else
                            s(i) = positions(indd).Delta + positionsAL(indd).Delta
                        End If
                        i += 1
                    Case "R"
                        If optActuals.Checked = True Then
                            s(i) = REL(indd).Value
                        Else
                            s(i) = REL(indd).Delta
                        End If
                        i += 1
                    Case "A"
                        If optActuals.Checked = True Then
                            s(i) = assigned(indd).Value
                        Else
                            s(i) = assigned(indd).Delta
                        End If
                        i += 1
                    Case "AA"
                        If optActuals.Checked = True Then
                            s(i) = assignedA(indd).Value
                        Else
                            s(i) = assignedA(indd).Delta
                        End If
                        i += 1
                    Case "AX"
                        If optActuals.Checked = True Then
                            s(i) = assigned(indd).Value + assignedA(indd).Value
                        Else
                            s(i) = assigned(indd).Delta + assignedA(indd).Delta
                        End If
                        i += 1
                    Case "FA"
                        If optActuals.Checked = True Then
                            s(i) = budgeteds(indd).Value - positions(indd).Value - positionsAL(indd).Value + REL(indd).Value
                        Else
                            ' The combined delta equals the change in FA; budget +1, positions
                            ' +0.5, adjustment 0, released 0 gives 0.5.
                            s(i) = budgeteds(indd).Delta - positions(indd).Delta - positionsAL(indd).Delta + REL(indd).Delta
                        End If
                        i += 1
                End Select
            Next

            For i = 0 To s.Length - 1
                If s(i) <> 0 Then Actuals(i) = Format(s(i), "#,##0.0000") Else Actuals(i) = ""
            Next
            ' The date comes from budgeteds, because every series carries the same date at a given
            ' index.
            Actuals(UBound(Actuals)) = TELTANORDateString(budgeteds(indd).Dte)

            qgFTESummaryAD.AddRow(Actuals)

        Next
        DisplayMsg("")

    End Sub
    ''' <summary>
    ''' Lists, in qgFTESummary, each transaction in _HistoryDictionary whose effective date lies
    ''' between Datefrom and Dateto inclusive, with amount, description, flag and audit details.
    ''' </summary>
    Private Sub LoadFTESummaryHistory(ByVal Datefrom As Date, ByVal Dateto As Date)

        Dim qg As TELTANORGridNET
        Dim row As Integer
        Dim tran As D_BFTE_CTL_TRANS
        Dim cnt As Integer

        qg = qgFTESummary
        qg.Rows.Clear()
        If _HistoryDictionary Is Nothing Then Exit Sub

        ' The first pass only counts matches, so all rows can be added at once before cells are
        ' written by index.
        For Each pair As KeyValuePair(Of String, D_BFTE_CTL_TRANS) In _HistoryDictionary
            tran = pair.Value
            If tran.BfctEffDate >= Datefrom AndAlso tran.BfctEffDate <= Dateto Then
                cnt += 1
            End If
        Next

        If cnt = 0 Then Exit Sub
        qg.AddRow(cnt)
        ' Rows are filled from the last index upward, so the grid shows the dictionary's
        ' enumeration order reversed.
        row = cnt - 1

        For Each pair As KeyValuePair(Of String, D_BFTE_CTL_TRANS) In _HistoryDictionary
            tran = pair.Value

            If tran.BfctEffDate >= Datefrom AndAlso tran.BfctEffDate <= Dateto Then

                ' A failing cell write is ignored, and row still moves down by one, so each later
                ' transaction keeps its own row.
                Try

                    qg.SetCellValue(qg.Columns("colSUM_EffectiveDate").Index, row, Format(tran.BfctEffDate, "MM/dd/yyyy"))
                    qg.SetCellValue(qg.Columns("colSUM_Budgeted").Index, row, Format(tran.BfctBfteAmt, "#,##0.0000"))
                    qg.SetCellValue(qg.Columns("colSUM_Description").Index, row, Trim(tran.BfctDesc))
                    qg.SetCellValue(qg.Columns("colSUM_F").Index, row, tran.BfctTranFlag)
                    qg.SetCellValue(qg.Columns("colSUM_AuditID").Index, row, tran.BfctAuditId)
                    qg.SetCellValue(qg.Columns("colSUM_AuditDate").Index, row, Format(tran.BfctAuditDate, "MM/dd/yyyy"))
                    ' The stored audit time is turned into HH:mm:ss text by HPTimetoStrMulti.
                    qg.SetCellValue(qg.Columns("colSUM_AuditTime").Index, row, HPTimetoStrMulti(tran.BfctAuditTime, "HH:mm:ss"))
                    qg.SetCellValue(qg.Columns("colSUM_AuditTime").Index, row, HPTimetoStrMulti(tran.BfctAuditTime, "HH:mm:ss"))

                Catch ex As Exception
                End Try
                row -= 1

            End If
        Next
    End Sub
#End Region

#Region "(AE) Employee Position Control"
    ''' <summary>
    ''' Fetches the fiscal year's salary schedules from the server, adds the model "00" ones to
    ''' _SSdic, and rebuilds _SSTable as a Value/Description list for combo cells.
    ''' </summary>
    Private Sub GetSalarySchedules(ByVal FY As String)
        Dim schedules() As SalarySchedule
        Dim s As Integer
        Dim value As String
        Dim desc As String
        Dim modelNumber As String
        Dim pm As PlacementMode
        Dim HashKey As String
        Dim column As DataColumn

        DisplayMsg("getting Salary Schedules for " & getFullYear(FY) & " ...")

        ' The table is built once; later calls only clear its rows, so the same DataTable object
        ' stays the DataSource of the combo cells.
        If _SSTable Is Nothing Then
            _SSTable = New DataTable
            column = New DataColumn("Value", GetType(String))
            _SSTable.Columns.Add(column)
            column = New DataColumn("Description", GetType(String))
            _SSTable.Columns.Add(column)
        Else
            _SSTable.Rows.Clear()
        End If

        qgSS.Rows.Clear()

        ' The user's enhanced-mode flag picks the placement mode sent with the request.
        If _PostctlUsersec.EnhancedMode Then
            pm = PlacementMode.Enhanced
        Else
            pm = PlacementMode.Standard
        End If
        schedules = GetAllSalarySchedules(_MySocketProxy, TELTANORNetBase.TELTANORClass.UserDiNo, FY, pm)
        If schedules IsNot Nothing AndAlso schedules.Length <> 0 Then

            For s = 0 To schedules.Length - 1
                modelNumber = schedules(s).ModelNumber
                ' Only model "00" schedules enter the cache.
                If modelNumber = "00" Then
                    value = schedules(s).ScheduleNumber
                    desc = schedules(s).Name
                    ' The key joins FY, schedule number and model, each as 2-character
                    ' fixed-length text padded with '0'; GetSSName builds the same key. _SSdic is
                    ' not cleared, so earlier years stay cached and an existing key keeps its
                    ' first schedule.
                    HashKey = TELTANORNetBase.CoreRoutines.GetFixedLengthString(FY, 2, "0"c, False) & TELTANORNetBase.CoreRoutines.GetFixedLengthString(value, 2, "0"c, False) & TELTANORNetBase.CoreRoutines.GetFixedLengthString(modelNumber, 2, "0"c, False)
                    If Not _SSdic.ContainsKey(HashKey) Then _SSdic.Add(HashKey, schedules(s))
                End If
            Next

            ' A blank first row gives an empty choice; the final count subtracts it.
            _SSTable.Rows.Add("", "")
            For Each pair As KeyValuePair(Of String, SalarySchedule) In _SSdic
                Dim SSk As SalarySchedule = pair.Value
                ' _SSdic can hold every year loaded so far, so year and model are filtered again;
                ' non-numeric schedule numbers are left out. Each description reads "number -
                ' name".
                If IsNumeric(SSk.ScheduleNumber) AndAlso SSk.Year = FY AndAlso SSk.ModelNumber = "00" Then
                    value = SSk.ScheduleNumber
                    desc = SSk.Name
                    _SSTable.Rows.Add(value, value + " - " + desc)
                End If
            Next
            ' AcceptChanges marks the new rows as unchanged.
            _SSTable.AcceptChanges()
            Try
                qgSS.Rows.Clear()

                For Each row As DataGridViewRow In qgSS.Rows
                    Dim cell As DataGridViewComboBoxCell = TryCast(row.Cells(0), DataGridViewComboBoxCell)
                    If cell IsNot Nothing Then
                        cell.DataSource = _SSTable
                        cell.DisplayMember = "Description"
                        cell.ValueMember = "Value"
                    End If
                Next
            Catch ex As Exception
            End Try

        End If

        DisplayMsg(CStr(_SSTable.Rows.Count - 1) & " Salary Schedules")

    End Sub

    ''' <summary>
    ''' Committing a new schedule choice clears the not-on-file notice.
    ''' </summary>
    Private Sub qcbSS_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        qlScheduleNotOnFile.Text = ""
    End Sub
    ''' <summary>
    ''' Returns the cached name of model "00" schedule SSNo for year yr, or "" when either input is
    ''' blank or the key is not in _SSdic.
    ''' </summary>
    Private Function GetSSName(ByVal yr As String, ByVal SSNo As String) As String
        Dim desc As String
        Dim value As String
        Dim modelNumber As String
        Dim HashKey As String

        If Trim(SSNo) = "" OrElse yr.Trim = "" Then Return ""
        modelNumber = "00"
        HashKey = TELTANORNetBase.CoreRoutines.GetFixedLengthString(yr, 2, "0"c, False) & TELTANORNetBase.CoreRoutines.GetFixedLengthString(SSNo, 2, "0"c, False) & TELTANORNetBase.CoreRoutines.GetFixedLengthString(modelNumber, 2, "0"c, False)

        If Not _SSdic.ContainsKey(HashKey) Then
            Return ""
        Else
            desc = _SSdic(HashKey).Name
            Return desc
        End If

    End Function
#End Region

    ''' <summary>
    ''' Refetches one control header by year, ID, key field and schedule code, then refreshes the
    ''' header cache, the qgBC row and the detail views from it.
    ''' </summary>
    Private Sub ReLoadBFTEControl(ByVal FY As String, ByVal ID As String, ByVal KeyField As String, ByVal SalaryScheduleCode As String)

        qgEffective.Rows.Clear()
        qgHistory.Rows.Clear()
        DisplayMsg("getting BFTE Control #" & ID & " for " & getFullYear(FY) & " ...")
        Dim BCH As D_BFTE_CTL_HDR
        Dim headers() As D_BFTE_CTL_HDR
        Dim bkidx As Integer
        Dim SearchParms As New BFTEControlHeaderSearchParms

        ' no need to load the Agency and Salary
        SearchParms.DiNo = TELTANORNetBase.TELTANORClass.UserDiNo
        SearchParms.FY = FY
        SearchParms.IDNo = ID
        SearchParms.KeyField = KeyField
        SearchParms.SalaryScheduleCode = SalaryScheduleCode

        ' With no match, the stored error text is shown with its "Error:  " prefix removed, and
        ' nothing else changes.
        headers = GetBFTEControlHeaders(_MySocketProxy, SearchParms)
        If headers Is Nothing OrElse headers.Length = 0 Then
            DisplayMsg(Replace(_GetBFTEControlHeaderResultErrorMsg, "Error:  ", ""))
            Exit Sub
        End If

        ' Only the first returned header is used.
        BCH = headers(0)
        DisplayMsg("Loading BFTE Control Header ...")
        ' The cached header and its grid row are updated only when GetBCHIndex finds a slot for
        ' this year and ID.
        bkidx = GetBCHIndex(FY, ID)
        If bkidx >= 0 Then
            BCHs(bkidx) = BCH
            Dim status As String
            For r As Integer = 0 To qgBC.Rows.Count - 1
                ' The row is matched on year in cell 2 and ID in cell 3; cells 4, 6 and 1 take the
                ' key field, schedule number and status, and the current cell moves to the row.
                If GetCellValue_String(qgBC, r, 2, "", "") = FY AndAlso GetCellValue_String(qgBC, r, 3, "", "") = ID Then
                    qgBC.Rows(r).Cells(4).Value = BCH.BfchField
                    qgBC.Rows(r).Cells(6).Value = BCH.BfchSsNo
                    qgBC.Rows(r).Cells(1).Value = BCH.BfchStatus
                    qgBC.CurrentCell = qgBC.Rows(r).Cells(0)
                    ' Status "D" colours the grid row and the matching tree node yellow with red
                    ' text.
                    If BCH.BfchStatus = "D" Then
                        qgBC.ChangeARowsBackColor(r, System.Drawing.Color.Yellow)
                        qgBC.ChangeARowsForeColor(r, System.Drawing.Color.Red)
                        Dim TreeNode1 As TreeNode
                        Dim TreeNode2 As TreeNode = Nothing
                        TreeNode1 = Nothing
                        If FindInTree(ID, TreeNode1, False, TreeNode2) = True Then
                            If Not TreeNode2 Is Nothing Then
                                If BCH.BfchStatus = "D" Then
                                    TreeNode2.ForeColor = Color.Red
                                    TreeNode2.BackColor = Color.Yellow
                                End If
                            End If
                        End If
                    End If
                    Exit For
                End If
            Next
        End If

        ' The detail views reload from the fresh header, after the cache and grid row are updated.
        SetValues(BCH)
        GetScheds(BCH)
        getBFTECtlTransRecords(BCH)
        DisplayMsg("")

    End Sub

End Class
