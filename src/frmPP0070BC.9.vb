' Browses control headers, either in the tree view tvBC, whose node text starts with an
' 8-character ID, or in the grid qgBC, and loads the chosen header's ranges, values, schedules and
' transaction records in read mode. ID lookups go through FindInTree and FindInHeaderGrid. Account
' lookups start from qac1's text: GetFieldValue cuts out the slice for each mnemonic in
' _SystemParms(0).BfspAcField, at the position that GetMnemonicInfo works out. Tree and grid take
' turns as the visible view, and other handlers toggle columns, recolor focused grids, switch tabs
' and send grids to output.
Imports TELTANORSystem.Databases.GLDSYS, TELTANORSystem.Databases, TELTANORSystem.GUI.Controls, TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.PERPAY

Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class frmPP0070BC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Info about a fieldId that matches a mnemonic in BFTE_SYS_PARMS
    ''' </summary>
    ''' <remarks></remarks>
    Partial Private Class Nemo
        ''' <summary>
        ''' Key and account positions and sizes for one mnemonic; GetMnemonicInfo assigns the
        ''' AcctPos, AcctSize, KeySize and KeyPos members, and GetFieldValue uses the account start
        ''' as a 1-based Mid position.
        ''' </summary>
        Private _KeyPos As Integer
        Private _KeySize As Integer
        Private _AcctPos As Integer
        Private _AcctSize As Integer

    End Class

#Region " Get Mnemonic Info "
    ''' <summary>
    ''' Get info about the fieldId and its positions
    ''' </summary>
    ''' <param name="mnemonic"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMnemonicInfo(ByVal mnemonic As String) As Nemo
        ' The constructor is given the mnemonic; if no field ID matches it, the object comes back
        ' with only what the constructor set.
        Dim nemo1 As New Nemo(mnemonic)

        Dim row As DataRow
        Dim size As Integer
        Dim pos As Integer
        Dim mnemonic2 As String

        ' Get the fieldId from the mnemonic
        Dim fieldId As String = ""
        ' The district's account layout is keyed by field ID rather than mnemonic, so the mnemonic
        ' is translated first.
        fieldId = GetFieldIDfromMnemonic(mnemonic)

        If fieldId <> "" Then ' Found a corresponding fieldId
            ' Get Acct position & size
            With qac1.CurrGLDSYSDistrict
                ' Scans the current district's account layout; the first entry with this field ID
                ' gives the start and length, and the key size is taken as that same length. If no
                ' entry matches, the account members are left unset.
                For i As Integer = 0 To .AcNoFields - 1
                    If .AcFieldId(i) = fieldId Then
                        ' We found where this fieldId is defined in the Account
                        nemo1.AcctPos = .AcFieldStart(i)
                        nemo1.AcctSize = .AcFieldLen(i)
                        nemo1.KeySize = .AcFieldLen(i)
                        Exit For
                    End If
                Next
            End With

            ' Get Key position & size
            pos = 1
            ' Walks the account mnemonics in their configured order and adds up the sizes of every
            ' field before this one, treating the key as those fields laid end to end from
            ' position 1. For example, with FD size 2, PG size 4 and OB size 3 in that order, OB
            ' gets KeyPos 1 + 2 + 4 = 7.
            With _SystemParms(0)
                For i = 0 To .BfspAcField.Length - 1
                    mnemonic2 = .BfspAcField(i)

                    If mnemonic2 <> "" Then
                        ' Get the size of the fieldId associated with this mnemonic
                        For Each row In _dtM_Field_Master.Rows
                            ' FieldSize is converted implicitly to Integer; rows whose size is 0
                            ' are skipped, so they never match and never add to the position.
                            size = row("FieldSize").ToString
                            If size <> 0 Then
                                If row("FieldMnemonic").ToString = mnemonic2 Then
                                    ' We found the matching size
                                    If mnemonic = mnemonic2 Then
                                        ' They match.  No need to compute the position for the key
                                        Exit For
                                    Else
                                        pos += size
                                        Exit For
                                    End If
                                End If
                            End If
                        Next

                        ' Checked after the size lookup so the target's own size is not added; a
                        ' mnemonic with no sized master row adds nothing to pos.
                        If _SystemParms(0).BfspAcField(i) = mnemonic Then
                            ' This is the key.   The pos we last computed is the key start pos
                            nemo1.KeyPos = pos
                            Exit For
                        End If
                    End If
                Next
            End With
        End If

        Return nemo1
    End Function

    ''' <summary>
    ''' Get the field ID from the Master Field table based on the Mnemonic
    ''' </summary>
    ''' <param name="mnemonic"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetFieldIDfromMnemonic(ByVal mnemonic As String) As String
        ' Returns the FieldId of the first master row whose mnemonic matches exactly, or an empty
        ' string when none does; GetMnemonicInfo treats the empty string as not found.
        Dim fieldId As String = ""

        Dim dr As DataRow
        For Each dr In modDistricts._dtM_Field_Master.Rows
            If dr("FieldMnemonic").ToString = mnemonic Then
                fieldId = dr("FieldId").ToString
                Exit For
            End If
        Next

        Return fieldId
    End Function
#End Region

    ''' <summary>
    ''' Refresh always returns to the tree view, then FillTree rebuilds it with no starting node and
    ''' empty text.
    ''' </summary>
    Private Sub tsbRefreshTree_Click(sender As Object, e As EventArgs) Handles tsbRefreshTree.Click, _
        tsmRefreshTree.Click

        tvBC.Visible = True
        qgBC.Visible = False

        FillTree(Nothing, Nothing, "")
    End Sub

    Private Sub tvBC_KeyDown(sender As Object, e As KeyEventArgs) Handles tvBC.KeyDown
        ' We don't want node to expand/collapse
        ' This fixes the beep problem also

        If e.KeyCode = Keys.Enter Then
            ' Cancelling Enter here leaves the selection work to the KeyUp handler below.
            e.Handled = True
            e.SuppressKeyPress = True
        Else
            ' Any other key passes an empty message to DisplayMsg.
            DisplayMsg("")
        End If
    End Sub
    Private Sub tvBC_KeyUp(sender As Object, e As KeyEventArgs) Handles tvBC.KeyUp
        ' Static flag kept across calls; while the values for one Enter are still being shown,
        ' another Enter KeyUp does nothing.
        Static inKeyUp As Boolean

        If Not inKeyUp Then
            If e.KeyCode = Keys.Enter Then
                inKeyUp = True
                ShowValuesFromTreeSelection()
                inKeyUp = False
            End If
        End If

    End Sub
    Private Sub tvBC_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvBC.NodeMouseDoubleClick

        ShowValuesFromTreeSelection()

    End Sub

    ''' <summary>
    ''' Shared by Enter and double-click on the tree; it asks ShowBCHValues to select the matching
    ''' grid row but not the tree node, which is already selected.
    ''' </summary>
    Private Sub ShowValuesFromTreeSelection()
        Dim yr As String
        Dim id As String

        Try
            ' Get the selected node
            yr = FormatNumericTextBox(qtbFY, 0)
            ' Does nothing when the fiscal year box is not numeric, nothing is selected, or the
            ' node text does not start with a numeric 8-character ID; any exception is swallowed.
            If Not IsNumeric(yr) Then Exit Sub
            If tvBC.SelectedNode Is Nothing Then Exit Sub

            id = Mid(tvBC.SelectedNode.Text, 1, 8)
            If Not IsNumeric(id) Then Exit Sub

            ' Show the values
            ShowBCHValues(yr, id, False, True)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads one header by fiscal year and ID, then optionally syncs the grid and tree; nothing
    ''' happens when either value is not numeric or no header is found, and exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub ShowBCHValues(ByVal yr As String, ByVal id As String, _
        Optional ByVal SelectInTree As Boolean = False, _
        Optional ByVal SelectInGrid As Boolean = False)

        Try
            If Not IsNumeric(yr) Then Exit Sub
            If Not IsNumeric(id) Then Exit Sub

            Dim i As Integer = GetBCHIndex(yr, id)
            If i >= 0 Then
                ' Steps run in this order: range definitions for the header's district and SS
                ' number, the header values, its schedules, its control transaction records, then
                ' read mode.
                GetRangeDefs(yr, BCHs(i).BfchDiNo, BCHs(i).BfchSsNo)

                SetValues(BCHs(i))
                GetScheds(BCHs(i))

                ' Controls
                getBFTECtlTransRecords(BCHs(i))
                SetFormMode(DATA_FORM_MODE.eReadMode)

                If SelectInGrid Then
                    ' Deselect everything
                    While qgBC.SelectedCells.Count > 0
                        qgBC.SelectedCells(0).Selected = False
                    End While

                    ' Select the item
                    Dim i2 As Integer = GetBCHIndexInGrid(yr, id)
                    If i2 >= 0 Then
                        ' Moves the current cell to the row's View column; if the header is not in
                        ' the grid, the selection simply stays cleared.
                        qgBC.CurrentCell = qgBC.Rows(i2).Cells("colBCH_View")
                    End If
                End If

                If SelectInTree Then
                    ' Highlight the selected Node
                    FindInTree(id, Nothing)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GetScheds(ByVal bch As D_BFTE_CTL_HDR)

        ' Schedules are fetched from the server by the header's district, fiscal year and ID, then
        ' handed to SetValuesScheds.
        Dim sparms As New GlobalServerCalls.BFTECtlSchedSearchParms
        sparms.DiNo = bch.BfchDiNo
        sparms.FY = bch.BfchYear
        sparms.ID = bch.BfchIdNo.ToString
        Dim s() As D_BFTE_CTL_SCHED = GlobalServerCalls.GetBFTECtlSched(entrypoint._MySocketProxy, sparms)

        SetValuesScheds(s)
    End Sub


    ''' <summary>
    ''' Depth-first search that returns the first node, in tree order, whose first 8 characters
    ''' equal id; a call with no node starts at the roots, and Nothing means no match. Shorter node
    ''' text is compared as it is, since Mid does not throw past the end.
    ''' </summary>
    Private Function GetTreeNode(ByVal id As String, Optional ByRef node As TreeNode = Nothing) As TreeNode
        Dim found As TreeNode = Nothing

        If node Is Nothing Then
            For Each n As TreeNode In tvBC.Nodes
                If Mid(n.Text, 1, 8) = id Then
                    Return n
                Else
                    found = GetTreeNode(id, n)
                    If found IsNot Nothing Then
                        Return found
                    End If
                End If
            Next
        Else
            For Each n As TreeNode In node.Nodes
                If Mid(n.Text, 1, 8) = id Then
                    Return n
                Else
                    found = GetTreeNode(id, n)
                    If found IsNot Nothing Then
                        Return found
                    End If
                End If
            Next
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Same depth-first walk as GetTreeNode, but it matches the text just after the first '(' when
    ''' that parenthesis lies beyond the 8-character ID.
    ''' </summary>
    Private Function GetTreeNodeByField(ByVal field As String, Optional ByRef node As TreeNode = Nothing) As TreeNode
        Dim found As TreeNode = Nothing
        Dim ndx As Integer

        If node Is Nothing Then
            For Each n As TreeNode In tvBC.Nodes
                ndx = n.Text.IndexOf("(")
                ' IndexOf is 0-based and Mid is 1-based, so ndx + 2 is the first character after
                ' '('. For '00000042 (0100203)' the '(' is at index 9, and a 7-character field is
                ' compared with Mid(text, 11, 7).
                If ndx > 8 AndAlso Mid(n.Text, ndx + 2, field.Length) = field Then
                    Return n
                Else
                    found = GetTreeNodeByField(field, n)
                    If found IsNot Nothing Then
                        Return found
                    End If
                End If
            Next
        Else
            For Each n As TreeNode In node.Nodes
                ndx = n.Text.IndexOf("(")
                If ndx > 8 AndAlso Mid(n.Text, ndx + 2, field.Length) = field Then
                    Return n
                Else
                    found = GetTreeNodeByField(field, n)
                    If found IsNot Nothing Then
                        Return found
                    End If
                End If
            Next
        End If

        Return Nothing
    End Function

    Private Sub optActuals_CheckedChanged(sender As Object, e As EventArgs) Handles optActuals.CheckedChanged, _
        optDeltas.CheckedChanged
        ' If any one of the radio buttons switches to on, then rebuild the grid
        ' Note that each time a radio button switches to off, and the other one is switched
        ' to on, this routine will actually execute twice, but that's ok

        If _FormIsLoaded Then
            ' Ignored until _FormIsLoaded is set, and acts only for the button being switched on.
            ' The reload uses the dates on screen and is refused when the fiscal year is blank or
            ' either date falls outside it.
            Dim rb As RadioButton = TryCast(sender, RadioButton)
            If rb.Checked Then
                Dim fy As String
                fy = FormatNumericTextBox(qtbFY, 0)

                If fy.Trim = "" Then
                    DisplayMsg("Please enter the Fiscal year")
                    Exit Sub
                End If

                ' Can't load these dates 6/98 since the call to LoadBFTECtlMonths will modify the global
                ' rather than use a local variable.  We don't want that to happen here.  It will cause 
                ' EffDate to do the wrong thing.
                Dim df As Date = qdpFTEDateFrom.DateOnScreen
                Dim dt As Date = qdpFTEDateTo.DateOnScreen

                If Not IsDateInFiscalYear(fy, df) Then
                    DisplayMsg("Please enter a From date within the Fiscal year")
                    Exit Sub
                ElseIf Not IsDateInFiscalYear(fy, dt) Then
                    DisplayMsg("Please enter a To date within the Fiscal year")
                    Exit Sub
                Else
                    ' The column selections from UcColumns1 go with the original month records and
                    ' the screen dates to LoadBFTECtlMonths.
                    Dim msgs() As String = UcColumns1.GetValues(True)
                    ' (6) - Reload the grid
                    LoadBFTECtlMonths(OriginalBFTE_CTL_MONTHs, df, dt, msgs)
                End If
            End If
        End If
    End Sub

    Private Sub tsbExpandTree_Click(sender As Object, e As EventArgs) Handles tsbExpandTree.Click, tsmExpandTree.Click
        tvBC.ExpandAll()
    End Sub

    Private Sub tsbCollapseTree_Click(sender As Object, e As EventArgs) Handles tsbCollapseTree.Click, tsmCollapseTree.Click
        tvBC.CollapseAll()
    End Sub

    Private Sub qgFTESummaryAD_Enter(sender As Object, e As EventArgs) Handles qgFTESummaryAD.Enter, _
        qgFTESummary.Enter, _
        qgBC.Enter, _
        qgSS.Enter, _
        qgHistory.Enter, _
        qgEffective.Enter

        ' Shared by six grids: the focused grid draws black lines and the Leave handler below
        ' restores ControlDark, so the grid with focus stands out. Senders that are not
        ' TELTANORGridNET are ignored.
        Dim grid As TELTANORGridNET = TryCast(sender, TELTANORGridNET)

        If grid IsNot Nothing Then
            ' Speed up the repainting
            grid.SuspendLayout()
            grid.GridColor = Drawing.Color.Black
            grid.ResumeLayout()
        End If

    End Sub

    Private Sub qgFTESummaryAD_Leave(sender As Object, e As EventArgs) Handles qgFTESummaryAD.Leave, _
        qgFTESummary.Leave, _
        qgBC.Leave, _
        qgSS.Leave, _
        qgHistory.Leave, _
        qgEffective.Leave

        Dim grid As TELTANORGridNET = TryCast(sender, TELTANORGridNET)

        If grid IsNot Nothing Then
            grid.GridColor = Drawing.SystemColors.ControlDark
        End If
    End Sub
    Private Sub tsmTransactionsTab_Click(sender As Object, e As EventArgs) Handles tsmTransactionsTab.Click
        ' Tab 0 is the transactions page and tab 1 the FTE page; focus moves to the tab control
        ' after the switch.
        TabControl1.SelectedIndex = 0
        TabControl1.Focus()
    End Sub

    Private Sub tsmFTETab_Click(sender As Object, e As EventArgs) Handles tsmFTETab.Click
        TabControl1.SelectedIndex = 1
        TabControl1.Focus()
    End Sub
    Private Sub tsmShowGrid_Click(sender As Object, e As EventArgs) Handles tsmShowGrid.Click, tsbShowGrid.Click

        Showgrid()
    End Sub
    ''' <summary>
    ''' Makes the grid the visible view, makes it a tab stop, sets the hint text and gives it focus;
    ''' errors are swallowed.
    ''' </summary>
    Private Sub Showgrid()

        Try
            qgBC.Visible = True
            tvBC.Visible = False

            TeltanorLabel3.Text = "Click the View button to inspect the control."
            qgBC.TabStop = True

            ' Move focus to the grid
            qgBC.Focus()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsmShowTree_Click(sender As Object, e As EventArgs) Handles tsmShowTree.Click, tsbShowTree.Click

        ShowTree()
    End Sub

    ''' <summary>
    ''' Counterpart of Showgrid for the tree, with a hint that matches the tree's Enter and
    ''' double-click handlers.
    ''' </summary>
    Private Sub ShowTree()
        Try
            tvBC.Visible = True
            qgBC.Visible = False

            TeltanorLabel3.Text = "Double-click or press <Enter> to inspect the control."

            ' Move focus to the tree
            tvBC.Focus()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub qac1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qac1.Validating

        ' In read mode, leaving the account box finds the tree node that carries this account's
        ' field value, selects it and moves the grid to the row with the same ID. In any other
        ' mode the value is copied to qtbFundProgram. Validation is never cancelled.
        If _mode = DATA_FORM_MODE.eReadMode Then
            ' In inspect mode, the grid is there.  Show the program that has this acct on the page
            Try
                Dim fieldValue As String = GetFieldValue()
                If fieldValue = "" Then Exit Sub

                ' Find where this fieldValue is in the tree
                Dim containingNode As TreeNode = GetTreeNodeByField(fieldValue)
                If containingNode IsNot Nothing Then
                    ' Highlight the node
                    containingNode.TreeView.SelectedNode = containingNode

                    ' Show the grid value in the grid
                    Dim yr As String
                    Dim id As String

                    ' Get the selected node
                    id = Mid(containingNode.Text, 1, 8)
                    yr = FormatNumericTextBox(qtbFY, 0)

                    ' Get the row # of the grid to go to
                    For Each r As DataGridViewRow In qgBC.Rows
                        ' Column index 3 holds the ID here; the first row whose value equals the
                        ' node's 8-character ID is shown.
                        If Not r.Cells(3).Value Is Nothing AndAlso _
                            r.Cells(3).Value.ToString = id Then
                            qgBC.GoToRow(r.Index)
                            Exit For
                        End If
                    Next
                End If

            Catch ex As Exception

            End Try

        Else
            UpdateField()
        End If

    End Sub

    Private Sub UpdateField()
        ' The field is now filled in.  Break it into pieces

        Dim fieldValue As String = GetFieldValue()
        ' Update the screen rather than clearing the whole screen
        qtbFundProgram.Text = fieldValue
    End Sub

    ''' <summary>
    ''' Concatenates, in BfspAcField order, each mnemonic's slice of qac1's ClipText, giving the
    ''' string that GetTreeNodeByField compares with the text in node parentheses.
    ''' </summary>
    Private Function GetFieldValue() As String
        Dim acctlist As String
        Dim acctmnemonic As String
        Dim npos As Nemo
        Dim value As String
        Dim fieldValue As String

        ' Get the individual pieces of the unique id in the detail record
        Try
            ' Without system parms or a district list there are no mnemonics to walk, so an empty
            ' string is returned.
            If _SystemParms Is Nothing OrElse _SystemParms.Length = 0 OrElse _SystemParms(0).BfspDist Is Nothing Then
                Return ""
            End If
        Catch ex As Exception

        End Try

        acctlist = qac1.ClipText
        fieldValue = ""

        For i As Integer = 0 To _SystemParms(0).BfspAcField.Length - 1
            acctmnemonic = _SystemParms(0).BfspAcField(i)
            If acctmnemonic <> "" Then
                npos = GetMnemonicInfo(acctmnemonic)
                ' Each slice is padded to its full size, so a short account still yields
                ' fixed-width pieces. For example, ClipText '0120345' with FD at 1 size 2 and PG
                ' at 3 size 4 gives '01' + '2034'.
                value = Mid(acctlist, npos.AcctPos, npos.AcctSize).PadRight(npos.AcctSize)

                fieldValue &= value
            End If
        Next

        Return fieldValue
    End Function
    Private Sub tsmGO_Headers_Click(sender As Object, e As EventArgs) Handles _
        tsbGO_AddTransactions.Click, _
        tsbGO_FTEActualsDetails.Click, _
        tsbGO_FTESummary.Click, _
        tsbGO_Headers.Click, _
        tsbGO_Schedules.Click, _
        tsbGO_TransactionHistory.Click, _
        tsmGO_AddTransactions.Click, _
        tsmGO_FTEActualsDetails.Click, _
        tsmGO_FTESummary.Click, _
        tsmGO_Headers.Click, _
        tsmGO_Schedules.Click, _
        tsmGO_TransactionHistory.Click

        ' Senders that are not ToolStripMenuItem leave the handler at once.
        Dim item As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
        If item Is Nothing Then
            Exit Sub
        End If

        ' Both prefixes, tsmGO_ and tsbGO_, are six characters long, so Mid from 7 leaves the
        ' target name; tsmGO_Schedules gives Schedules.
        Select Case Mid(item.Name, 7)
            Case "Headers" : qgBC.OutputGrid()
            Case "Schedules"
                ' The second schedule column is hidden on screen. For output, column 0 is narrowed
                ' to 55 and column 1 is shown in the rest of that width, then both are put back; a
                ' 200-wide column becomes 55 plus 145 during output.
                Dim saveWidth As Integer = qgSS.Columns(0).Width
                qgSS.Columns(0).Width = 55
                qgSS.Columns(1).Width = saveWidth - 55
                qgSS.Columns(1).Visible = True
                qgSS.OutputGrid()
                qgSS.Columns(0).Width = saveWidth
                qgSS.Columns(1).Visible = False
            Case "AddTransactions" : qgEffective.OutputGrid()
            Case "TransactionHistory" : qgHistory.OutputGrid()
            Case "FTESummary" : qgFTESummary.OutputGrid()
            Case "FTEActualsDetails" : qgFTESummaryAD.OutputGrid()
        End Select

    End Sub

    ''' <summary>
    ''' Checks to see if there is at least one row with an entry in this grid
    ''' </summary>
    ''' <param name="qg">The Grid to check</param>
    ''' <param name="colToCheck1">The first column to check for a value</param>
    ''' <param name="colToCheck2">The 2nd column to check for a value</param>
    ''' <param name="IncludeLastRow">True to also check the last row of the grid</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GridHasEntries(ByVal qg As TELTANORGridNET, _
        ByVal colToCheck1 As Integer, _
        Optional ByVal colToCheck2 As Integer = -1, _
        Optional ByVal IncludeLastRow As Boolean = False) As Boolean
        ' Set a flag if there is at least one entry in the grid.

        Dim ugh As Object
        Dim maxrow As Integer

        Try
            ' Count - 2 leaves out the grid's last row unless IncludeLastRow is set; an empty grid
            ' gives -2, so the loop never runs.
            maxrow = qg.Rows.Count - 2
            If IncludeLastRow Then maxrow += 1
            For i As Integer = 0 To maxrow
                ugh = qg.GetCellValue(colToCheck1, i)
                ' A row counts when either column holds non-blank text, and the second column is
                ' checked only when its index is 0 or more. With no entry, or after a swallowed
                ' exception, the function falls through and returns False by default.
                If ugh IsNot Nothing AndAlso Trim(ugh.ToString) <> "" Then
                    Return True
                ElseIf colToCheck2 >= 0 Then
                    ugh = qg.GetCellValue(colToCheck2, i)
                    If ugh IsNot Nothing AndAlso Trim(ugh.ToString) <> "" Then
                        Return True
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

    End Function

    Private Sub tstID_Enter(sender As Object, e As EventArgs) Handles tstID.Enter
        ' Selecting all lets a newly typed ID replace the old one.
        tstID.SelectAll()
    End Sub
    Private Sub tstID_KeyDown(sender As Object, e As KeyEventArgs) Handles tstID.KeyDown
        ' We don't want node to expand/collapse.  Also, some text may have been sent to the textbox
        ' This fixes the beep problem also

        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ' Text stays selected after Enter so the next ID overwrites it.
            tstID.SelectAll()
        Else
            DisplayMsg("")
        End If
    End Sub
    Private Sub tstID_KeyUp(sender As Object, e As KeyEventArgs) Handles tstID.KeyUp
        ' Keys pressed with Alt, Control or Shift are ignored.
        If e.Alt OrElse e.Control OrElse e.Shift Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            Dim s As String

            s = Trim(tstID.Text)

            ' Make sure this is numeric
            If Not (IsNumeric(s)) Then
                DisplayMsg("ID must be numeric")
                Exit Sub
            End If

            ' Add leading zeroes so that we pass an 8 digit number
            s = CoreRoutines.GetFixedLengthString(s, 8, "0"c)

            ' Padding matters because FindInTree compares the leading characters of node text
            ' against the whole ID. In tree view a hit loads the values; in grid view the node is
            ' still selected, then the matching grid row is found and clicked.
            If tvBC.Visible Then
                ' For tree view version
                If FindInTree(s, Nothing) Then
                    ShowValuesFromTreeSelection()
                End If
            ElseIf qgBC.Visible Then
                ' For grid version
                FindInTree(s, Nothing)
                FindInHeaderGrid(s, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Depth-first search for a node whose text starts with ID; only nodes without children are
    ''' compared, and parents are only descended into. The top call passes Nothing as StartNode,
    ''' selects the hit when SelectTheNode is True, hands it back in NodeOut and returns True;
    ''' otherwise it returns False.
    ''' </summary>
    Private Function FindInTree(ByVal ID As String, _
        ByRef StartNode As TreeNode, _
        Optional ByVal SelectTheNode As Boolean = True, _
        Optional ByRef NodeOut As TreeNode = Nothing) As Boolean
        ' Shared by every recursion level and reset by each top call. The deepest matching level
        ' sets it first, so outer levels do not overwrite the selection: a leaf under a root
        ' yields the leaf, not the root.
        Static searchOutcome As Boolean
        Dim txt As String
        Dim found As Boolean

        If StartNode Is Nothing Then
            searchOutcome = False

            If tvBC.Nodes.Count = 0 Then
                Return False
            End If

            Try
                ' Search first level nodes
                For Each n As TreeNode In tvBC.Nodes
                    If n.Nodes.Count > 0 Then
                        If FindInTree(ID, n, SelectTheNode, NodeOut) Then
                            If Not searchOutcome Then
                                If SelectTheNode Then tvBC.SelectedNode = n
                                NodeOut = n
                            End If

                            searchOutcome = True
                            Return True
                        End If
                    Else
                        txt = n.Text
                        ' Text shorter than ID cannot match and is skipped, which also keeps
                        ' Substring from throwing.
                        If txt.Length >= ID.Length Then
                            If txt.Substring(0, ID.Length) = ID Then
                                If Not searchOutcome Then
                                    If SelectTheNode Then tvBC.SelectedNode = n
                                    NodeOut = n
                                End If

                                searchOutcome = True
                                Return True
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception

            End Try

        Else
            Try
                ' Search sub-nodes
                For Each n As TreeNode In StartNode.Nodes
                    If n.Nodes.Count > 0 Then
                        If FindInTree(ID, n, SelectTheNode, NodeOut) Then
                            If Not searchOutcome Then
                                If SelectTheNode Then tvBC.SelectedNode = n
                                NodeOut = n
                            End If

                            searchOutcome = True
                            Return True
                        End If
                    Else
                        txt = n.Text
                        If txt.Length >= ID.Length Then
                            If txt.Substring(0, ID.Length) = ID Then
                                If Not searchOutcome Then
                                    If SelectTheNode Then tvBC.SelectedNode = n
                                    NodeOut = n
                                End If

                                searchOutcome = True
                                Return True
                            End If
                        End If
                    End If
                Next

            Catch ex As Exception

            End Try
        End If

        ' Reaching here means no match, and False is returned.
        Return found
    End Function
    ''' <summary>
    ''' Matches rows on column index 3 among those with an ID cell, clears the selection and makes
    ''' the row's first cell current. With DoClick it fakes a content click on column 0 and stops;
    ''' without it, later matches also move the current cell. Returns True on a match, otherwise
    ''' False by default, and exceptions are swallowed.
    ''' </summary>
    Private Function FindInHeaderGrid(ByVal ID As String, ByVal DoClick As Boolean) As Boolean

        Try
            If qgBC.Rows.Count = 0 Then
                Return False
            End If

            For Each r As DataGridViewRow In qgBC.Rows
                If Not r.Cells(colBCH_ID.Index).Value Is Nothing Then
                    If r.Cells(3).Value.ToString = ID Then
                        FindInHeaderGrid = True

                        ' Select the proper row
                        ' Deselect everything
                        While qgBC.SelectedCells.Count > 0
                            qgBC.SelectedCells(0).Selected = False
                        End While
                        qgBC.CurrentCell = qgBC.Rows(r.Index).Cells(0)

                        If DoClick Then
                            ' Emulate the grid being clicked on
                            Dim dgvcea As New DataGridViewCellEventArgs(0, r.Index)
                            qgBC_CellContentClick(qgBC, dgvcea)

                            Exit For
                        End If
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Returns the index of the first row whose colBCH_ID value equals ID, or -1 when the grid is
    ''' empty, nothing matches or an exception is swallowed.
    ''' </summary>
    Private Function GetGridRowIndexBC(ByVal ID As String) As Integer
        Dim ndx As Integer = -1

        Try
            If qgBC.Rows.Count = 0 Then
                Return ndx
            End If

            For Each r As DataGridViewRow In qgBC.Rows
                If Not r.Cells(colBCH_ID.Index).Value Is Nothing Then
                    If r.Cells(colBCH_ID.Index).Value.ToString = ID Then
                        ndx = r.Index
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception

        End Try

        Return ndx

    End Function
    Private Function GetTVBCNodeByID(ByVal ID As String) As TreeNode
        Dim out As TreeNode = Nothing

        Try
            ' Searches without selecting; the hit comes back through FindInTree's NodeOut, and out
            ' stays Nothing when there is none.
            FindInTree(ID, Nothing, False, out)

        Catch ex As Exception

        End Try

        Return out
    End Function

    Private Sub tcsmAccountClass_Click(sender As Object, e As EventArgs) Handles tcsmAccountClass.Click

        Dim qg As TELTANORGridNET = qgBC

        ' The menu caption is the only state: its text decides whether the column is shown, and
        ' then it is flipped.
        If tcsmAccountClass.Text = "Show Account Class" Then
            qg.Columns("colBCH_AcctClass").Visible = True
            tcsmAccountClass.Text = "Hide Account Class"
        Else
            qg.Columns("colBCH_AcctClass").Visible = False
            tcsmAccountClass.Text = "Show Account Class"
        End If

        qg = Nothing
    End Sub
End Class
