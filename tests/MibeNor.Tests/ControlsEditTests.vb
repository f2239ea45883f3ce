Imports TELTANORSystem.TELTANORNetBase

Public Class ControlsEditTests

    ''' <summary>Chooses a salary schedule in a schedules-grid row from its combo, as the user does, then the range ends.</summary>
    Private Shared Sub PickSchedule(ByVal f As frmPP0070BC, ByVal row As Integer, ByVal ss As String, Optional ByVal b As String = Nothing, Optional ByVal e As String = Nothing)
        ' A row that is still the grid's uncommitted new row gets a real row from AddRow(1) first,
        ' so the combo edit below lands on a row that stays in the grid.
        If f.qgSS.Rows(row).IsNewRow Then f.qgSS.AddRow(1)
        f.qgSS.Focus()
        ' The current cell has to be column 0 before BeginEdit, so that EditingControl is the
        ' schedule combo; from any other column the ComboBox cast below would fail.
        f.qgSS.CurrentCell = f.qgSS.Rows(row).Cells(0)
        f.qgSS.BeginEdit(True)
        Dim cb As ComboBox = CType(f.qgSS.EditingControl, ComboBox)
        ' An empty ss picks index 0, the blank entry, which clears the row
        ' (ChoosingASalaryScheduleListsItsRanges relies on this). FindString returns -1 when no
        ' item starts with ss, and index -1 leaves nothing selected.
        cb.SelectedIndex = If(ss = "", 0, cb.FindString(ss))
        ' EndEdit commits the choice, so the grid's own handlers react as they would to a user's
        ' pick, for example by loading the row's range lists.
        f.qgSS.EndEdit()
        ' The colon puts both assignments under the single-line If, so the range cells are only
        ' written when a begin is passed; a begin passed without an end writes Nothing into column
        ' 3.
        If b IsNot Nothing Then f.qgSS.Rows(row).Cells(2).Value = b : f.qgSS.Rows(row).Cells(3).Value = e
    End Sub

    ''' <summary>Types into a transactions-grid cell (a new row when past the last) and leaves it.</summary>
    Private Shared Sub TypeIn(ByVal g As DataGridView, ByVal row As Integer, ByVal col As Integer, ByVal text As String)
        ' Rows.Count includes the new row, so row >= Count - 1 means the target is that new row.
        ' Only one row is added, so callers fill rows in order: 0, then 1.
        If row >= g.Rows.Count - 1 Then g.Rows.Add()
        g.Rows(row).Cells(col).Value = text
        ' Setting Value in code does not run the grid's validation the way leaving a cell does.
        ' OnCellValidated is raised with (column, row) so the form's per-cell checks run and set
        ' the status, such as "Entry is not a date".
        App.Raise(g, "OnCellValidated", New DataGridViewCellEventArgs(col, row))
    End Sub

    Private Shared Function Stored(ByVal file As String, ByVal prefix As String) As List(Of String)
        Return StandInServer.ReadLines(file).Where(Function(l) l.StartsWith(prefix)).ToList
    End Function

    Private Shared Function Hdr(ByVal id As Integer) As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR
        ' Every header line is parsed, and Single needs exactly one line with that id. No match,
        ' or two, throws and fails the test.
        Return StandInServer.ReadLines("PERPAY.D_BFTE_CTL_HDR").Select(Function(l) New TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR(l)).Single(Function(h) h.BfchIdNo = id)
    End Function

    ''' <summary>
    ''' Gives one string per committed row, with the chosen columns' values joined by spaces; a
    ''' Nothing value joins as empty. A history row dated 07/01/2023 with 3.5000 and type A reads
    ''' "07/01/2023 3.5000 A".
    ''' </summary>
    Private Shared Function Rows(ByVal g As DataGridView, ParamArray cols() As Integer) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(" ", cols.Select(Function(c) r.Cells(c).Value))).ToList
    End Function

    <Fact>
    Public Sub AddingAControlStoresItUnderTheNextIdAndSelectsIt()
        Dim f As frmPP0070BC = BC.Open()
        Dim shown As List(Of String) = App.Do(Sub()
                                                  f.tsmAdd.PerformClick()
                                                  ' The ID box reads *AUTO* until a save assigns the
                                                  ' next number.
                                                  Assert.Equal("*AUTO*", f.qtbID.Text)
                                                  f.qac1.ClipText = "111234???????"
                                                  f.qtbDesc.Text = "New control"
                                                  PickSchedule(f, 0, "01", "0002", "0004")
                                                  TypeIn(f.qgEffective, 0, 1, "7/1/23")
                                                  TypeIn(f.qgEffective, 0, 2, "3.5")
                                                  f.tsmSaveAndStay.PerformClick()
                                                  ' The first save of a new control takes the next id,
                                                  ' 00000006, and fills the fund program box with
                                                  ' 111234, taken from the mask 111234???????.
                                                  Assert.Equal({"Save Succeeded", "00000006", "111234"}, {App.Status(f), f.qtbID.Text, f.qtbFundProgram.Text})
                                                  ' The tree is refreshed, and the new control's node
                                                  ' is selected; its text begins with the id and the
                                                  ' fund program.
                                                  Assert.StartsWith("00000006 (111234", f.tvBC.SelectedNode.Text)
                                                  ' The typed 7/1/23 and 3.5 come back in history as
                                                  ' 07/01/2023 and 3.5000, with type A.
                                                  Assert.Equal({"07/01/2023 3.5000 A"}, Rows(f.qgHistory, 3, 4, 6))
                                                  Assert.True(f.tsbChange.Enabled)
                                                  f.Close()
                                              End Sub)
        Assert.Empty(shown)
        ' These store checks run after App.Do has returned, so they see only what the saves
        ' actually wrote.
        Assert.Equal({"New control", "111234???????", "01"}, {Hdr(6).BfchDesc, Hdr(6).BfchAcctclass, Hdr(6).BfchSsNo})
        Assert.Equal({"072400000006010100020004"}, Stored("PERPAY.D_BFTE_CTL_SCHED", "072400000006"))
        ' The typed transaction is stored with its date as 20230701 and its amount as
        ' +0000003.5000, after type A.
        Assert.StartsWith("0072400000006A20230701+0000003.5000", Stored("PERPAY.D_BFTE_CTL_TRANS", "0072400000006").Single)
        ' The system parameters record now holds 7 as the next id, one past the 6 just used.
        Assert.Equal(7, New TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS(StandInServer.ReadLines("PERPAY.M_BFTE_SYS_PARMS")(0)).BfspNextId)
    End Sub

    <Fact>
    Public Sub ChangingAControlReplacesItsHeaderAndSchedulesAndAddsItsTransactions()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   BC.ShowFromTree(f, "00000002")
                   f.tsmChange.PerformClick()
                   ' A fresh CancelEventArgs is passed with Cancel left False, as when the user
                   ' leaves the control type box without cancelling.
                   App.Raise(f.qtbControlType, "OnValidating", New ComponentModel.CancelEventArgs)
                   f.qtbDesc.Text = "Special ed changed"
                   ' Row 0's end range is changed straight in the cell, without the combo, to
                   ' 0006.
                   f.qgSS.Rows(0).Cells(3).Value = "0006"
                   PickSchedule(f, 1, "02", "0001", "0002")
                   TypeIn(f.qgEffective, 0, 1, "3/1/24")
                   TypeIn(f.qgEffective, 0, 2, "-1")
                   f.tsmSaveAndStay.PerformClick()
                   Assert.Equal({"Save Succeeded", "Special ed changed"}, {App.Status(f), f.qtbDesc.Text})
                   ' The schedules grid keeps both rows: the edited 0001-0006 and the new 02 row
                   ' with 0001-0002.
                   Assert.Equal({"01 0001 0006 01", "02 0001 0002 02"}, Rows(f.qgSS, 0, 2, 3, 4))
                   ' History lists newest first, so the new 03/01/2024 entry sits above the stored
                   ' 01/15/2024 and 07/01/2023 entries.
                   Assert.Equal({"03/01/2024", "01/15/2024", "07/01/2023"}, BC.Cells(f.qgHistory, 3))
                   ' Row 1 of the controls list shows the new schedules summary, each schedule
                   ' with its range in brackets and joined by ", ".
                   Assert.Equal({"0111001100???", "01", "01(0001-0006), 02(0001-0002)"}, {5, 6, 7}.Select(Function(c) f.qgBC.Rows(1).Cells(c).Value))
                   f.tsmChange.PerformClick()
                   f.qtbDesc.Text = "Special education"
                   ' Save and Return closes the window after saving, so the form is disposed by
                   ' the next line.
                   f.tsmSaveAndReturn.PerformClick()
                   Assert.True(f.IsDisposed)
               End Sub)
        ' The second save's description is stored, replacing the first one.
        Assert.Equal({"Special education", "1"}, {Hdr(2).BfchDesc, Hdr(2).BfchCtlType})
        ' Exactly the two current schedule rows are stored for the control, so the old range 0006
        ' row was replaced rather than added to.
        Assert.Equal({"072400000002010100010006", "072400000002020200010002"}, Stored("PERPAY.D_BFTE_CTL_SCHED", "072400000002"))
        ' Three transactions are stored, matching the three history lines shown at 77.
        Assert.Equal(3, Stored("PERPAY.D_BFTE_CTL_TRANS", "0072400000002").Count)
    End Sub

    <Fact>
    Public Sub SavingTransactionsOnlyLeavesTheHeaderAndInspectReloadsTheStoredControl()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   BC.ShowFromTree(f, "00000004")
                   ' Save Transactions stays disabled until Change is chosen.
                   Assert.False(f.tsbSaveTransactions.Enabled)
                   f.tsmChange.PerformClick()
                   f.qtbDesc.Text = "not saved"
                   TypeIn(f.qgEffective, 0, 1, "4/1/24")
                   TypeIn(f.qgEffective, 0, 2, "0.25")
                   f.tsmSaveTransactions.PerformClick()
                   ' The status text is compared exactly as the form sets it.
                   Assert.Equal("Save Transactions succeded!", App.Status(f))
                   ' This second transaction is typed but never saved; Inspect below drops it.
                   TypeIn(f.qgEffective, 1, 1, "5/1/24")
                   TypeIn(f.qgEffective, 1, 2, "9")
                   f.tsmInspect.PerformClick()
                   ' Inspect reloads the stored control: the description returns to its stored
                   ' value, and the status strip's second item shows the mode.
                   Assert.Equal({"Food services - cafeteria staff", "Inspect"}, {f.qtbDesc.Text, f.Controls.OfType(Of StatusStrip).First.Items(1).Text})
                   Assert.Equal({"04/01/2024", "03/01/2024", "07/01/2023"}, BC.Cells(f.qgHistory, 3))
                   ' The effective grid is back to only its new row, and no row holds a date.
                   Assert.Equal({0, 0}, {f.qgEffective.Rows.Count - 1, Rows(f.qgEffective, 1).Count})
                   ' In Inspect mode Change is offered again and Save and Stay is not.
                   Assert.Equal({True, False}, {f.tsbChange.Enabled, f.tsbSaveAndStay.Enabled})
                   f.Close()
               End Sub)
        Assert.Equal("Food services - cafeteria staff", Hdr(4).BfchDesc)
    End Sub

    <Fact>
    Public Sub DeletingAControlMarksItDeleted()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   BC.ShowFromTree(f, "00000001")
                   f.qtbID.Text = ""
                   f.tsmDelete.PerformClick()
                   Assert.Equal("Nothing to delete", App.Status(f))
                   BC.ShowFromTree(f, "00000003")
                   f.tsmDelete.PerformClick()
                   ' Deleting sets the status to D, shows the deleted label and marks the
                   ' control's row in the list, which is row 2 for control 00000003.
                   Assert.Equal({"D", "True", "D"}, {f.qtbStatus.Text, f.qlDeleted.Visible.ToString, f.qgBC.Rows(2).Cells(1).Value})
                   ' A deleted control can no longer be deleted or changed, while Add stays
                   ' available.
                   Assert.Equal({False, False, True}, {f.tsbDelete.Enabled, f.tsbChange.Enabled, f.tsbAdd.Enabled})
                   f.Close()
               End Sub)
        Assert.Equal({"D", ""}, {Hdr(3).BfchStatus, Hdr(1).BfchStatus})
    End Sub

    <Fact>
    Public Sub TransactionsAreCheckedAsTheyAreTypedAndCanBeRemoved()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   BC.ShowFromTree(f, "00000004")
                   f.tsmChange.PerformClick()
                   f.tsmFTETab.PerformClick()
                   f.tsmAddTransactions.PerformClick()
                   ' Add Transactions switches back to the first tab, where the transactions grid
                   ' is.
                   Assert.Equal(0, f.TabControl1.SelectedIndex)
                   ' Each pair is an entry for the date cell and the status it should produce.
                   ' 8/1/24 falls after 6/30/2024, the last day of fiscal year 24.
                   For Each c In {({"abc", "Entry is not a date"}), ({"8/1/24", "date is not within fiscal year 24"})}
                       TypeIn(f.qgEffective, 0, 1, c(0))
                       Assert.Equal(c(1), App.Status(f))
                   Next
                   TypeIn(f.qgEffective, 0, 1, "08/01/23")
                   TypeIn(f.qgEffective, 0, 2, "-20")
                   ' A -20 amount drives the projected total below zero, to -12.3750; the box
                   ' turns red and the status warns.
                   Assert.Equal({"Projected total is negative", "-12.3750", "Red"}, {App.Status(f), f.qtbProjectedTotal.Text, f.qtbProjectedTotal.ForeColor.Name})
                   TypeIn(f.qgEffective, 1, 1, "9/1/23")
                   TypeIn(f.qgEffective, 1, 2, "1")
                   ' Column 0 of each transaction row holds the Remove button. The amount is shown
                   ' to four places, and each typed row gets type A.
                   Assert.Equal({"Remove 08/01/2023 -20.0000 A", "Remove 09/01/2023 1.0000 A"}, Rows(f.qgEffective, 0, 1, 2, 4))
                   ' A click on column 0 of row 0 removes that row, leaving only the 09/01/2023
                   ' entry.
                   App.Raise(f.qgEffective, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
                   Assert.Equal({"09/01/2023 1.0000"}, Rows(f.qgEffective, 1, 2))
                   ' Inspect drops the unsaved transactions before the window closes.
                   f.tsmInspect.PerformClick()
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingASalaryScheduleListsItsRanges()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   f.tsmAdd.PerformClick()
                   ' Schedule 02 is chosen without a range, so only the combo pick runs.
                   PickSchedule(f, 0, "02")
                   ' ranges(c) reads the Value column of the DataTable bound to the row's combo
                   ' cell in column c.
                   Dim ranges As Func(Of Integer, List(Of String)) = Function(c) CType(CType(f.qgSS.Rows(0).Cells(c), DataGridViewComboBoxCell).DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Value"))).ToList
                   ' Picking schedule 02 loads a blank choice followed by 0001 through 0010.
                   Assert.Equal({"", "0001", "0002", "0003", "0004", "0005", "0006", "0007", "0008", "0009", "0010"}, ranges(2))
                   ' The begin and end combos are offered the same list.
                   Assert.Equal(ranges(2), ranges(3))
                   f.qgSS.Rows(0).Cells(2).Value = "0003"
                   PickSchedule(f, 0, "")
                   ' Choosing the blank schedule empties the schedule and both range cells, even
                   ' the begin range 0003 set just before.
                   Assert.Equal({"", "", ""}, {1, 2, 3}.Select(Function(c) Convert.ToString(f.qgSS.Rows(0).Cells(c).Value)))
                   ' The row's Tag is cleared along with its cells.
                   Assert.Null(f.qgSS.Rows(0).Tag)
                   f.tsmInspect.PerformClick()
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub HistoryButtonsTurnALineIntoADeleteOrChangeTransactionInChangeMode()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   BC.ShowFromTree(f, "00000004")
                   ' Outside Change mode, a click on a history button adds nothing to the
                   ' transactions grid.
                   App.Raise(f.qgHistory, "OnCellContentClick", New DataGridViewCellEventArgs(1, 0))
                   Assert.Empty(Rows(f.qgEffective, 1))
                   f.tsmChange.PerformClick()
                   App.Raise(f.qgHistory, "OnCellContentClick", New DataGridViewCellEventArgs(1, 0))
                   ' Column 1 of history row 0 makes a delete transaction (D), and column 2 of row
                   ' 1 makes a change transaction (C); each copies the line's date, amount and
                   ' description.
                   App.Raise(f.qgHistory, "OnCellContentClick", New DataGridViewCellEventArgs(2, 1))
                   Assert.Equal({"03/01/2024 -0.7500 Breakfast program D", "07/01/2023 6.8750 Initial budget C"}, Rows(f.qgEffective, 1, 2, 3, 4))
                   ' A delete transaction's amount is read-only; a change transaction's amount can
                   ' be edited.
                   Assert.Equal({True, False}, {f.qgEffective.Rows(0).Cells(2).ReadOnly, f.qgEffective.Rows(1).Cells(2).ReadOnly})
                   f.tsmSaveAndStay.PerformClick()
                   ' On save, the D line gets a stored A line of the opposite sign (0.7500 against
                   ' -0.7500), and the C line gets an A line of the same 6.8750.
                   Assert.Equal({"03/01/2024 -0.7500 D", "03/01/2024 0.7500 A", "07/01/2023 6.8750 C", "07/01/2023 6.8750 A"}, Rows(f.qgHistory, 3, 4, 6))
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SavingIsCheckedAndTheServersRefusalsAreListedByRow()
        Dim f As frmPP0070BC = BC.Open()
        App.Do(Sub()
                   f.tsmAdd.PerformClick()
                   ' Each triple is a fiscal year, a mask and the expected status. Only the first
                   ' failing check is reported, so each later case passes the checks of the ones
                   ' before it; the last case passes every mask check and fails for having no
                   ' schedule.
                   For Each c In {({"", "111234???????", "fiscal year is required"}), ({"24", "0110", "the account mask must contain 13 alpha-numeric characters or question marks"}),
                                  ({"24", "011000abc????", "the account mask can contain only alpha-numeric characters or question marks"}),
                                  ({"24", "0000000000000", "the account mask cannot contain only zeros"}), ({"24", "111234???????", "At least one salary schedule must be selected"})}
                       f.qtbFY.Text = c(0)
                       f.qac1.ClipText = c(1)
                       f.tsmSaveAndStay.PerformClick()
                       Assert.Equal(c(2), App.Status(f))
                   Next
                   PickSchedule(f, 0, "01")
                   f.tsmSaveAndStay.PerformClick()
                   ' Rows are numbered from 1 in messages, so grid row 0 is reported as row 1.
                   Assert.Equal("a range is required in row 1", App.Status(f))
               End Sub)
        ' This save passes the form's own checks, and its refusals come back in the single message
        ' collected here.
        Dim shown As List(Of String) = App.Do(Sub()
                                                  f.qac1.ClipText = "0110001100???"
                                                  ' Begin 0005 after end 0002 is refused in row 1. Row
                                                  ' 2 repeats schedule 01 with 0002-0004, which
                                                  ' clashes with stored control 00000001, while row 3
                                                  ' draws no message.
                                                  f.qgSS.Rows(0).Cells(2).Value = "0005" : f.qgSS.Rows(0).Cells(3).Value = "0002"
                                                  PickSchedule(f, 1, "01", "0002", "0004")
                                                  PickSchedule(f, 2, "02", "0001", "0002")
                                                  f.tsmSaveAndStay.PerformClick()
                                              End Sub)
        ' The message has the caption Validate Data, then one refusal per line, each ending in a
        ' newline.
        Assert.Equal({"Validate Data: row 1:begin range 0005 is after end range 0002" & Environment.NewLine & "row 2:schedule 01 range 0002-0004 overlaps BFTE control 00000001" & Environment.NewLine}, shown)
        App.Do(Sub()
                   ' The refused saves stored no header, so the header table still holds five
                   ' lines.
                   Assert.Equal(5, StandInServer.ReadLines("PERPAY.D_BFTE_CTL_HDR").Count)
                   f.qtbFY.Text = "25"
                   f.tsmLoadFromYear.PerformClick()
                   f.tsmSaveAndStay.PerformClick()
                   ' After Load From Year for year 25, the save is refused because that year has
                   ' no system parameters record.
                   Assert.Equal("a System Parms record must exist for District 7 year 25", App.Status(f))
                   ' Inspect leaves the unsaved new control before the window closes.
                   f.tsmInspect.PerformClick()
                   f.Close()
               End Sub)
    End Sub

End Class
