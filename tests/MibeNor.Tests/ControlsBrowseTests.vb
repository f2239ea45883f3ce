Imports TELTANORSystem.TELTANORNetBase

''' <summary>The BFTE Controls window as a user reaches it: the OP02 node of the main window, then its menus, keys and grids.</summary>
Friend Module BC

    ''' <summary>Opens OP02 from the main tree by Enter, in tree view (a window a failed test left open is closed first); gives the window.</summary>
    Friend Function Open(Optional ByVal arrange As Action = Nothing) As frmPP0070BC
        App.Start()
        ' Runs on the UI thread through App.Do, because the form belongs to that thread; any
        ' dialog that closing raises is answered with its first button.
        App.Do(Sub() EntryPoint._PP0070BCform.Close())
        ' Runs after the data reset and before the window opens, so data written here is what the
        ' window loads (test one empties the system parms this way).
        If arrange IsNot Nothing Then arrange()
        modGlobal.SettingPP0070BCTreeOrGrid = "Tree"
        ' The start's default layout: under Mono each reopening scales the saved splitters down a little.
        modGlobal.SettingsPP0070BCSplitter1 = "114" : modGlobal.SettingsPP0070BCSplitter2 = "144" : modGlobal.SettingsPP0070BCSplitter3 = "236"
        ' Selects the main tree node whose LinkNode MasterFileID, trimmed, is "OP02" and raises
        ' the main form's OnKeyUp with Enter; First throws if no such node exists.
        App.OpenNode("OP02")
        Return EntryPoint._PP0070BCform
    End Function

    ''' <summary>Leaf texts of the tree, depth first.</summary>
    Friend Function Leaves(ByVal nodes As TreeNodeCollection) As List(Of String)
        ' A node without children contributes its own text, any other node only its children's
        ' leaves, so FUND= and PROG= branches never appear and the order is depth first, left to
        ' right.
        Return nodes.Cast(Of TreeNode).SelectMany(Function(n) If(n.Nodes.Count = 0, {n.Text}.ToList, Leaves(n.Nodes))).ToList
    End Function

    Friend Function Cells(ByVal g As DataGridView, ByVal col As Integer) As List(Of String)
        ' The grid's new-row placeholder is skipped, and Convert.ToString turns an empty cell's
        ' Nothing into "", which is why blank statuses compare as "".
        Return g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(col).Value)).ToList
    End Function

    ''' <summary>Double-clicks the tree leaf of a control ID.</summary>
    Friend Sub ShowFromTree(ByVal f As frmPP0070BC, ByVal id As String)
        ' Searches every node, branches included, and takes the first whose text starts with the
        ' ID, so a leaf such as "00000003 (..." matches by its prefix; First throws when none
        ' does.
        Dim n As TreeNode = f.tvBC.Nodes.Cast(Of TreeNode).SelectMany(Function(x) Flat(x)).First(Function(x) x.Text.StartsWith(id))
        f.tvBC.SelectedNode = n
        ' Selects the node first, as a real click leaves it, then raises the double-click through
        ' the protected method with two clicks, so the form's own NodeMouseDoubleClick handlers
        ' run.
        App.Raise(f.tvBC, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(n, MouseButtons.Left, 2, 0, 0))
    End Sub

    Friend Function Flat(ByVal n As TreeNode) As IEnumerable(Of TreeNode)
        ' Pre-order: the node itself, then each child's subtree, so Last gives the deepest last
        ' leaf under a root.
        Return {n}.Concat(n.Nodes.Cast(Of TreeNode).SelectMany(Function(x) Flat(x)))
    End Function

End Module

