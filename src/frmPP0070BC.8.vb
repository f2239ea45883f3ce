' Reads the schedule-range grid into a list of SSRange records and gives sequence numbers to new
' rows. When the new rows would pass 99, it asks the server to delete the existing schedules and
' renumbers the list from 1. It also stages delete and change rows in the effective-dates grid
' when a history-grid button is clicked. It formats FTE values and day-to-day deltas by column
' code and finds the days where a value changes. It builds the account-class tree of control
' headers for the fiscal year in qtbFY, either along the account class typed in qac1 (FillTree) or
' for every header (FillTreeAll), using BCHs, _SystemParms and tvBC as shared state.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.PERPAY

Partial Public Class frmPP0070BC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' assumes only the current fiscal year Sched ranges are needed
    ''' 
    ''' four things can happen here:
    ''' 
    ''' There given the number of schedules we process through the list of ranges
    ''' 
    ''' 1=Add new ranges where the HeaderID is zero - this sets the HeaderID to that of the parent (set on the 
    ''' first entry), sets the active FY schedule to "A", and distributes a new schedule number.
    ''' 
    ''' 2=This is an update to a schedule so the Headerid is preserved, the active schedule number is preserved
    ''' no new schedules are generated
    ''' 
    ''' 3=An existing active schedule is deleted (the active schedule is closed within SS with type of D
    ''' putting in the FROM special charachter to match the BFTE Block expectations
    ''' 
    ''' 4=A new schedule is added to the account; the attached ranges are added as new with a new Schedule number
    ''' the headeid for the group is removed and this subroutine makes all previous schedules inactive by
    ''' assignig a "C" to the BfStatus
    ''' job here is to find all the added row and another function
    ''' 
    ''' 
    ''' with TD, likely simplest to use the SeSq field as the no-update indicator; new rows in SS have the SeqNo as zero
    ''' the first zero in SeqNDO starts a new schedule
    ''' line updates need the existing sched no to be distributed back
    '''  
    ''' </summary>
    ''' <returns></returns>
    Private Function GetMyListOfControlScheduleRanges() As List(Of GlobalServerCalls.SSRange)
        Dim lstSSR As New List(Of GlobalServerCalls.SSRange)
        Dim ssr As GlobalServerCalls.SSRange = Nothing

        Dim diNo As String = TELTANORClass.UserDiNo
        Dim fy As String = FormatNumericTextBox(qtbFY, 0)

        ' maxactivesched ends up as the highest sequence number already present in the grid; new
        ' rows are numbered on from it.
        Dim maxschedno As Integer
        Dim newrangecount As Integer
        ' Indexed directly by the row's sequence number, so slots 0-99 exist and slot i is True
        ' when some row already holds sequence number i.
        Dim inactivescheds(99) As Boolean
        Dim maxactivesched As Integer

        ' Commits any cell still being edited so the values read below match what is on screen.
        qgSS.EndEdit()

        For Each gr As DataGridViewRow In qgSS.Rows
            Try
                ' Rows with an empty first cell, such as the grid's new-row placeholder, are
                ' skipped and not counted.
                If gr.Cells(0).Value Is Nothing Then
                    Continue For
                End If

                maxschedno += 1

                ssr = New GlobalServerCalls.SSRange
                ssr.DiNo = diNo
                ssr.FY = fy
                ssr.SSNo = Mid(gr.Cells(0).Value.ToString, 1, 2)  'because of the D for delete!
                ssr.RangeBegin = gr.Cells(2).Value.ToString
                ssr.RangeEnd = gr.Cells(3).Value.ToString
                ' A row with no sequence-number cell counts as a new range and keeps whatever
                ' SeqNo the new SSRange starts with.
                If gr.Cells(4).Value Is Nothing Then
                    newrangecount = newrangecount + 1
                Else
                    ssr.SeqNo = gr.Cells(4).Value.ToString
                    ' Any exception on a row, such as a sequence number outside 0-99 or a missing
                    ' range cell, stops the whole read with an error naming that row.
                    inactivescheds(CInt(ssr.SeqNo)) = True
                End If

                lstSSR.Add(ssr)

            Catch ex As Exception
                Throw New InvalidOperationException("Schedule range row " & (gr.Index + 1).ToString & " could not be read: " & ex.Message, ex)
            End Try

        Next

        'new ranges in the grid are recognized by having a zero in the SeqNo; need to determine the next
        'schedule number of determine that the total number of new ranges does not exceed the rang 01-99

        If newrangecount > 0 Then

        Else
            ' With no new rows, the list goes back as read and no numbering is done.
            Return lstSSR
        End If

        Dim i As Integer
        ' Scans downward so the first marked slot found is the largest one. Slot 0 is never
        ' checked, so if only "00" or no sequence numbers are marked, numbering starts after 0.
        For i = 99 To 1 Step -1
            If inactivescheds(i) = True Then
                maxactivesched = i
                Exit For
            End If
        Next

        ' Example: existing numbers up to 98 plus two new rows gives 100, which passes 99. The
        ' existing schedules are then deleted on the server and the list is renumbered from 1
        ' instead.
        If maxactivesched + newrangecount > 99 Then
            lstSSR = DeleteAllScheds(lstSSR)
            Return lstSSR
        End If

        ' Each row still at "00" takes the next number in grid order. With existing 3 and 7 and
        ' two new rows, they get 8 and 9.
        For Each ssr In lstSSR
            If ssr.SeqNo = "00" Then
                maxactivesched = maxactivesched + 1
                ssr.SeqNo = maxactivesched.ToString
            End If
        Next

        Return lstSSR
    End Function

    ''' <summary>
    ''' we only delete all scheds one at a time; and it includes everything in the current Schedule
    ''' This also needs to update the EffectiveDates grid
    ''' </summary>
    ''' <param name="lstssr"></param>
    ''' <returns></returns>
    Private Function DeleteAllScheds(lstssr As List(Of GlobalServerCalls.SSRange)) As List(Of GlobalServerCalls.SSRange)
        ' Builds one delete request for every range row that already has a sequence number, sends
        ' it to the server, then renumbers the whole list 1, 2, 3… in list order.
        Dim d As New GlobalServerCalls.UpdateBFTECtlSchedParms
        Dim c As Integer
        Dim index As Integer

        With d
            .DiNo = TELTANORClass.UserDiNo
            .FY = qtbFY.Text
            .HeaderID = qtbID.Text

            'all the ranges are delete all of them and the header
            For Each rng In lstssr
                ' Rows still at "00" are not yet on the server, so they are left out of the
                ' request.
                If rng.SeqNo <> "00" Then
                    c = c + 1
                End If
            Next

            ' Returning here skips both the server call and the renumbering, so the list comes
            ' back unchanged.
            If c = 0 Then
                'nothing more to delete
                Return lstssr
            End If

            ' Sizes the array to exactly c entries. The loop below fills them in order and leaves
            ' index equal to c.
            ReDim .Scheds(c - 1)
            For Each rng In lstssr

                If rng.SeqNo = "00" Then
                    Continue For
                End If

                .Scheds(index).BfcsDiNo = .DiNo
                .Scheds(index).BfcsIdNo = .HeaderID
                .Scheds(index).BfcsSeqNo = rng.SeqNo  'the update sub routine looks up the right range line
                .Scheds(index).BfcsSsNo = "00"  'not given to us by SS
                .Scheds(index).BfcsYrNo = .FY

                index += 1
            Next

        End With

        ' The server update runs before the local renumbering, so the request carries the old
        ' sequence numbers.
        GlobalServerCalls.UpdateBFTECtlSched(EntryPoint._MySocketProxy, d)

        ' After the delete, every row, old or new, is numbered from 1 in list order. For example,
        ' three rows become "1", "2" and "3".
        index = 1
        For Each rng In lstssr
            rng.SeqNo = index.ToString
            index += 1
        Next

        Return lstssr

    End Function
    ''' <summary>
    ''' History-grid buttons only act while adding a record. Column 1 stages a delete ("D") and
    ''' column 2 a change ("C") as a row in qgEffective.
    ''' </summary>
    Private Sub qgHistory_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles qgHistory.CellContentClick
        If _mode <> TELTANOREnumerations.DATA_FORM_MODE.EDMode_AddRecord Then
            Exit Sub
        End If

        Dim activity As String = ""
        Select Case e.ColumnIndex
            Case 1  'Delete
                activity = "D"
            Case 2
                activity = "C"
            Case Else
                Exit Sub
        End Select

        ' Columns 3, 4 and 5 of the clicked history row hold the begin date, FTE and sequence
        ' number copied into the effective grid.
        Dim begdate As String = GetCellValue_String(qgHistory, e.RowIndex, 3, "", "")
        Dim fte As String = GetCellValue_String(qgHistory, e.RowIndex, 4, "", "")
        Dim seqno As String = GetCellValue_String(qgHistory, e.RowIndex, 5, "", "")
        Dim gr As DataGridViewRow

        'insure presence of grid row
        gr = qgEffective.Rows(qgEffective.Rows.Count - 1)
        ' The last effective row is reused when it is a real row (not the placeholder) whose date
        ' cell is empty. Otherwise a fresh row is appended, so repeated clicks do not overwrite
        ' filled rows.
        If Not gr.IsNewRow AndAlso (gr.Cells(1).Value Is Nothing OrElse gr.Cells(1).Value.ToString = "") Then
            'use this row
        Else
            Dim i As Integer
            i = qgEffective.Rows.Add
            gr = qgEffective.Rows(i)
        End If

        gr.Cells(1).Value = begdate
        gr.Cells(3).Value = seqno
        gr.Cells(4).Value = activity

        If activity = "D" Then
            ' A delete reverses the FTE. For example, "1.5" becomes "-1.5000". A non-numeric value
            ' is copied as it stands. Every cell of the row is locked.
            If IsNumeric(fte) Then
                fte = Format(-CDec(fte), "#,##0.0000")
            End If
            gr.Cells(2).Value = fte

            gr.Cells(1).ReadOnly = True
            gr.Cells(2).ReadOnly = True
            gr.Cells(3).ReadOnly = True
            gr.Cells(4).ReadOnly = True
        Else
            ' A change keeps the FTE and leaves the FTE and sequence cells editable. The date and
            ' activity cells stay locked.
            gr.Cells(2).Value = fte

            gr.Cells(1).ReadOnly = True
            gr.Cells(2).ReadOnly = False
            gr.Cells(3).ReadOnly = False
            gr.Cells(4).ReadOnly = True
        End If

    End Sub
    Private Sub qgHistory_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles qgHistory.RowsAdded
        ' Captions are not written while the form is still loading.
        If _FormIsLoaded = False Then
            Exit Sub
        End If

        With qgHistory
            ' Only when the grid has more than five columns are the captions written. Every row,
            ' not just the added ones, is rewritten each time rows are added.
            If .Columns.Count > 5 Then
                For Each gr As DataGridViewRow In .Rows
                    gr.Cells(1).Value = "Delete"
                    gr.Cells(2).Value = "Change"
                Next
            End If

        End With


    End Sub

    ''' <summary>
    ''' Maps an FTE column code to its header text. The codes ending in X are the sum of a base and
    ''' its adjustment. Unknown codes give an empty header.
    ''' </summary>
    Private Function ColumnHeaderTextFTE(ColumnMonicker As String) As String
        Select Case ColumnMonicker.Trim
            Case Is = "BU"
                Return "Budgeted"
            Case Is = "P"
                Return "Position"
            Case Is = "PA"
                Return "Position Adjust"
            Case Is = "PX"
                Return "Position" & vbCrLf & "+ Position Adjust"

            Case Is = "R"
                Return "Released"
            Case Is = "A"
                Return "Assigned"
            Case Is = "AA"
                Return "Assign Adjust"
            Case Is = "AX"
                Return "Assign" & vbCrLf & "+ Assign Adjust"

            Case Is = "FA"
                Return "Available FTE"

            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Returns the value for day index iday under the column code, formatted to four decimals.
    ''' deltaOUT receives the difference between that day and CompareToIndex. Actuals plays no part
    ''' in the result.
    ''' </summary>
    Private Function CellValueFTE(bcm As D_BFTE_CTL_MONTH, ColumnMonicker As String, iday As Integer,
                                  Actuals As Boolean,
                                  CompareToIndex As Integer,
                                  ByRef deltaOUT As Double) As String

        Dim d As Double

        Select Case ColumnMonicker.Trim
            ' An empty code returns an empty string and leaves deltaOUT as the caller passed it.
            ' An unrecognised non-empty code returns "0.0000" and also leaves deltaOUT untouched.
            Case Is = ""
                Return ""
            Case Is = "BU"
                d = bcm.BfcmBfteBudget(iday)
                deltaOUT = bcm.BfcmBfteBudget(iday) - bcm.BfcmBfteBudget(CompareToIndex)
            Case Is = "P"
                d = bcm.BfcmBftePos(iday)
                deltaOUT = bcm.BfcmBftePos(iday) - bcm.BfcmBftePos(CompareToIndex)
            Case Is = "PA"
                d = bcm.BfcmBftePosAdj(iday)
                deltaOUT = bcm.BfcmBftePosAdj(iday) - bcm.BfcmBftePosAdj(CompareToIndex)
            Case Is = "PX"
                d = bcm.BfcmBftePos(iday)
                d = d + bcm.BfcmBftePosAdj(iday)
                deltaOUT = bcm.BfcmBftePos(iday) - bcm.BfcmBftePos(CompareToIndex)
                deltaOUT = deltaOUT + (bcm.BfcmBftePosAdj(iday) - bcm.BfcmBftePosAdj(CompareToIndex))

            Case Is = "R"
                d = bcm.BfcmBftePosRel(iday)
                deltaOUT = bcm.BfcmBftePosRel(iday) - bcm.BfcmBftePosRel(CompareToIndex)
            Case Is = "A"
                d = bcm.BfcmBfteAssign(iday)
                deltaOUT = bcm.BfcmBfteAssign(iday) - bcm.BfcmBfteAssign(CompareToIndex)
            Case Is = "AA"
                d = bcm.BfcmBfteAssignAdj(iday)
                deltaOUT = bcm.BfcmBfteAssignAdj(iday) - bcm.BfcmBfteAssignAdj(CompareToIndex)
            Case Is = "AX"
                d = bcm.BfcmBfteAssign(iday)
                d = d + bcm.BfcmBfteAssignAdj(iday)
                deltaOUT = bcm.BfcmBfteAssign(iday) - bcm.BfcmBfteAssign(CompareToIndex)
                deltaOUT = deltaOUT + (bcm.BfcmBfteAssignAdj(iday) - bcm.BfcmBfteAssignAdj(CompareToIndex))
            ' Available FTE is budget minus position minus position adjust plus released. For
            ' example, 10 - 6 - 1 + 0.5 gives "3.5000". The delta combines the per-field deltas
            ' with the same signs.
            Case Is = "FA"
                d = bcm.BfcmBfteBudget(iday)
                d = d - bcm.BfcmBftePos(iday)
                d = d - bcm.BfcmBftePosAdj(iday)
                d = d + bcm.BfcmBftePosRel(iday)

                deltaOUT = bcm.BfcmBfteBudget(iday) - bcm.BfcmBfteBudget(CompareToIndex)
                deltaOUT = deltaOUT - (bcm.BfcmBftePos(iday) - bcm.BfcmBftePos(CompareToIndex))
                deltaOUT = deltaOUT - (bcm.BfcmBftePosAdj(iday) - bcm.BfcmBftePosAdj(CompareToIndex))
                deltaOUT = deltaOUT + (bcm.BfcmBftePosRel(iday) - bcm.BfcmBftePosRel(CompareToIndex))

        End Select

        Return Format(d, "#,##0.0000")

    End Function

    ''' <summary>
    ''' Returns the indices, from the first day shown in qdpFTEDateFrom onward, where a value
    ''' differs from the value just before it.
    ''' </summary>
    Private Function GetChangeIndicesFTE(values() As Double,
                                    Optional CompareToValue As Double = 0,
                                    Optional UseCompareToValue As Boolean = False) As List(Of Integer)

        ' Converts the day of the month (1-based) to an array index. For example, the 5th gives
        ' index 4.
        Dim startingday As Integer = qdpFTEDateFrom.DateOnScreen.Day - 1
        Dim i As Integer
        Dim listBoundaries As New List(Of Integer)
        Dim baseValue As Double

        ' The first comparison is against CompareToValue when asked, otherwise against values(0),
        ' not values(startingday).
        If UseCompareToValue Then
            baseValue = CompareToValue
        Else
            If values.Length > 0 Then
                baseValue = values(0)
            End If
        End If

        ' Example: values 2,2,3,3,1 from index 0 with base 2 gives indices 2 and 4. With
        ' CompareToValue 0 used, index 0 is also listed. An empty array gives an empty list.
        For i = startingday To values.Length - 1
            If values(i) <> baseValue Then
                listBoundaries.Add(i)
            End If
            baseValue = values(i)
        Next

        Return listBoundaries

    End Function

    ''' <summary>
    ''' Builds the tree along the account class typed in qac1. Called with no list, it clears tvBC,
    ''' keeps the fiscal-year headers and calls itself once per configured mnemonic. Each call adds
    ''' one level and narrows the list through the ByRef lstBCH.
    ''' </summary>
    Private Function FillTree(Optional ByRef lstBCH As List(Of D_BFTE_CTL_HDR) = Nothing,
                              Optional ByRef parentnode As TreeNode = Nothing,
                              Optional newmnemonic As String = "") As TreeNode
        Dim node As TreeNode
        node = parentnode
        Dim s As String = qac1.ClipText
        Dim acctclass As String
        Dim id As String = ""
        Dim fiscalyear As String = FormatNumericTextBox(qtbFY, 0)
        ' A supplied list marks a recursive, single-level call.
        Dim recursiveIsOn As Boolean = lstBCH IsNot Nothing
        Dim lstBCHs As List(Of D_BFTE_CTL_HDR)
        Dim mnemonic As String = newmnemonic
        Dim NMstruct As Nemo

        If recursiveIsOn = False Then
            tvBC.Nodes.Clear()
            lstBCHs = New List(Of D_BFTE_CTL_HDR)

            For Each bch As D_BFTE_CTL_HDR In BCHs
                If bch.BfchYear = fiscalyear Then
                    lstBCHs.Add(bch)
                End If
            Next
        Else
            lstBCHs = lstBCH
            ' The caller's list is replaced here and refilled only with matching headers. The next
            ' level therefore sees only headers that matched every level above it, and sees an
            ' empty list if this call returns early.
            lstBCH = New List(Of D_BFTE_CTL_HDR)
        End If

        If recursiveIsOn = False Then
            ' Mnemonics are taken in order until the first empty one. Each returned node becomes
            ' the parent of the next level.
            For i As Integer = 0 To _SystemParms(0).BfspAcField.Length - 1
                mnemonic = _SystemParms(0).BfspAcField(i)
                If mnemonic = "" Then
                    Exit For
                End If

                parentnode = FillTree(lstBCHs, parentnode, mnemonic)

            Next

        Else

            ' Cuts this level's account-class segment out of the typed text using the mnemonic's
            ' position and size.
            NMstruct = GetMnemonicInfo(mnemonic)
            acctclass = Mid(s, NMstruct.AcctPos, NMstruct.AcctSize)
            ' An incomplete segment or one with "?" adds nothing and returns Nothing. The next
            ' level is then added at the root of tvBC.
            If acctclass.Trim.Length < NMstruct.AcctSize OrElse acctclass.Contains("?") Then
                Return Nothing
            End If

            Dim data As String = mnemonic & "=" & acctclass

            If parentnode Is Nothing Then
                node = tvBC.Nodes.Add(data, data)
            Else
                node = parentnode.Nodes.Add(data, data)
            End If

            Dim ctlNode As TreeNode
            ' Every level node gets a "Controls" child holding the headers whose field matches
            ' this segment.
            ctlNode = node.Nodes.Add(data & "Controls", "Controls")

            node.Expand()
            For Each bch As D_BFTE_CTL_HDR In lstBCHs
                ' Headers are matched by the slice of BfchField at the mnemonic's key position.
                ' The node is keyed by the mnemonic plus the ID padded to 8 digits.
                If Mid(bch.BfchField, NMstruct.KeyPos, NMstruct.KeySize) = acctclass Then
                    id = CoreRoutines.GetFixedLengthString(bch.BfchIdNo, 8, "0"c, False)
                    data = mnemonic & id
                    ctlNode.Nodes.Add(data, id & " (" & CoreRoutines.GetFixedLengthString(bch.BfchField, 12, " "c, True) &
                                      CoreRoutines.GetFixedLengthString(bch.BfchAcctclass, 50, " "c, True) & " SS=" & bch.BfchSsNo & ")")
                    lstBCH.Add(bch)
                End If
            Next
        End If

        ' Recursive calls hand back their level node. The top-level call expands the root nodes
        ' and returns Nothing.
        If recursiveIsOn Then
            Return node
        End If

        For Each node In tvBC.Nodes
            node.Expand()
        Next

        Return Nothing

    End Function
    ''' <summary>
    ''' sorting the results is essential
    ''' </summary>
    Private Sub FillTreeAll()
        ' Keyed by field padded to 12 plus ID padded to 8. The tree is filled in enumeration
        ' order, so nodes appear sorted by field, then ID. A duplicate key keeps the later header.
        Dim sd As New SortedDictionary(Of String, D_BFTE_CTL_HDR)
        Dim e As SortedDictionary(Of String, D_BFTE_CTL_HDR).Enumerator
        Dim lstNemos As New List(Of Nemo)
        Dim sMnemonic As String
        Dim nodeStart As TreeNode = Nothing
        Dim s As String = qac1.ClipText
        Dim NMstruct As Nemo
        Dim bch As D_BFTE_CTL_HDR
        Dim fiscalyear As String = FormatNumericTextBox(qtbFY, 0)
        Dim nodedata As String = ""

        Dim tvn As TreeNode = Nothing
        Dim n1 As TreeNode = Nothing
        Dim n2 As TreeNode = Nothing
        Dim n3 As TreeNode = Nothing
        Dim n4 As TreeNode = Nothing
        Dim n5 As TreeNode = Nothing
        Dim n6 As TreeNode = Nothing
        Dim n7 As TreeNode = Nothing
        Dim n8 As TreeNode = Nothing

        Dim acctclass As String = ""
        Dim sortkey As String
        Dim fulltvnData As String

        tvBC.Nodes.Clear()

        ' Collects the mnemonic layouts in order until the first empty entry. With no system
        ' parameters the list stays empty and no nodes are created.
        If _SystemParms IsNot Nothing AndAlso _SystemParms.Length <> 0 Then
            For i As Integer = 0 To _SystemParms(0).BfspAcField.Length - 1
                sMnemonic = _SystemParms(0).BfspAcField(i)
                If sMnemonic = "" Then
                    Exit For
                End If
                NMstruct = GetMnemonicInfo(sMnemonic)
                lstNemos.Add(NMstruct)
            Next
        End If

        For Each bch In BCHs
            If bch.BfchYear = fiscalyear Then
                sortkey = CoreRoutines.GetFixedLengthString(bch.BfchField, 12, " "c, True) & CoreRoutines.GetFixedLengthString(bch.BfchIdNo, 8, "0"c, False)
                If sd.ContainsKey(sortkey) Then
                    sd.Remove(sortkey)
                End If

                sd.Add(sortkey, bch)

            End If

        Next

        e = sd.GetEnumerator

        ' For each header, walks down one tree level per mnemonic, up to nine. At each level it
        ' reuses the child keyed "mnemonic=segment" or creates it, so headers sharing leading
        ' segments share branches.
        While e.MoveNext
            Dim range As String
            Dim kvp As KeyValuePair(Of String, D_BFTE_CTL_HDR) = e.Current
            bch = kvp.Value
            sortkey = CoreRoutines.GetFixedLengthString(bch.BfchField, 12, " "c, True) & CoreRoutines.GetFixedLengthString(bch.BfchIdNo, 8, "0"c, False)
            nodeStart = Nothing
            n1 = Nothing
            n2 = Nothing
            n3 = Nothing
            n4 = Nothing
            n5 = Nothing
            n6 = Nothing
            n7 = Nothing
            n8 = Nothing

            For Each NMstruct In lstNemos
                acctclass = Mid(bch.BfchField, NMstruct.KeyPos, NMstruct.KeySize)
                nodedata = NMstruct.Mnemonic & "=" & acctclass

                ' The first unset level variable is the one filled, so the levels fill in the
                ' order of lstNemos.
                If nodeStart Is Nothing Then
                    nodeStart = tvBC.Nodes(nodedata)
                    If nodeStart Is Nothing Then
                        nodeStart = tvBC.Nodes.Add(nodedata, nodedata)
                    End If
                ElseIf n1 Is Nothing Then
                    n1 = nodeStart.Nodes(nodedata)
                    If n1 Is Nothing Then
                        n1 = nodeStart.Nodes.Add(nodedata, nodedata)
                    End If

                ElseIf n2 Is Nothing Then
                    n2 = n1.Nodes(nodedata)
                    If n2 Is Nothing Then
                        n2 = n1.Nodes.Add(nodedata, nodedata)
                    End If
                ElseIf n3 Is Nothing Then
                    n3 = n2.Nodes(nodedata)
                    If n3 Is Nothing Then
                        n3 = n2.Nodes.Add(nodedata, nodedata)
                    End If

                ElseIf n4 Is Nothing Then
                    n4 = n3.Nodes(nodedata)
                    If n4 Is Nothing Then
                        n4 = n3.Nodes.Add(nodedata, nodedata)
                    End If

                ElseIf n5 Is Nothing Then
                    n5 = n4.Nodes(nodedata)
                    If n5 Is Nothing Then
                        n5 = n4.Nodes.Add(nodedata, nodedata)
                    End If
                ElseIf n6 Is Nothing Then
                    n6 = n5.Nodes(nodedata)
                    If n6 Is Nothing Then
                        n6 = n5.Nodes.Add(nodedata, nodedata)
                    End If
                ElseIf n7 Is Nothing Then
                    n7 = n6.Nodes(nodedata)
                    If n7 Is Nothing Then
                        n7 = n6.Nodes.Add(nodedata, nodedata)
                    End If
                ElseIf n8 Is Nothing Then
                    n8 = n7.Nodes(nodedata)
                    If n8 Is Nothing Then
                        n8 = n7.Nodes.Add(nodedata, nodedata)
                    End If
                End If

            Next

            ' Schedule number and range are shown only when all three are set. For example,
            ' "05(A)" when both ends are equal, and "05(A - M)" otherwise.
            range = ""
            If bch.BfchSsNo <> "" AndAlso
                bch.BfchRangeBeg <> "" AndAlso
                bch.BfchRangeEnd <> "" Then
                If bch.BfchRangeBeg = bch.BfchRangeEnd Then
                    range = bch.BfchSsNo & "(" & bch.BfchRangeBeg & ")"
                Else
                    range = bch.BfchSsNo & "(" & bch.BfchRangeBeg & " - " & bch.BfchRangeEnd & ")"
                End If
            End If
            fulltvnData = CoreRoutines.GetFixedLengthString(bch.BfchIdNo, 8, "0"c, False) & " (" & CoreRoutines.GetFixedLengthString(bch.BfchField, 12, " "c, True) &
                               CoreRoutines.GetFixedLengthString(bch.BfchAcctclass, 50, " "c, True) & " SS=" & bch.BfchSsNo & " " & range & ")"
            ' The header's leaf goes under the deepest level reached. With only one mnemonic, only
            ' nodeStart is set and no leaf is added.
            If n8 IsNot Nothing Then
                tvn = n8.Nodes.Add(fulltvnData.Trim)
            ElseIf n7 IsNot Nothing Then
                tvn = n7.Nodes.Add(fulltvnData.Trim)
            ElseIf n6 IsNot Nothing Then
                tvn = n6.Nodes.Add(fulltvnData.Trim)
            ElseIf n5 IsNot Nothing Then
                tvn = n5.Nodes.Add(fulltvnData.Trim)
            ElseIf n4 IsNot Nothing Then
                tvn = n4.Nodes.Add(fulltvnData.Trim)
            ElseIf n3 IsNot Nothing Then
                tvn = n3.Nodes.Add(fulltvnData.Trim)
            ElseIf n2 IsNot Nothing Then
                tvn = n2.Nodes.Add(fulltvnData.Trim)
            ElseIf n1 IsNot Nothing Then
                tvn = n1.Nodes.Add(fulltvnData.Trim)
            End If

            If tvn IsNot Nothing Then
                ' Headers with status "D" are shown red on yellow.
                If bch.BfchStatus = "D" Then
                    tvn.ForeColor = Drawing.Color.Red
                    tvn.BackColor = Drawing.Color.Yellow
                End If

            End If

        End While

        For Each nodeStart In tvBC.Nodes
            nodeStart.Expand()
        Next

    End Sub
    ''' <summary>
    ''' Adds a child node whose key and text are both "mnemonic=segment", where the segment is taken
    ''' from BfchField at the mnemonic's key position and size.
    ''' </summary>
    Private Function AddToNode(ByRef NM As Nemo, ByRef parentNode As TreeNode, ByRef bch As D_BFTE_CTL_HDR) As TreeNode
        Dim data As String = NM.Mnemonic & "=" & Mid(bch.BfchField, NM.KeyPos, NM.KeySize)

        Return parentNode.Nodes.Add(data, data)

    End Function


End Class
