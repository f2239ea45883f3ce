Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

''' <summary>The System Parameters window (tree node OP01) against the stand-in server's stored records.</summary>
Public Class SystemParametersTests

    ''' <summary>Opens the window as a user does (selects the OP01 node in the main window's tree, presses Enter), on fresh data unless told.</summary>
    Private Shared Function Open(Optional ByVal fresh As Boolean = True) As frmPP0070SP
        ' Passing False skips App.Start and keeps the current state, so a record saved from an
        ' earlier window can be loaded again.
        If fresh Then App.Start()
        App.Do(Sub()
                   ' An already visible window is closed first, so OpenNode has to show it anew.
                   If EntryPoint._PP0070SPform.Visible Then EntryPoint._PP0070SPform.Close()
               End Sub)
        App.OpenNode("OP01")
        Assert.True(App.Get(Function() EntryPoint._PP0070SPform.Visible), "the window opens")
        Return EntryPoint._PP0070SPform
    End Function

    ''' <summary>Types a value into a text box and leaves it.</summary>
    Private Shared Sub Type(ByVal tb As TextBox, ByVal value As String)
        ' Setting Text does not leave the box. Raising OnValidating and then OnValidated runs the
        ' leave-time handling, after which the tests expect Next ID to be zero-filled and the
        ' sample rebuilt.
        tb.Text = value
        App.Raise(tb, "OnValidating", New ComponentModel.CancelEventArgs)
        App.Raise(tb, "OnValidated", EventArgs.Empty)
    End Sub

    ''' <summary>Types the mnemonics into the first boxes of the account-class field linkage.</summary>
    Private Shared Sub Link(ByVal f As frmPP0070SP, ParamArray values() As String)
        ' Sorting by TabIndex makes the i-th value land in the i-th box in tab order.
        Dim boxes As List(Of TELTANORTextBox) = App.Controls(Of TELTANORTextBox)(f.UcFieldMnemonics1).OrderBy(Function(b) b.TabIndex).ToList
        For i As Integer = 0 To values.Length - 1 : Type(boxes(i), values(i)) : Next
    End Sub

    ''' <summary>The screen's values in one line: FY, mnemonics, sample, heading, prompt, next ID, checked boxes.</summary>
    Private Shared Function Shown(ByVal f As frmPP0070SP) As String
        ' Trailing commas from empty mnemonic slots are trimmed. Each checked box is named by its
        ' Name without the first four characters, sorted, so the result is the same whatever order
        ' the controls are found in.
        Return App.Get(Function() String.Join("|", f.qtbFY.Text, String.Join(",", f.UcFieldMnemonics1.GetValues(False)).TrimEnd(","c), f.qlSample.Text, f.qtbFieldHeading.Text, f.qtbFieldPrompt.Text, f.qtbNextID.Text,
                                              String.Join(",", App.Controls(Of TELTANORCheckBox)(f).Where(Function(c) c.Checked).Select(Function(c) c.Name.Substring(4)).OrderBy(Function(n) n))))
    End Function

    ''' <summary>The last synch run stamp as shown: date, time, by.</summary>
    Private Shared Function Synch(ByVal f As frmPP0070SP) As String
        ' Trim yields "" when the date, time and id labels are all empty.
        Return App.Get(Function() Trim(f.qlLastSynchDate.Text & " " & f.qlLastSynchTime.Text & " " & f.qlLastSynchId.Text))
    End Function

    ''' <summary>Mode text; Next ID, a flag box, the linkage, FY editable; LoadFromYear shown; Delete, Save enabled.</summary>
    Private Shared Function State(ByVal f As frmPP0070SP) As String
        ' App.Status with index 1 gives the mode word, and an empty first element puts a "|"
        ' before the flags.
        Return App.Status(f, 1) & App.Get(Function() String.Join("|", "", f.qtbNextID.Editable, f.qchkLockPos.Editable, f.UcFieldMnemonics1.Enabled, f.qtbFY.Editable,
                                                              f.tsmLoadFromYear.Available, f.tsmDelete.Enabled, f.tsbSaveAndStay.Enabled))
    End Function

    Private Shared Sub Load(ByVal f As frmPP0070SP, ByVal fy As String)
        App.Do(Sub()
                   f.qtbFY.Text = fy
                   f.tsmLoadFromYear.PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' This is the FY 24 record the tests expect StandInServer to hold at start.
    ''' </summary>
    Private Const STORED24 As String = "24|FUND,PROG|aabbbb|Fund/Program|Fund/Prog|00000006|ControlsRequireSchedule,CtlReqRange,EnforceBfte,RequireDesc,UseFteAdj"

    <Fact>
    Public Sub OpeningFromTheTreeShowsTheEmptyWindowReadOnly()
        Dim f As frmPP0070SP = Open()
        ' In Inspect only FY is editable, Load From Year and Delete are offered, and Save And Stay
        ' is disabled.
        Assert.Equal("Inspect|False|False|False|True|True|True|False", State(f))
        ' The empty window's sample is not empty, so every "aa" is removed before expecting only
        ' the six separators.
        Assert.Equal("||||||", Shown(f).Replace("aa", ""))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub LoadFromYearShowsTheStoredRecordOfTheYear()
        Dim f As frmPP0070SP = Open()
        Load(f, "24")
        Assert.Equal(STORED24, Shown(f))
        ' ToShortDateString formats the expected date in the current culture, as the label does.
        Assert.Equal(#2/1/2024#.ToShortDateString & " 2:00:00 AM BATCH", Synch(f))
        Load(f, "25")
        Assert.Equal("no record found", App.Status(f))
        ' With no record for 25, FY keeps 25, the other fields are blank and the sample still
        ' shows aabbbb.
        Assert.Equal("25||aabbbb||||", Shown(f))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub AddChangeAndInspectMakeTheFieldsEditableOrLocked()
        Dim f As frmPP0070SP = Open()
        App.Do(Sub() f.tsmAdd.PerformClick())
        Assert.Equal("Add|True|True|True|True|True|False|True", State(f))
        App.Do(Sub() f.tsmInspect.PerformClick())
        Assert.Equal("Inspect|False|False|False|True|True|True|False", State(f))
        App.Do(Sub() App.Raise(f.qchkLockPos, "OnClick", EventArgs.Empty))
        App.Do(Sub() f.tsmChange.PerformClick())
        ' In Change, FY stays editable, Load From Year is hidden and Delete is disabled.
        Assert.Equal("Change|True|True|True|True|False|False|True", State(f))
        App.Do(Sub() App.Raise(f.qchkLockPos, "OnClick", EventArgs.Empty))
        Assert.True(App.Get(Function() f.qchkLockPos.Checked), "a click in Inspect leaves a box, one in Change ticks it")
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub SaveAndStayReplacesTheYearsRecordAndShowsWhatWasStored()
        Dim f As frmPP0070SP = Open()
        Load(f, "24")
        App.Do(Sub()
                   f.tsmChange.PerformClick()
                   Link(f, "FUND", "PROG", "OBJ")
                   Type(f.qtbFieldHeading, "Fund/Prog/Obj")
                   Type(f.qtbNextID, "12")
                   App.Raise(f.qchkLockPos, "OnClick", EventArgs.Empty)
                   ' Clicking Reset Sync is what leaves the last synch stamp empty after saving.
                   App.Raise(f.qchkResetSync, "OnClick", EventArgs.Empty)
                   f.tsmSaveAndStay.PerformClick()
               End Sub)
        ' A successful Save And Stay returns the window to Inspect.
        Assert.Equal("Inspect", App.Status(f, 1))
        ' Adding OBJ extends the sample from aabbbb to aabbbbcccc, with the next letter repeated
        ' for each added mnemonic. Next ID 12 is zero-filled to 00000012, and the prompt keeps its
        ' stored value.
        Assert.Equal("24|FUND,PROG,OBJ|aabbbbcccc|Fund/Prog/Obj|Fund/Prog|00000012|ControlsRequireSchedule,CtlReqRange,EnforceBfte,LockPos,RequireDesc,UseFteAdj", Shown(f))
        Assert.Equal("", Synch(f))
        Assert.Equal("JPARKER", App.Get(Function() f.qlLastPp0020Id.Text))
        ' The table must still hold one line, so the year's record was replaced rather than added.
        Assert.Single(StandInServer.ReadLines("PERPAY.M_BFTE_SYS_PARMS"))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub SaveAndReturnAddsTheYearsRecordAndClosesTheWindow()
        Dim f As frmPP0070SP = Open()
        App.Do(Sub()
                   f.tsmAdd.PerformClick()
                   Type(f.qtbFY, "25")
                   Link(f, "FUND", "OBJ")
                   Type(f.qtbFieldHeading, "Fund/Object")
                   Type(f.qtbNextID, "1")
                   f.tsmSaveAndReturn.PerformClick()
               End Sub)
        Assert.True(App.Get(Function() f.IsDisposed), "the window closes")
        f = Open(False)
        Load(f, "25")
        ' The prompt was never typed and no box was ticked, so both come back empty.
        Assert.Equal("25|FUND,OBJ|aabbbb|Fund/Object||00000001|", Shown(f))
        Load(f, "24")
        ' Adding year 25 leaves the 24 record as it was.
        Assert.Equal(STORED24, Shown(f))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheYearsRecord()
        Dim f As frmPP0070SP = Open()
        Load(f, "24")
        App.Do(Sub() f.qtbFY.Text = "25")
        Assert.Equal({"Delete BFTE System Parms: Delete succeeded"}, App.Do(Sub() f.tsmDelete.PerformClick(), "Clear the values on this screen"))
        ' The values are cleared but the FY text 25 stays.
        Assert.Equal("25||aabbbb||||", Shown(f))
        Assert.Equal("Inspect", App.Status(f, 1))
        Load(f, "24")
        Assert.Equal("no record found", App.Status(f))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub TheFieldLinkageShowsTheSampleOrNamesAnUndefinedMnemonicAndNextIdIsZeroFilled()
        Dim f As frmPP0070SP = Open()
        App.Do(Sub()
                   f.tsmAdd.PerformClick()
                   Link(f, "OBJ", "SITE")
               End Sub)
        ' OBJ takes four positions (aaaa) and SITE three (bbb).
        Assert.Equal("aaaabbb", App.Get(Function() f.qlSample.Text))
        App.Do(Sub() Link(f, "OBJ", "SITE", "XYZ", "ABC"))
        ' The undefined mnemonics are listed in entry order after two spaces.
        Assert.Equal("Not a defined field mnemonic:  XYZ, ABC", App.Status(f))
        App.Do(Sub() Type(f.qtbNextID, "6"))
        Assert.Equal("00000006", App.Get(Function() f.qtbNextID.Text))
        App.Do(Sub() f.qtbNextID.Text = "123456789")
        ' Setting nine digits directly keeps the last eight: 123456789 becomes 23456789.
        Assert.Equal("23456789", App.Get(Function() f.qtbNextID.Text))
        App.Do(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub LoadAndSaveCheckWhatWasEntered()
        Dim f As frmPP0070SP = Open()
        ' saved sets FY, clicks Save And Stay and returns the status text, so each step below
        ' shows which check fails next.
        Dim saved As Func(Of String, String) = Function(fy)
                                                   App.Do(Sub()
                                                              f.qtbFY.Text = fy
                                                              f.tsmSaveAndStay.PerformClick()
                                                          End Sub)
                                                   Return App.Status(f)
                                               End Function
        Load(f, "")
        ' Loading with an empty year is refused with a request for the year.
        Assert.Equal("Please enter the year", App.Status(f))
        App.Do(Sub() f.tsmAdd.PerformClick())
        Assert.Equal("The Fiscal year must be entered", saved(""))
        ' The checks come in order: year, then at least one linkage value, then defined mnemonics,
        ' then Next ID. Each fix moves the failure to the next check.
        Assert.Equal("At least one acctclass field linkage value must be entered", saved("25"))
        App.Do(Sub() Link(f, "FUND", "XYZ", "ABC"))
        Assert.Equal("Undefined field mnemonic: XYZ, ABC", saved("25"))
        App.Do(Sub() Link(f, "FUND", "PROG", ""))
        Assert.Equal("The Next ID must be entered", saved("25"))
        ' A refused save leaves the window in Add.
        Assert.Equal("Add", App.Status(f, 1))
        Load(f, "25")
        ' None of the refused saves stored a record for 25.
        Assert.Equal("no record found", App.Status(f))
        App.Do(Sub() f.Close())
    End Sub

End Class
