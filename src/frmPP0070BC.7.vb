' Lets the user load budgeted FTE control headers for a fiscal year, edit effective-dated
' transaction rows, and pick a salary schedule with its start and end ranges per grid row.
' RetrieveBFTEControl is the entry point for loading. On a fresh load it also refreshes the salary
' schedules and the system parms that later range logic reads from _SystemParms. Range definitions
' come from the server once per Di, year and schedule and are cached in _Rangedic. The schedule
' combo handlers and SetqgSSRanges build a range list from that cache and bind it to both range
' columns of the qgSS row. Most handlers do nothing in view mode or before _FormIsLoaded is set.
Partial Public Class frmPP0070BC
    Inherits System.Windows.Forms.Form

#Region "Private Fields"
    '3/22/10: Swapping values for FY, BCH, & SSTable

    'TFS 73685


    '36170

#End Region

#Region "Controls"
#End Region

#Region "Get Data"
    ''' <summary>
    ''' Append=False rebuilds everything for the year: it clears the headers grid and reloads salary
    ''' schedules and system parms before the search. Append=True with a numeric ID fetches only
    ''' that control and adds it to the end of BCHs. With a non-numeric ID it falls back to a full
    ''' search that replaces BCHs.
    ''' </summary>
    Private Sub RetrieveBFTEControl(ByVal FY As String, ByVal ID As String, _
                                    ByVal KeyField As String, ByVal SalaryScheduleCode As String, _
                                    ByVal Append As Boolean)
        Dim calldata As GlobalServerCalls.BFTEControlHeaderSearchParms
        Dim arr() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR
        Dim indx As Integer
        '3/17/10: Moving GetSalarySchedules here, and retrieving it just once
        '6/8/11: Moving system parms call here - This form gets called a lot more frequently now (so that
        'you can retrieve a list of BFTE Controls based on overlapping dates)
        qgEffective.Rows.Clear()
        ' The effective and history grids are always cleared first, so after an append no detail
        ' rows are shown until a header is picked again.
        qgHistory.Rows.Clear()

        ClearFields()

        If Not Append Then
            qgBC.Rows.Clear()
            GetSalarySchedules(FY)

            RetrieveBFTESysParms(FY)
            ' With no parms row, both labels are blanked. Otherwise only element 0 is used.
            If _SystemParms Is Nothing OrElse _SystemParms.Length = 0 Then
                qlAcPrompt.Text = ""
                qlAcHeading.Text = ""
            Else
                qlAcPrompt.Text = _SystemParms(0).BfspAcPrompt
                qlAcHeading.Text = _SystemParms(0).BfspAcHeading
            End If

            DisplayMsg("getting BFTE Control for " & getFullYear(FY) & " ...")
        Else
            DisplayMsg("getting newly added BFTE Control #" & ID & " ...")
        End If

        'ID identifies the newly added personnel control
        calldata = New GlobalServerCalls.BFTEControlHeaderSearchParms

        calldata.DiNo = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
        calldata.FY = FY
        calldata.IDNo = ID
        calldata.KeyField = KeyField
        calldata.SalaryScheduleCode = SalaryScheduleCode
        ' This is the append path. The search result is added after the headers already held
        ' instead of replacing them.
        If Append AndAlso IsNumeric(ID) Then    'TFS 71218
            'TFS 71218
            arr = GlobalServerCalls.GetBFTEControlHeaders(EntryPoint._MySocketProxy, calldata)
            If Not arr Is Nothing AndAlso arr.Length > 0 Then
                ' Example: BCHs holds 3 headers and arr holds 2. indx becomes 3, ReDim Preserve
                ' raises the upper bound to 4, and arr(0) and arr(1) land in slots 3 and 4.
                If Not BCHs Is Nothing AndAlso BCHs.Length > 0 Then
                    indx = BCHs.Length
                    ReDim Preserve BCHs(BCHs.Length + arr.Length - 1)
                    For i As Integer = 0 To arr.Length - 1
                        BCHs(indx + i) = arr(i)     'TFS72289
                    Next
                Else
                    BCHs = arr
                End If
            End If
        Else
            BCHs = GlobalServerCalls.GetBFTEControlHeaders(EntryPoint._MySocketProxy, calldata)
        End If

        ' On an empty result the server's error text is shown without its "Error:  " prefix, and
        ' the routine leaves before the grids are reloaded and before the form is switched to view
        ' mode.
        If BCHs Is Nothing OrElse BCHs.Length = 0 Then
            'nothing found
            DisplayMsg(Replace(GlobalServerCalls._GetBFTEControlHeaderResultErrorMsg, "Error:  ", ""))
            Exit Sub
        End If

        DisplayMsg("Loading BFTE Controls ...")
        ' LoadBCHs has to run before FillTreeAll. The form ends in view mode, so edits need an
        ' explicit mode change afterwards.
        LoadBCHs()
        FillTreeAll() 'TFS72559

        SetFormMode(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DM_View)

        DisplayMsg("")
    End Sub

    ''' <summary>
    ''' Fetches the system parms for the year into _SystemParms. RetrieveBFTEControl reads the
    ''' prompt and heading from element 0. SetqgSSRanges reads the range-required flag from it.
    ''' </summary>
    Private Sub RetrieveBFTESysParms(ByVal FY As String)
        DisplayMsg("getting BFTE System Parms for " & getFullYear(FY) & " ...")
        Try
            Dim calldata As New GlobalServerCalls.BFTESystemParmsSearchParms
            calldata.DiNo = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
            calldata.FY = FY

            ' Any failure is swallowed and _SystemParms is left empty.
            _SystemParms = GlobalServerCalls.GetBFTESystemParms(EntryPoint._MySocketProxy, calldata)
        Catch ex As Exception
            _SystemParms = Nothing
        End Try
        ' Reapplies the current mode unchanged, presumably so the controls SetFormMode touches are
        ' refreshed once the new parms are loaded.
        SetFormMode(_mode)
        DisplayMsg("")
    End Sub

