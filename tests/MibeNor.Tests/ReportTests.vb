Imports TELTANORSystem.TELTANORNetBase

''' <summary>The report windows (nodes OP03-OP08) as frmMain opens them: submit, checks, script, presets, columns.</summary>
Public Class ReportTests

    ''' <summary>Opens a module window from its tree node as a user does.</summary>
    Private Shared Sub Open(ByVal id As String)
        ' Open always calls App.Start before selecting the node, so every test starts through the
        ' same start-up path. Callers then read the opened window from its EntryPoint field,
        ' because Open returns nothing.
        App.Start()
        App.OpenNode(id)
    End Sub

    ''' <summary>
    ''' Click runs the click inside App.Do and returns whatever App.Do returns. The answers are
    ''' passed on with it, and the tests below expect "caption: text" strings back.
    ''' </summary>
    Private Shared Function Click(ByVal item As ToolStripItem, ParamArray answers() As String) As List(Of String)
        Return App.Do(Sub() item.PerformClick(), answers)
    End Function

    ''' <summary>
    ''' This reads the job script viewer's RichTextBox through App.Get. Callers replace vbCrLf with
    ''' vbLf before comparing, so their expected lines are joined with vbLf alone.
    ''' </summary>
    Private Shared Function Script() As String
        Return App.Get(Function() EntryPoint.JobScriptForm.RichTextBox1.Text)
    End Function

    <Fact>
    Public Sub AReportNodeOpensItsWindowWithThePanelAndMasksOfTheUsersDistrict()
        Open("OP03")
        Dim f As frmPP0700 = EntryPoint._PP0700form
        ' The PP0700 panel must be a direct child of the form, not nested deeper.
        Assert.True(App.Get(Function() f.Visible AndAlso f.Controls.Contains(f.PP0700)))
        Assert.StartsWith("BTFE Control Listing Report (PP0700)", App.Get(Function() f.Text))
        Assert.Equal(New Drawing.Size(661, 634), App.Get(Function() f.Size))
        ' Each account-class control is reduced to its text plus its MaxLength, and Distinct
        ' collapses equal pairs. A one-element result therefore means every mask on the form shows
        ' the same pattern with length 16.
        Dim masks = App.Get(Function() App.Controls(Of TELTANORSystem.GUI.Controls.TELTANORAccountClass)(f).Select(Function(q) q.Text & " " & q.MaxLength).Distinct.ToList)
        Assert.Equal({"??-????-????-??? 16"}, masks)
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub SubmitSendsTheJobToTheJobServerAndShowsItsNumber()
        Open("OP03")
        Dim f As frmPP0700 = EntryPoint._PP0700form
        App.Do(Sub()
                   f.PP0700.qtbReportTitle.Text = "Lakeside listing"
                   f.PP0700.qtbFY.Text = "24"
                   f.PP0700.qdpEffDate.Value = #3/15/2024#
                   f.PP0700.qcbSortOption.SelectedIndex = 2
                   ' Only the first mask is filled. The second keeps thirteen question marks,
                   ' which is why the script ends with one filled MASK line and one MASK of
                   ' question marks.
                   f.PP0700.UcAccountClassMasks1.qac1.ClipText = "012345???????"
               End Sub)
        Assert.Equal({"Launch Job: Job launched: 0000004701"}, Click(f.SubmitToolStripMenuItem))
        Assert.Equal("Last Job 0000004701", App.Status(f))
        ' The newest JOBS line in StandInServer must start with the launched job number and then
        ' the program name.
        Assert.StartsWith("0000004701PP0700ST.!PJSCH.!PACT", StandInServer.ReadLines("JOBS").Last)
        ' The header carries district 07, site 0001 and year 24. The date 3/15/2024 is written as
        ' EFFECTIVE=03152024 (month, day, four-digit year). SelectedIndex 2 becomes SORT=3, one
        ' more than the index.
        Assert.Contains(" !JOB PP0700 0000004701 DISTRICT 07 SITE 0001 YEAR 24" & vbLf & " !RUN PP0700" & vbLf & " TITLE=Lakeside listing" & vbLf & " FY=24" & vbLf & " EFFECTIVE=03152024" & vbLf & " SORT=3" & vbLf & " MASK=012345???????" & vbLf & " MASK=?????????????", Script().Replace(vbCrLf, vbLf))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub EachReportWindowChecksItsEntriesBeforeSubmitting()
        ' check fills the panel and clicks Submit inside a single App.Do, then asserts that App.Do
        ' returned nothing. It gives back App.Status, so each refusal is read from the form's
        ' status text rather than from a returned message.
        Dim check = Function(f As Form, fill As Action, submit As ToolStripItem) As String
                        Assert.Empty(App.Do(Sub()
                                                fill()
                                                submit.PerformClick()
                                            End Sub))
                        Return App.Status(f)
                    End Function
        Open("OP03")
        Dim a As frmPP0700 = EntryPoint._PP0700form
        ' SelectedIndex -1 leaves no sort option chosen.
        Assert.Equal("You must select the Sort Option.", check(a, Sub() a.PP0700.qcbSortOption.SelectedIndex = -1, a.SubmitToolStripMenuItem))
        App.Do(Sub() a.Close())
        Open("OP04")
        Dim b As frmPP0704 = EntryPoint._PP0704form
        ' Typing "24abc" through App.Type must leave only "24". The same check is reused for
        ' PP0704, PP0708 and PP0712.
        Dim typedFY = Function(box As TextBox) App.Get(Function()
                                                          App.Type(box, "24abc")
                                                          Return box.Text
                                                      End Function)
        Assert.Equal("24", typedFY(b.PP0704.qtbFY))
        ' With seven digits typed into From and a To date set, the window still answers that both
        ' dates or neither must be given.
        Assert.Equal("Please enter both dates or no dates", check(b, Sub()
                                                                        App.Type(b.PP0704.qdpFrom, "0301202")
                                                                        b.PP0704.qdpTo.Value = #3/1/2024#
                                                                    End Sub, b.SubmitToolStripMenuItem))
        ' Here only From changes, to 3/2/2024. To keeps 3/1/2024 from the previous check, so From
        ' now falls after To.
        Assert.Equal("'From' date must be before 'To' date", check(b, Sub() b.PP0704.qdpFrom.Value = #3/2/2024#, b.SubmitToolStripMenuItem))
        App.Do(Sub() b.Close())
        Open("OP05")
        Dim c As frmPP0708 = EntryPoint._PP0708form
        Assert.Equal("24", typedFY(c.PP0708.qtbFY))
        ' Only From is set, so one date without the other is refused.
        Assert.Equal("Please enter both dates or no dates", check(c, Sub() c.PP0708.qdpFrom.Value = #3/1/2024#, c.SubmitToolStripMenuItem))
        App.Do(Sub() c.Close())
        Open("OP06")
        Dim d As frmPP0712 = EntryPoint._PP0712form
        Assert.Equal("24", typedFY(d.PP0712.qtbFY))
        Assert.Equal("'From' date must be before 'To' date", check(d, Sub()
                                                                          d.PP0712.qdpFrom.Value = #3/2/2024#
                                                                          d.PP0712.qdpTo.Value = #3/1/2024#
                                                                      End Sub, d.SubmitToolStripMenuItem))
        App.Do(Sub() d.Close())
        Open("OP07")
        Dim e As frmPP0730 = EntryPoint._PP0730form
        ' An empty fiscal year is refused before any other check on PP0730.
        Assert.Equal("Fiscal year missing", check(e, Sub() e.PP0730.qtbFY.Text = "", e.SubmitToolStripMenuItem))
        App.Do(Sub() e.Close())
        Open("OP08")
        Dim r As frmReport = EntryPoint._ReportForm
        ' From 20 against To 10 is refused because the From PO must come before the To PO.
        Assert.Equal("'From' PO must be before 'To' PO", check(r, Sub()
                                                                      r.PCL100.qtxtRefFrom.Text = "20"
                                                                      r.PCL100.qtxtRefTo.Text = "10"
                                                                  End Sub, r.SubmitToolStripMenuItem))
        ' Both PO boxes are emptied first so that the PO check passes and the Payable range, 9
        ' against 5, is the one reported.
        Assert.Equal("'From' Payable must be before 'To' Payable", check(r, Sub()
                                                                                r.PCL100.qtxtRefTo.Text = ""
                                                                                r.PCL100.qtxtRefFrom.Text = ""
                                                                                r.PCL100.qtxtPayFrom.Text = "9"
                                                                                r.PCL100.qtxtPayTo.Text = "5"
                                                                            End Sub, r.SubmitToolStripMenuItem))
        ' With both ranges now empty, the remaining failure is the unchosen sort option.
        Assert.Equal("You must select the Sort Option.", check(r, Sub() r.PCL100.qtxtPayFrom.Text = "", r.SubmitToolStripMenuItem))
        App.Do(Sub() r.Close())
        ' After all the refused submits, JOBS must still hold exactly one line.
        Assert.Single(StandInServer.ReadLines("JOBS"))
    End Sub

    <Fact>
    Public Sub TheReportWindowAndTheMainWindowShowTheSameJobScript()
        Open("OP04")
        Dim f As frmPP0704 = EntryPoint._PP0704form
        App.Do(Sub()
                   App.Type(f.PP0704.qdpFrom, "3/1/2024")
                   App.Type(f.PP0704.qdpTo, "03312024")
                   Assert.Equal({"03/01/2024", "03/31/2024"}, {f.PP0704.qdpFrom.Text, f.PP0704.qdpTo.Text})
                   ' Index 1 of the description selector is written to the script as
                   ' "DESCSELECT==", an equals sign as the value.
                   f.PP0704.qcbDescriptionSelect.SelectedIndex = 1
                   f.PP0704.qtbDescription.Text = "Transfer"
               End Sub)
        Click(f.SubmitToolStripMenuItem)
        ' The sort box is never touched in this test, yet the script is expected to carry SORT=1.
        Dim lines As String = " !RUN PP0704" & vbLf & " FROM=03012024" & vbLf & " TO=03312024" & vbLf & " SORT=1" & vbLf & " DESCSELECT==" & vbLf & " DESCRIPTION=Transfer" & vbLf & " MASK=?????????????"
        Click(EntryPoint._mainForm.ShowJobScript)
        Dim viewer As frmJobScript = App.Get(Function() EntryPoint.JobScriptForm)
        Assert.True(App.Get(Function() viewer.Visible))
        Assert.Contains(lines, Script().Replace(vbCrLf, vbLf))
        App.Do(Sub() viewer.Hide())
        Click(f.ViewJobScriptToolStripMenuItem)
        ' The menu item of the report window must show the same viewer instance that the main
        ' window opened, not a new one.
        Assert.True(App.Get(Function() EntryPoint.JobScriptForm Is viewer AndAlso viewer.Visible))
        Assert.Contains(lines, Script().Replace(vbCrLf, vbLf))
        App.Do(Sub()
                   viewer.Hide()
                   f.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub APresetIsKeptPerUserAndNodeAndFillsThePanelAgainMasksIncluded()
        Open("OP05")
        Dim f As frmPP0708 = EntryPoint._PP0708form
        App.Do(Sub()
                   f.PP0708.qtxtReportTitle.Text = "Overdrawn controls"
                   f.PP0708.qtbFY.Text = "24"
                   f.PP0708.qcbSortOption.SelectedIndex = 1
                   f.PP0708.UcAccountClassMasks1.qac2.ClipText = "01???????????"
               End Sub)
        ' Saving must write exactly 17 lines whose prefix matches this user and node key.
        Click(f.SavePresetsToolStripMenuItem)
        Assert.Equal(17, StandInServer.ReadLines("PRESETS").Where(Function(l) l.StartsWith("BFTEUSER    UTL OP0500")).Count)
        Click(f.ClearScreenToolStripMenuItem)
        ' Clear empties the title, and Trim reduces the cleared masks to an empty string.
        Assert.Equal("", App.Get(Function() f.PP0708.qtxtReportTitle.Text & f.PP0708.UcAccountClassMasks1.GetValuesAsString.Trim))
        Click(f.RetrievePresetsToolStripMenuItem)
        ' Retrieve restores every field. SelectedIndex 1 reads back as "2 - Acct", and the stored
        ' clip text 01??????????? is shown as 01-????-????-???. The From date, never set, reads as
        ' a single space.
        Assert.Equal({"Overdrawn controls", "24", "2 - Acct", "01-????-????-???", " "},
                     App.Get(Function() {f.PP0708.qtxtReportTitle.Text, f.PP0708.qtbFY.Text, f.PP0708.qcbSortOption.Text, f.PP0708.UcAccountClassMasks1.qac2.Text.Trim, f.PP0708.qdpFrom.Text}))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub ClearPrintAndCloseWorkFromTheReportWindow()
        Open("OP07")
        Dim f As frmPP0730 = EntryPoint._PP0730form
        App.Do(Sub()
                   f.PP0730.qtbFY.Text = "25"
                   f.PP0730.qcblResyncFlag.SelectedIndex = 1
               End Sub)
        Click(f.ClearScreenToolStripMenuItem)
        ' Clear empties FY but resets the resync flag to index 0 rather than -1.
        Assert.Equal({"", "0"}, App.Get(Function() {f.PP0730.qtbFY.Text, f.PP0730.qcblResyncFlag.SelectedIndex.ToString}))
        Dim printed As String = Click(f.PrintScreenToolStripMenuItem).Single
        Assert.StartsWith("Budgeted FTE: The window was printed to ", printed)
        ' Substring(40) drops the 40 characters of "Budgeted FTE: The window was printed to " (14
        ' plus 26), leaving only the file path.
        Assert.True(IO.File.Exists(printed.Substring(40)))
        Click(f.CancelCloseF12ToolStripMenuItem)
        ' Cancel/Close disposes the form rather than hiding it.
        Assert.True(App.Get(Function() f.IsDisposed))
        Open("OP07")
        ' Opening the node again must create a new, visible PP0730 form, not reuse the disposed
        ' one.
        Assert.True(App.Get(Function() EntryPoint._PP0730form IsNot f AndAlso EntryPoint._PP0730form.Visible))
        App.Do(Sub() EntryPoint._PP0730form.Close())
    End Sub

    <Fact>
    Public Sub TheColumnButtonOffersTheFTEColumnsWithTheCurrentOnesChosenAndOKPutsTheChoiceBack()
        Open("OP05")
        Dim f As frmPP0708 = EntryPoint._PP0708form
        ' The current set has blanks in slots three and five.
        App.Do(Sub() f.PP0708.UcColumns1.SetValues({"A", "BU", "", "PA", ""}))
        ' "OK" answers the selector opened by the button, and the single string returned is its
        ' caption and prompt.
        Assert.Equal({"Select Columns: Choose up to 5:"}, App.Do(Sub() f.PP0708.UcColumns1.btnColumnSelections.PerformClick(), "OK"))
        ' The selector is reached through the non-public instance property _SelectorForm of
        ' ucColumns.
        Dim d As frmMasterFileSelect = App.Get(Function() GetType(ucColumns).GetProperty("_SelectorForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f.PP0708.UcColumns1))
        ' Each list item is cut to its first four characters and trimmed, and checked items get a
        ' star. BU, PA and A are already ticked, and they appear in the list's own order: BU, P,
        ' PA, PX, R, A, AA, AX, FA.
        Assert.Equal("*BU,P,*PA,PX,R,*A,AA,AX,FA", App.Get(Function() String.Join(",", d.clbItems.Items.Cast(Of String).Select(Function(s) If(d.clbItems.CheckedItems.Contains(s), "*", "") & Trim(Left(s, 4))))))
        ' OK writes back the ticked items in list order and moves the blanks to the end, so {A,
        ' BU, "", PA, ""} becomes {BU, PA, A, "", ""}.
        Assert.Equal({"BU", "PA", "A", "", ""}, App.Get(Function() f.PP0708.UcColumns1.GetValues(False)))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub PP0712SendsItsFieldMnemonicsColumnsAndOrphanChoice()
        Open("OP06")
        Dim f As frmPP0712 = EntryPoint._PP0712form
        App.Do(Sub()
                   ' The first two text boxes, in the order App.Controls yields them, receive the
                   ' mnemonics.
                   Dim boxes = App.Controls(Of TELTANORSystem.GUI.Controls.TELTANORTextBox)(f.PP0712.UcFieldMnemonics1).ToList
                   boxes(0).Text = "fund"
                   boxes(1).Text = "PROG"
                   f.PP0712.qchkOrphan.Checked = True
               End Sub)
        Click(f.SubmitToolStripMenuItem)
        ' "fund" comes out upper-cased, and each mnemonic is padded to eight characters ("FUND"
        ' plus four spaces). The columns, never set here, are written as two-character codes run
        ' together; R is padded with a space, giving BUPXR AXFA. The ticked orphan box gives
        ' ORPHAN=Y.
        Assert.Contains(" MNEMONICS=FUND    PROG" & vbLf & " COLUMNS=BUPXR AXFA" & vbLf & " ORPHAN=Y", Script().Replace(vbCrLf, vbLf))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub EstimatedPayablesOpensFromItsNodeLaunchesItsJobAndKeepsItsPreset()
        Open("OP08")
        Dim r As frmReport = EntryPoint._ReportForm
        Assert.True(App.Get(Function() r.Visible AndAlso r.Controls.Contains(r.PCL100)))
        Assert.StartsWith("Estimated Payables Transactions (PCL100)", App.Get(Function() r.Text))
        App.Do(Sub()
                   r.PCL100.qtxtReportName.Text = "Payables"
                   r.PCL100.qtxtRefFrom.Text = "100"
                   r.PCL100.qtxtPayFrom.Text = "9"
                   r.PCL100.qcboSortBy.SelectedIndex = 1
               End Sub)
        Assert.Equal({"Launch Job: Job launched: 0000004701"}, Click(r.SubmitToolStripMenuItem))
        Assert.Equal("Last Job 0000004701", App.Status(r))
        ' RefFrom 100 and PayFrom 9 are zero-filled to eight digits. SelectedIndex 1 becomes
        ' SORT=2.
        Assert.Contains(" TITLE=Payables" & vbLf & " REFFROM=00000100" & vbLf & " PAYFROM=00000009" & vbLf & " SORT=2", Script().Replace(vbCrLf, vbLf))
        Click(r.SavePresetsToolStripMenuItem)
        Click(r.ClearScreenToolStripMenuItem)
        Click(r.RetrievePresetsToolStripMenuItem)
        ' Retrieve brings the values back as typed, without the zero fill. The To boxes, never
        ' filled, stay empty, and the sort reads back as "2 - Payable Number".
        Assert.Equal({"Payables", "100", "", "9", "", "2 - Payable Number"}, App.Get(Function() {r.PCL100.qtxtReportName.Text, r.PCL100.qtxtRefFrom.Text, r.PCL100.qtxtRefTo.Text, r.PCL100.qtxtPayFrom.Text, r.PCL100.qtxtPayTo.Text, r.PCL100.qcboSortBy.Text}))
        App.Do(Sub() r.Close())
    End Sub

End Class