Public Class ControlsBrowseTests

    <Fact>
    Public Sub OpeningLoadsTheUsersYearAsATreeOfMnemonicsAndAGrid()
        Dim f As frmPP0070BC = BC.Open()
        ' The assertions run inside App.Do on the UI thread; a failure there is caught and
        ' rethrown on the test thread wrapped as "on the UI thread".
        App.Do(Sub()
                   Assert.Equal({"FUND=01", "FUND=06"}, f.tvBC.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                   Assert.Equal({"PROG=1000", "PROG=1100", "PROG=2000"}, f.tvBC.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                   Dim leaves As List(Of String) = BC.Leaves(f.tvBC.Nodes)
                   ' Only the first 35 characters are compared; the "???" stands for the unset
                   ' tail of the account class.
                   Assert.Equal("00000002 (011100      0111001100???", leaves(1).Substring(0, 35))
                   Assert.EndsWith("SS=01 01(0001 - 0005))", leaves(1))
                   Assert.Equal(Drawing.Color.Red, BC.Flat(f.tvBC.Nodes(1)).Last.ForeColor)
                   ' Column 3 is the ID and column 1 the status (the CSV header at the grid-output
                   ' test names them ID and St).
                   Assert.Equal({"00000001", "00000002", "00000003", "00000004", "00000005"}, BC.Cells(f.qgBC, 3))
                   Assert.Equal({"", "", "", "", "D"}, BC.Cells(f.qgBC, 1))
                   ' The fifth row is the header with status D, drawn with a yellow background.
                   Assert.Equal(Drawing.Color.Yellow, f.qgBC.Rows(4).DefaultCellStyle.BackColor)
                   Assert.Equal("Fund/Prog", f.qlAcPrompt.Text)
                   Assert.Equal("Fund/Program", f.qlAcHeading.Text)
                   Assert.Equal("24", f.qtbFY.Text)
                   Assert.Equal({True, False, False}, {f.tsbAdd.Enabled, f.tsbChange.Enabled, f.tsbDelete.Enabled})
                   f.Close()
               End Sub)
        ' The empty system parms file makes the 03/01 request come back refused, which the window
        ' reports for district 7 and year 2024 and answers by disabling Add, Change and Delete.
        f = BC.Open(Sub() StandInServer.WriteLines("PERPAY.M_BFTE_SYS_PARMS", {}))
        App.Do(Sub()
                   Assert.Equal("There is no BFTE System Parms record for District 7 and year 2024", App.Status(f))
                   Assert.Equal({False, False, False}, {f.tsbAdd.Enabled, f.tsbChange.Enabled, f.tsbDelete.Enabled})
                   ' Five rows, as at the first opening, so the missing parms record does not stop
                   ' the headers loading.
                   Assert.Equal(5, f.qgBC.RowCount)
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub LoadFromYearAndTheIdBoxFindAndShowAHeader()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   ' A value in the ID box narrows Load from year to that one header; clearing it
                   ' brings back all five.
                   f.qtbID.Text = "4"
                   f.tsmLoadFromYear.PerformClick()
                   Assert.Equal(1, BC.Leaves(f.tvBC.Nodes).Count)
                   Assert.StartsWith("00000004", f.tvBC.SelectedNode.Text)
                   Assert.Equal("Food services - cafeteria staff", f.qtbDesc.Text)
                   f.qtbID.Text = ""
                   f.tsmLoadFromYear.PerformClick()
                   Assert.Equal(5, BC.Leaves(f.tvBC.Nodes).Count)
                   ' The toolbar ID box is checked on Enter: a non-numeric value only sets the
                   ' status message, a numeric one selects that header.
                   f.tstID.Text = "x1"
                   App.Raise(f.tstID, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                   Assert.Equal("ID must be numeric", App.Status(f))
                   f.tstID.Text = "5"
                   App.Raise(f.tstID, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                   Assert.StartsWith("00000005", f.tvBC.SelectedNode.Text)
                   ' Header 5 is deleted (status D): the Deleted label shows and Change and Delete
                   ' stay disabled.
                   Assert.Equal({"00000005", "D", "True"}, {f.qtbID.Text, f.qtbStatus.Text, f.qlDeleted.Visible.ToString})
                   Assert.Equal({False, False}, {f.tsbChange.Enabled, f.tsbDelete.Enabled})
                   ' Year 25 has no headers, so the grid empties and Add is disabled as well.
                   f.qtbFY.Text = "25"
                   f.tsmLoadFromYear.PerformClick()
                   Assert.Equal("no BFTE control headers found", App.Status(f))
                   Assert.Equal({0, False}, {f.qgBC.RowCount, f.tsbAdd.Enabled})
                   f.qtbFY.Text = ""
                   f.tsmLoadFromYear.PerformClick()
                   Assert.Equal("Please enter the Fiscal year", App.Status(f))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AHeaderShowsItsFieldsSchedulesRangesAndHistory()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   BC.ShowFromTree(f, "00000003")
                   ' The account class holds the fund/program "012000" followed by seven "?" for
                   ' the parts left open.
                   Assert.Equal({"00000003", "Instructional aides", "012000", "012000???????", "1", "True"}, {f.qtbID.Text, f.qtbDesc.Text, f.qtbFundProgram.Text, f.qac1.ClipText, f.qtbControlType.Text, f.qchkAllowFTEOverages.Checked.ToString})
                   ' Only schedule rows whose first cell holds a value are taken; columns 0, 2, 3
                   ' and 4 are joined with spaces.
                   Assert.Equal({"02 0001 0005 01", "02 0006 0010 02"}, f.qgSS.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells(0).Value IsNot Nothing).Select(Function(r) String.Join(" ", {0, 2, 3, 4}.Select(Function(c) r.Cells(c).Value))))
                   Assert.Equal({"02", "02(0001-0005), 02(0006-0010)"}, {f.qgBC.Rows(2).Cells(6).Value, f.qgBC.Rows(2).Cells(7).Value})
                   Assert.Equal({"09/01/2023", "09/01/2023", "09/01/2023", "07/01/2023"}, BC.Cells(f.qgHistory, 3))
                   Assert.Equal({"1.2500", "-1.5000", "1.5000", "12.0000"}, BC.Cells(f.qgHistory, 4))
                   ' The total is the sum of the history amounts: 1.25 - 1.5 + 1.5 + 12 = 13.25.
                   Assert.Equal({"13.2500", "13.2500"}, {f.qtbHistoryTotal.Text, f.qtbProjectedTotal.Text})
                   Assert.Equal({True, True}, {f.tsbChange.Enabled, f.tsbDelete.Enabled})
                   f.tsmShowGrid.PerformClick()
                   ' A content click in column 0 (the View column) of row index 3 shows the fourth
                   ' header, 00000004.
                   App.Raise(f.qgBC, "OnCellContentClick", New DataGridViewCellEventArgs(0, 3))
                   Assert.Equal({"00000004", "Food services - cafeteria staff"}, {f.qtbID.Text, f.qtbDesc.Text})
                   Assert.Equal({"07/01/2023", "7.6250"}, {BC.Cells(f.qgHistory, 3).Last, f.qtbHistoryTotal.Text})
                   f.tsmShowTree.PerformClick()
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub FteSummaryShowsTheDaysOnWhichTheChosenColumnsChange()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   f.tsmFTESummary.PerformClick()
                   Assert.Equal("Please select a control header first", App.Status(f))
                   BC.ShowFromTree(f, "00000001")
                   ' 6/1/2023 and 7/1/2024 fall outside fiscal year 24 while 9/30/2023 and
                   ' 10/1/2023 lie inside; the middle case puts From after To.
                   For Each c In {New With {.From = #6/1/2023#, .To = #9/30/2023#, .Msg = "Please enter a From date within the Fiscal year"},
                                  New With {.From = #10/1/2023#, .To = #9/30/2023#, .Msg = "To date cannot be earlier than From date"},
                                  New With {.From = #10/1/2023#, .To = #7/1/2024#, .Msg = "Please enter a To date within the Fiscal year"}}
                       f.qdpFTEDateFrom.Value = c.From : f.qdpFTEDateTo.Value = c.To
                       f.tsmFTESummary.PerformClick()
                       Assert.Equal(c.Msg, App.Status(f))
                   Next
                   f.qdpFTEDateFrom.Value = #9/1/2023# : f.qdpFTEDateTo.Value = #2/15/2024#
                   ' Each column code picks a figure for the summary headings (BU Budgeted, P
                   ' Position, A Assigned, FA Available FTE); a blank box gives a blank column.
                   With f.UcColumns1
                       .qtbColumn1.Text = "BU" : .qtbColumn2.Text = "P" : .qtbColumn3.Text = "A" : .qtbColumn4.Text = "" : .qtbColumn5.Text = "" : .qtbColumn6.Text = "FA"
                   End With
                   f.tsmFTESummary.PerformClick()
                   Assert.Equal(1, f.TabControl1.SelectedIndex)
                   Assert.Equal({"Budgeted", "Position", "Assigned", "", "", "Available FTE"}, f.qgFTESummaryAD.Columns.Cast(Of DataGridViewColumn).Take(6).Select(Function(c) c.HeaderText))
                   Dim rows As Func(Of List(Of String)) = Function() f.qgFTESummaryAD.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(";", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))).ToList
                   ' Rows run newest first: the To date, each day a chosen figure changes inside
                   ' the range, and the From date last.
                   Assert.Equal({"26.0000;26.0000;24.0000;;;0.5000;02/15/2024", "26.0000;26.0000;24.0000;;;0.5000;02/01/2024",
                                 "27.0000;26.0000;24.0000;;;0.5000;10/01/2023", "25.0000;24.0000;23.0000;;;0.5000;09/01/2023"}, rows())
                   ' The second grid lists only the change days, without the From and To dates.
                   Assert.Equal({"02/01/2024", "10/01/2023"}, BC.Cells(f.qgFTESummary, 0))
                   f.optDeltas.Checked = True
                   ' Deltas subtract the next older row: on 10/01/2023, 27 - 25 = 2, 26 - 24 = 2
                   ' and 24 - 23 = 1, while 0.5 - 0.5 = 0 shows blank; the newest row keeps its
                   ' actual values.
                   Assert.Equal({"26.0000;26.0000;24.0000;;;0.5000;02/15/2024", "-1.0000;;;;;;02/01/2024", "2.0000;2.0000;1.0000;;;;10/01/2023", ";;;;;;09/01/2023"}, rows())
                   f.qdpFTEDateFrom.Value = #2/15/2024# : f.qdpFTEDateTo.Value = #2/1/2024#
                   ' Switching the option redraws from the current, reversed dates, which give no
                   ' rows.
                   f.optActuals.Checked = True
                   Assert.Empty(rows())
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub TheViewsTabsAccountClassColumnAndGridOutput()
        Dim f As frmPP0070BC = BC.Open()
        ' App.Do returns the texts of the dialogs the action showed, each as "caption: message",
        ' answered with the first button.
        Dim shown As List(Of String) = App.Do(Sub()
                                                  f.tsmCollapseTree.PerformClick()
                                                  Assert.False(f.tvBC.Nodes(0).IsExpanded)
                                                  f.tsmExpandTree.PerformClick()
                                                  Assert.True(f.tvBC.Nodes(1).Nodes(1).IsExpanded)
                                                  f.tsmShowGrid.PerformClick()
                                                  Assert.Equal({True, False}, {f.qgBC.Visible, f.tvBC.Visible})
                                                  Assert.Equal("Click the View button to inspect the control.", f.TeltanorLabel3.Text)
                                                  f.tcsmAccountClass.PerformClick()
                                                  Assert.Equal({"True", "Hide Account Class"}, {f.qgBC.Columns(5).Visible.ToString, f.tcsmAccountClass.Text})
                                                  f.tcsmAccountClass.PerformClick()
                                                  Assert.False(f.qgBC.Columns(5).Visible)
                                                  f.tsmFTETab.PerformClick()
                                                  Assert.Equal(1, f.TabControl1.SelectedIndex)
                                                  f.tsmTransactionsTab.PerformClick()
                                                  Assert.Equal(0, f.TabControl1.SelectedIndex)
                                                  f.tsmGO_Headers.PerformClick()
                                              End Sub)
        ' Exactly one dialog is expected; its caption is "Grid output" and the message carries the
        ' file's path.
        Assert.StartsWith("Grid output: The grid was written to ", shown.Single)
        Dim file As String = shown(0).Substring("Grid output: The grid was written to ".Length)
        ' The CSV header has no Account Class column: column 5 was hidden again above, and the
        ' exported SS and Ranges are grid columns 6 and 7.
        Assert.Equal("View,St,FY,ID,Key Field,SS,Ranges", IO.File.ReadAllLines(file)(0))
        Assert.Equal("View,D,24,00000005,064000,02,02(0001 - 0010)", IO.File.ReadAllLines(file)(5))
        App.Do(Sub()
                   f.tsmShowTree.PerformClick()
                   Assert.Equal({False, True}, {f.qgBC.Visible, f.tvBC.Visible})
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub LeavingTheAcctclassFillsFundProgramOrFindsItsHeader()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   ' Outside Add mode, leaving the account class finds the header with that
                   ' fund/program and selects it in both the tree and the grid (row index 3 is
                   ' header 4).
                   f.qac1.ClipText = "063000???????"
                   App.Raise(f.qac1, "OnValidating", New ComponentModel.CancelEventArgs)
                   Assert.StartsWith("00000004", f.tvBC.SelectedNode.Text)
                   Assert.Equal(3, f.qgBC.CurrentCell.RowIndex)
                   f.tsmAdd.PerformClick()
                   ' In Add mode the same step instead copies the account class's first six
                   ' characters into the Fund/Program box.
                   f.qac1.ClipText = "111234???????"
                   App.Raise(f.qac1, "OnValidating", New ComponentModel.CancelEventArgs)
                   Assert.Equal("111234", f.qtbFundProgram.Text)
                   f.Close()
               End Sub)
    End Sub

End Class