#End Region

#Region "Effective grid"
    ''' <summary>
    ''' Runs after a cell loses focus. The edit has already been accepted, so the handler normalises
    ''' the stored value and reports problems through DisplayMsg instead of cancelling. Nothing is
    ''' checked in view mode.
    ''' </summary>
    Private Sub qgEffective_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgEffective.CellValidated
        Dim blnerror As Boolean
        Dim dtEfctv As Date
        Dim dblNewTotal As Double
        Dim blnEmptyBudget As Boolean
        Dim strEffective As String

        'Validate Effective
        DisplayMsg("")
        If _mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DM_View Then Exit Sub

        If e.ColumnIndex = qgEffective.Columns("colE_Effective").Index Then
            ' Column 1 holds the effective date and column 2 holds the budgeted amount. A blank
            ' date is allowed through untouched.
            strEffective = GetCellValue_String(qgEffective, e.RowIndex, 1, "", "")
            If strEffective = "" Then
                'Do nothing - just let it go by
                Exit Sub
            End If

            dtEfctv = GetCellValue_Date(qgEffective, e.RowIndex, blnerror, 1, "", Date.MinValue)
            If blnerror Then
                DisplayMsg("Entry is not a date")
                Exit Sub
            End If

            'If accepted format is 4 digit date & slashes, but the user enters only the last 2 digits
            '   of the year, change it to 4 digits
            If isZeroDate(dtEfctv) Then
                If Not IsDate(strEffective) Then
                    Dim arr() As String

                    arr = Split(strEffective, "/")
                    If arr.Length = 3 AndAlso IsNumeric(arr(0)) AndAlso IsNumeric(arr(1)) AndAlso IsNumeric(arr(2)) Then
                        Try
                            dtEfctv = DateSerial(getFullYear(arr(2)), arr(0), arr(1))
                        Catch ex As Exception
                            DisplayMsg("Entry is not a date")
                            Exit Sub
                        End Try
                    Else
                        DisplayMsg("Entry is not a date")
                        Exit Sub
                    End If
                Else
                    dtEfctv = CDate(strEffective)
                End If
            End If
            ' A date that is still zero after parsing, as from 00/00/00, clears the cell. Any
            ' other date is written back in the standard string form, so later reads see one
            ' consistent format.
            If isZeroDate(dtEfctv) Then
                'Could be from the user entering 00/00/0000,or 00/00/00
                qgEffective.SetCellValue(1, e.RowIndex, "")
                Exit Sub
            Else
                qgEffective.SetCellValue(1, e.RowIndex, TELTANORDateString(dtEfctv))
            End If
            'make sure it's within the Fiscal Year
            If FormatNumericTextBox(qtbFY, 0) <> "" Then
                If Not IsDateInFiscalYear(qtbFY.Text, dtEfctv) Then
                    DisplayMsg("date is not within fiscal year " & qtbFY.Text)
                    Exit Sub
                End If
            End If
        ElseIf e.ColumnIndex = qgEffective.Columns("colE_Budgeted").Index Then
            ' This flag is True when the row's effective date holds a real, non-zero date. In that
            ' case the amount is always reformatted, for example 1234.5 becomes "1,234.5000". A
            ' blank amount is read as 0 and shows as "0.0000".
            blnEmptyBudget = Not isZeroDate(GetCellValue_Date(qgEffective, e.RowIndex, blnerror, 1, "", Date.MinValue))
            strEffective = GetCellValue_String(qgEffective, e.RowIndex, 2, "", "")
            If blnEmptyBudget OrElse strEffective <> "" Then
                ' Non-numeric text is cleared before the reformat, so it never reaches
                ' ValidateCtrlTrans.
                If Not IsNumeric(strEffective) Then
                    qgEffective.SetCellValue(2, e.RowIndex, "")
                End If

                If blnEmptyBudget Then
                    dblNewTotal = GetCellValue_Double(qgEffective, e.RowIndex, 2, "", 0)
                    qgEffective.SetCellValue(2, e.RowIndex, Format(dblNewTotal, "#,##0.0000"))
                End If
                'ValidateCtrlTrans might be called twice.
                If ValidateCtrlTrans() Then
                    DisplayMsg("")
                Else
                    DisplayMsg("Projected total is negative")
                End If

            End If

        ElseIf e.ColumnIndex = qgEffective.Columns("colE_Description").Index Then
        End If
    End Sub
    ''' <summary>
    ''' Column 0 is the remove button. EndEdit commits any pending edit first, so RemoveRow works on
    ''' committed values. The uncommitted new row can't be removed, so its three data cells are
    ''' reset to DBNull instead.
    ''' </summary>
    Private Sub qgEffective_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgEffective.CellContentClick
        If e.ColumnIndex = 0 Then
            With qgEffective
                .EndEdit()
                If e.RowIndex <> -1 AndAlso e.ColumnIndex <> -1 Then
                    If .Rows(e.RowIndex).IsNewRow Then
                        .Rows(e.RowIndex).Cells("colE_Effective").Value = System.DBNull.Value
                        .Rows(e.RowIndex).Cells("colE_Budgeted").Value = System.DBNull.Value
                        .Rows(e.RowIndex).Cells("colE_Description").Value = System.DBNull.Value
                    Else
                        .RemoveRow(e.RowIndex)
                    End If
                End If
            End With

        End If
    End Sub
    ''' <summary>
    ''' Skipped while _FormIsLoaded is false, so rows added during a load are not stamped. The
    ''' ColumnCount guard makes sure cell 4 exists before it is set to "A" and locked.
    ''' </summary>
    Private Sub qgEffective_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles qgEffective.RowsAdded
        'if this came from SSOU refresh, we don't want to do the following
        If _FormIsLoaded Then
            With qgEffective
                If .ColumnCount > 3 Then
                    .Rows(e.RowIndex).Cells(0).Value = "Remove"
                    .Rows(e.RowIndex).Cells(0).ToolTipText = "Remove this row from the grid"
                    .Rows(e.RowIndex).Cells(4).Value = "A"
                    .Rows(e.RowIndex).Cells(4).ReadOnly = True
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Handles both the toolbar button and the menu item. It switches to the first tab and puts the
    ''' current cell on the last grid row so the user can start typing there. Any failure is
    ''' ignored, and focus is set again afterwards.
    ''' </summary>
    Private Sub tsbAddTransactions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddTransactions.Click, tsmAddTransactions.Click
        Try
            TabControl1.SelectedIndex = 0

            qgEffective.Focus()
            If qgEffective.RowCount > 0 Then

                qgEffective.CurrentCell = qgEffective.Rows(qgEffective.RowCount - 1).Cells(0)
            End If

        Catch ex As Exception

        End Try
        qgEffective.Focus()

    End Sub

#End Region

#Region "Range Defs"


    ''' <summary>
    ''' Cache keys in _Rangedic are Di &amp; yr &amp; SSNo &amp; model &amp; range. The first six
    ''' characters identify a schedule, so the prefix test only matches when Di, yr and SSNo
    ''' together are six characters long, as with the two-character values the callers pass. Without
    ''' RefreshRangeDefs, a cached schedule returns at once with no server call.
    ''' </summary>
    Private Sub GetRangeDefs(ByVal yr As String, ByVal Di As String, ByVal SSNo As String, Optional ByVal RefreshRangeDefs As Boolean = False)
        ' Nothing is fetched while the form is closing.
        If _FormIsClosing Then Exit Sub

        If _Rangedic Is Nothing Then _Rangedic = New Dictionary(Of String, TELTANORSystem.Databases.PERPAY.D_PC_RANGE_DEF)


        Try
            Dim calldata As New GlobalServerCalls.PCRangeCall
            'Database objects can be referred to from here. TFS73685
            calldata.Di = Di
            calldata.FY = yr
            calldata.SchedNo = SSNo
            calldata.Model = "00"
            calldata.Range = ""
            'do first, so I don't have to go through the collection if not necessary
            Dim subStr As String = calldata.Di & calldata.FY & calldata.SchedNo
            Dim exists As Boolean
            ' A dictionary can't be changed while it is being enumerated. So in refresh mode, one
            ' matching key is removed, the For Each is left, and the scan starts again until a
            ' full pass finds no match. In normal mode, the first match leaves the Try, so the
            ' server is not called.
            Do
                exists = False
                For Each kvp As KeyValuePair(Of String, TELTANORSystem.Databases.PERPAY.D_PC_RANGE_DEF) In _Rangedic
                    If kvp.Key.Substring(0, 6) = subStr Then
                        If RefreshRangeDefs Then
                            exists = True
                            _Rangedic.Remove(kvp.Key)
                            Exit For
                        Else
                            Exit Try
                        End If
                    End If
                Next
            Loop Until Not (RefreshRangeDefs And exists)
            DisplayMsg("Getting Ranges for Schedule " & calldata.SchedNo & " ...")
            ' If the call returns Nothing, arr.Length throws. The Catch below then leaves both
            ' PCRangeDefs and the cache as they were.
            Dim arr() As TELTANORSystem.Databases.PERPAY.D_PC_RANGE_DEF = GlobalServerCalls.CallForRangeDefs(calldata)
            'TFS73685
            For i As Integer = 0 To arr.Length - 1
                'add sorting key
                arr(i).PraRfu = Format(arr(i).PraRankOrder, "00.00")
                'Tag original values so I can change it, and then if the user undoes it, return to Original
                arr(i).Tag = "Original"
                ' Only model "00" rows that are not flagged deleted go into the cache, and a key
                ' already present is kept. PCRangeDefs still receives the whole array, including
                ' deleted and other-model rows.
                If arr(i).PraModelNo = "00" Then
                    If Not HPYesNoToBoolean(arr(i).PraDeletedFlag) Then
                        ' The rank sort key above is fixed at two decimals, for example rank 3
                        ' becomes "03.00", so it sorts correctly as text. The "Original" tag marks
                        ' the value as received from the server.
                        subStr = calldata.Di & calldata.FY & calldata.SchedNo & calldata.Model & arr(i).PraRange
                        If Not _Rangedic.ContainsKey(subStr) Then
                            _Rangedic.Add(subStr, arr(i))
                        End If
                    End If
                End If
            Next
            PCRangeDefs = arr
        Catch ex As Exception

        End Try
        DisplayMsg("")
    End Sub

    ''' <summary>
    ''' Walks the schedule grid and, for each row with a schedule and at least one range value,
    ''' builds a label in BCTitle. Equal ends give "05(0010)". Different ends give "05(0010-0020)".
    ''' A blank end still goes into the label.
    ''' </summary>
    Private Sub UpdateBCHGridAndTreeWithRangeDefValues()
        Dim SS As String = ""
        Dim Rge1 As String = ""
        Dim Rge2 As String = ""
        Dim Rge As String = ""
        Dim BCTitle() As String = Nothing

        'wasn't doing anything with units, just taking effect dates and titles
        For Each r As DataGridViewRow In qgSS.Rows 'TFS77254 'have to do it this way
            SS = ""
            Rge1 = ""
            Rge2 = ""
            Rge = ""
            If Not r.Cells(0).Value Is Nothing Then
                SS = r.Cells(0).Value.ToString
                If SS <> "" Then
                    If Not r.Cells(2).Value Is Nothing Then
                        Rge1 = r.Cells(2).Value.ToString
                    End If
                    If Not r.Cells(3).Value Is Nothing Then
                        Rge2 = r.Cells(3).Value.ToString
                    End If
                    If Rge1 <> "" OrElse Rge2 <> "" Then
                        If Rge1 = Rge2 Then
                            Rge = SS & "(" & Rge1 & ")"
                        Else
                            Rge = SS & "(" & Rge1 & "-" & Rge2 & ")"
                        End If
                        If BCTitle Is Nothing Then
                            ReDim BCTitle(0)
                        Else
                            ReDim Preserve BCTitle(BCTitle.Length)
                        End If
                        BCTitle(BCTitle.Length - 1) = Rge
                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Linear search of PCRangeDefs. It returns the index of the first entry matching schedule,
    ''' model and range. It returns -1 when the form is closing, when nothing is loaded, or when
    ''' there is no match.
    ''' </summary>
    Private Function PCRangeDefIndexByKey(ByVal Schedule As String, ByVal Model As String, ByVal RangeNo As String) As Integer
        If _FormIsClosing Then Return -1
        If PCRangeDefs Is Nothing Then Return -1
        Dim i As Integer
        For i = 0 To PCRangeDefs.Length - 1
            With PCRangeDefs(i)
                If .PraSsNo = Schedule AndAlso .PraModelNo = Model AndAlso .PraRange = RangeNo Then
                    Return i
                End If
            End With
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Numeric ranges are passed to GetFixedLengthString with a "0" fill and False. Any other value
    ''' is trimmed and passed with a space fill and True. Both calls use a length of 4.
    ''' </summary>
    Private Function FormatRange(ByVal range As String) As String
        If IsNumeric(range) Then
            FormatRange = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(range), 4, "0"c, False)
        Else
            'code change for handling profit center ranges with 6 digits
            FormatRange = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(range), 4, " "c, True)
        End If
    End Function

#End Region

#Region "qgSS Edits"


    Private Sub qgSS_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles qgSS.CellEndEdit

    End Sub

    Private Sub qgSS_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles qgSS.CellValidating

    End Sub

    ''' <summary>
    ''' Negative indexes come from header cells. When column 0 changes, the schedule description,
    ''' which starts at character 6 of the combo text, is copied into column 1.
    ''' </summary>
    Private Sub qgSS_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles qgSS.CellValueChanged
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub
        If qgSS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then Exit Sub
        If e.ColumnIndex = 0 Then
            '2/20/09: The ranges are being entered differently
            qgSS.Rows(e.RowIndex).Cells(1).Value = Mid(qgSS.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue.ToString, 6)
        End If
    End Sub

    ''' <summary>
    ''' Handling this event at all keeps the grid from showing its default data-error dialog for
    ''' values that are not in a combo's list.
    ''' </summary>
    Private Sub qgSS_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles qgSS.DataError
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' The grid reuses editing controls, so the handler is always removed before it is added.
    ''' Otherwise each edit would add another subscription. It is attached only while the schedule
    ''' column is being edited.
    ''' </summary>
    Private Sub qgSS_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles qgSS.EditingControlShowing
        ''watch for the validating event of control in that class
        RemoveHandler e.Control.Validating, AddressOf Me.qgSSComboCell_Validating
        If qgSS.CurrentCell IsNot Nothing AndAlso qgSS.CurrentCell.ColumnIndex = 0 AndAlso CType(e.Control, ComboBox) IsNot Nothing Then
            AddHandler e.Control.Validating, AddressOf Me.qgSSComboCell_Validating
        End If
    End Sub

    ''' <summary>
    ''' Renumbers every row header from 1, then binds the new row's schedule combo to _SSTable,
    ''' showing Description and storing Value. Rows added before _FormIsLoaded is set are left
    ''' alone.
    ''' </summary>
    Private Sub qgSS_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles qgSS.RowsAdded
        If Not _FormIsLoaded Then Exit Sub 'TFS72748
        Dim indx As Integer

        For indx = 0 To qgSS.Rows.Count - 1
            qgSS.Rows(indx).HeaderCell.Value = (indx + 1).ToString

        Next
        Dim dgvcb As DataGridViewComboBoxCell
        dgvcb = TryCast(qgSS.Rows(e.RowIndex).Cells(0), DataGridViewComboBoxCell)
        If dgvcb IsNot Nothing Then
            dgvcb.DataSource = _SSTable
            dgvcb.DisplayMember = "Description"
            dgvcb.ValueMember = "Value"
        End If
    End Sub
    ''' <summary>
    ''' Runs when the schedule combo editor is validated. The first two characters of its text are
    ''' the schedule number, and character 6 onward is the description.
    ''' </summary>
    Private Sub qgSSComboCell_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim SS As String
        Dim SSDesc As String
        Dim drow As DataGridViewRow
        Dim FY As String
        Dim DiNo As String
        Dim RangeTable As DataTable
        Dim col As DataColumn
        Dim KeyValue As String
        Dim kvp As KeyValuePair(Of String, TELTANORSystem.Databases.PERPAY.D_PC_RANGE_DEF)
        If _mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DM_View Then Exit Sub
        If qgSS.CurrentCell Is Nothing Then Exit Sub

        '4/16/2010
        If qgSS.CurrentCell.ColumnIndex <> 0 Then Exit Sub
        Dim cb As System.Windows.Forms.ComboBox
        cb = TryCast(sender, ComboBox)
        If cb Is Nothing Then Exit Sub
        'validate
        SS = Mid(cb.Text, 1, 2)
        SSDesc = Mid(cb.Text, 6)
        drow = Nothing

        Try
            drow = qgSS.Rows(qgSS.CurrentCell.RowIndex)
            ' Text with no numeric schedule clears both ranges, the description and the row Tag,
            ' so a later pick of any schedule is treated as a change.
            If Not IsNumeric(SS) Then
                'the combobox currently has a Desc Only
                drow.Cells(2).Value = "" 'effective from
                drow.Cells(3).Value = "" 'effective to
                drow.Cells(1).Value = "" 'SS desc
                drow.Tag = Nothing
                Exit Sub
            End If
            'Don't do anything if the SSNo doesn't change
            If drow.Tag IsNot Nothing AndAlso Format(drow.Tag, "") = SS Then Exit Sub
            drow.Tag = SS
            drow.Cells(1).Value = SSDesc
        Catch ex As Exception

        End Try

        'validate
        FY = FormatNumericTextBox(qtbFY, 0)
        DiNo = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, 2, "0"c, False)
        ' Loads the schedule's ranges into the cache if needed. Di is padded to two characters to
        ' match the key prefix.
        GetRangeDefs(FY, DiNo, SS, False)


        RangeTable = New DataTable
        col = New DataColumn("Value", GetType(String))
        RangeTable.Columns.Add(col)
        col = New DataColumn("Description", GetType(String))
        RangeTable.Columns.Add(col)

        ' The list always starts with a blank row so the user can leave a range empty. It then
        ' adds every cached range whose key begins with Di, FY and schedule.
        RangeTable.Rows.Add(New Object() {"", ""})
        ''it's a valid number, so get the ranges
        KeyValue = DiNo & FY & SS
        For Each kvp In _Rangedic
            If kvp.Key.Substring(0, 6) = KeyValue Then
                RangeTable.Rows.Add(New Object() {kvp.Value.PraRange, kvp.Value.PraRange})
            End If
        Next
        RangeTable.AcceptChanges()
        _RangeTable = RangeTable
        Try
            Dim dgvcb As DataGridViewComboBoxCell
            dgvcb = TryCast(drow.Cells(2), DataGridViewComboBoxCell)
            ' Both range columns are bound to the same table. If either cell is not a combo cell,
            ' the Catch stops the binding at that point.
            dgvcb.DataSource = _RangeTable
            dgvcb.DisplayMember = "Value"
            dgvcb.ValueMember = "Value"
            dgvcb = TryCast(drow.Cells(3), DataGridViewComboBoxCell)
            dgvcb.DataSource = _RangeTable
            dgvcb.DisplayMember = "Value"
            dgvcb.ValueMember = "Value"
            dgvcb.ToolTipText = ""
        Catch ex As Exception

        End Try

        Try
            ' The old ranges belong to the previous schedule, so they are cleared and the user has
            ' to pick new ones.
            drow.Cells(2).Value = ""
            drow.Cells(3).Value = ""
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The programmatic version of qgSSComboCell_Validating, used to fill a row for a given
    ''' schedule. It always rebuilds the range list and resets the row Tag, even when the schedule
    ''' has not changed. It then sets the range cells from RangeBegin and RangeEnd, or from the
    ''' add-mode default.
    ''' </summary>
    Private Sub SetqgSSRanges(ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal SS As String, ByVal RangeBegin As String, ByVal RangeEnd As String)
        Dim drow As DataGridViewRow
        Dim FY As String
        Dim DiNo As String
        Dim RangeTable As DataTable
        Dim col As DataColumn
        Dim KeyValue As String
        drow = Nothing

        Try
            drow = qgSS.Rows(RowIndex)
            drow.Tag = Nothing

            If Not IsNumeric(SS) Then
                'the combobox currently has a Desc Only
                _RangeTable = Nothing
                drow.Cells(2).Value = "" 'effective from
                drow.Cells(3).Value = "" 'effective to

                Exit Sub
            End If
        Catch ex As Exception

        End Try

        drow.Tag = SS

        ''validate
        FY = FormatNumericTextBox(qtbFY, 0)
        DiNo = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, 2, "0"c, False)
        GetRangeDefs(FY, DiNo, SS, False)

        RangeTable = New DataTable
        col = New DataColumn("Value", GetType(String))
        RangeTable.Columns.Add(col)
        col = New DataColumn("Description", GetType(String))
        RangeTable.Columns.Add(col)

        RangeTable.Rows.Add(New Object() {"", ""})
        ''it's a valid number, so get the ranges
        KeyValue = DiNo & FY & SS
        For Each kvp In _Rangedic
            If kvp.Key.Substring(0, 6) = KeyValue Then
                RangeTable.Rows.Add(New Object() {kvp.Value.PraRange, kvp.Value.PraRange})
            End If
        Next
        RangeTable.AcceptChanges()
        _RangeTable = RangeTable
        Try
            Dim dgvcb As DataGridViewComboBoxCell
            dgvcb = TryCast(drow.Cells(2), DataGridViewComboBoxCell)
            dgvcb.DataSource = _RangeTable
            dgvcb.DisplayMember = "Value"
            dgvcb.ValueMember = "Value"
            dgvcb = TryCast(drow.Cells(3), DataGridViewComboBoxCell)
            dgvcb.DataSource = _RangeTable
            dgvcb.DisplayMember = "Value"
            dgvcb.ValueMember = "Value"
            dgvcb.ToolTipText = ""
        Catch ex As Exception

        End Try

        Try
            If _mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DM_Add Then
                ' Two rows means the blank row plus exactly one real range. In add mode, when the
                ' system parms mark a range as required, that single range is preselected for both
                ' ends. Otherwise both ends start blank.
                If _RangeTable.Rows.Count = 2 AndAlso HPYesNoToBoolean(_SystemParms(0).BfspCtlReqRange) Then
                    'set it to the single range
                    drow.Cells(2).Value = _RangeTable.Rows(_RangeTable.Rows.Count - 1)("Value")
                    drow.Cells(3).Value = _RangeTable.Rows(_RangeTable.Rows.Count - 1)("Value")
                Else
                    drow.Cells(2).Value = ""
                    drow.Cells(3).Value = ""
                End If
            Else
                ''The datatable has already been created a little above.
                RangeExists(SS, RangeBegin)
                drow.Cells(2).Value = RangeBegin 'effective from
                RangeExists(SS, RangeEnd)
                drow.Cells(3).Value = RangeEnd 'effective to
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Builds the same key layout GetRangeDefs uses, with the model fixed at "00". For example, Di
    ''' "07", FY "10", schedule "05" and range "0012" give "071005000012". It returns True only if
    ''' that non-deleted model "00" range is cached for the schedule.
    ''' </summary>
    Private Function RangeExists(ByVal SS As String, ByVal RangeID As String) As Boolean
        Dim FY As String
        Dim DiNo As String
        Dim SearchKey As String

        FY = FormatNumericTextBox(qtbFY, 0)
        DiNo = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, 2, "0"c, False)
        SearchKey = DiNo & FY & SS & "00" & RangeID
        If _Rangedic Is Nothing Then
            RangeExists = False
        Else

            RangeExists = _Rangedic.ContainsKey(SearchKey)
        End If

    End Function
    ''' <summary>
    ''' Asks the server for the schedule ranges stored on control ID for the current fiscal year and
    ''' returns the result as is. Unlike the range cache key, UserDiNo is passed here without
    ''' padding.
    ''' </summary>
    Private Function GetControlScheduleRanges(ByVal ID As String, ByVal SS As String) As GlobalServerCalls.SSRange()
        Dim cd As New GlobalServerCalls.SSRangeSearchParms
        cd.DiNo = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
        With cd
            .FY = FormatNumericTextBox(qtbFY, 0)
            .ID = ID
            .SSNo = SS
        End With
        GetControlScheduleRanges = GlobalServerCalls.GetBFTECtlSSRanges(EntryPoint._MySocketProxy, cd)
    End Function
#End Region

End Class
