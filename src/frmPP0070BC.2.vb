Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports UserSecurityManager

Partial Public Class frmPP0070BC
  Inherits System.Windows.Forms.Form

  Public Property MyLinkNode As LinkNode

  Private Property OriginalBFTE_CTL_HDR As D_BFTE_CTL_HDR
  Private Property OriginalBFTE_CTL_MONTHs As D_BFTE_CTL_MONTH()
  Private Property OriginalBFTE_CTL_TRANS As D_BFTE_CTL_TRANS()
  Public Property PCRangeDefs As D_PC_RANGE_DEF()

#Region "Form Events"
  Private Sub frmPP0070BC_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
  End Sub
  Private Sub frmPP0070BC_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim i As Integer

    ' Position, size, splitters and view choice are stored only in the Normal state, so minimized
    ' or maximized bounds never overwrite the saved layout.
    If Me.WindowState = FormWindowState.Normal Then
      i = Me.Left
      SettingsPP0070BCFormLocationX = CStr(i)
      i = Me.Top
      SettingsPP0070BCFormLocationY = CStr(i)
      i = Me.Width
      SettingsPP0070BCFormWidth = CStr(i)
      i = Me.Height
      SettingsPP0070BCFormHeight = CStr(i)
      '' Save splitter settings
      i = SplitContainer1.SplitterDistance
      SettingsPP0070BCSplitter1 = CStr(i)
      i = SplitContainer2.SplitterDistance
      SettingsPP0070BCSplitter2 = CStr(i)
      i = SplitContainer3.SplitterDistance
      SettingsPP0070BCSplitter3 = CStr(i)
      ''
      SettingPP0070BCTreeOrGrid = IIf(qgBC.Visible, "Grid", "Tree").ToString
    End If

    'Save Column Widths
    Try
      ' Column widths are saved in every window state, as a comma-separated list; widths 40, 60
      ' and 120 become "40,60,120" once the trailing comma is trimmed.
      Dim wids1() As Integer = qgBC.GetColumnWidths
      Dim wids2 As String = ""
      For Each wid As Integer In wids1
        Dim strtoappend As String = CStr(wid)
        wids2 &= strtoappend
        wids2 &= ","
      Next
      wids2 = wids2.TrimEnd(","c)
      SettingPP0070BCColumnWidthsBC = wids2
    Catch ex As Exception

    End Try


  End Sub
  Private Sub frmPP0070BC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    Dim currDistrict As DISTRICT, defaultfy As String

    SetUpStatusStrips()

    '' Set up System Images
    SetupIcons()

    qtbID.Enabled = True
    qtbID.Editable = True
    qtbID.BackColor = Color.White

    'Set defined users for grids (used by security)
    SetupGridColumnHeaders(qgEffective)
    SetupGridColumnHeaders(qgHistory)
    SetupGridColumnHeaders(qgBC)
    SetupGridColumnHeaders(qgFTESummary)
    SetupGridColumnHeaders(qgFTESummaryAD)


    '' Get district table for main database
    currDistrict = GetDistrict_GLDSYS(TELTANORClass.UserDiNo)
    ' Account class setup is skipped entirely when no district record is found for the user.
    If currDistrict.No IsNot Nothing Then
      'Set up Account Class and Expense level control datasource
      SetUpAccountClass(qac1, currDistrict, True, False, "Courier New", 8.5)
      qac1.CurrGLDSYSDistrict = currDistrict
      qac1.AssociateLabel.Font = New Font("Courier New", 8.5)
      qac1.AllowQuestionMark = True
      qac1.AllowLookUp = False
      ' The clip text is one "?" per account class character, so a length of 4 gives "????".
      qac1.ClipText = New String("?"c, currDistrict.AcctclassLen)
    End If

    '' Set form title
    SetFormTitle(MyLinkNode.Name & " (" & MyLinkNode.ModuleOrTaskName.Trim & ")")

    '' Get current post control user security based on menu selection
    _PostctlUsersec = New USERSEC_POSCTL("")

    '' Ensure required fields exist for all tables used by this form (appear in yellow)
    GetRequiredFields()

    '' Retrieve default control year
    defaultfy = TELTANORClass.UserYear
    qtbFY.Text = defaultfy
    ' Records for the default year are loaded before view mode is set, and saved settings are
    ' applied only after that.
    RetrieveBFTEControl(defaultfy, "", "", "", False)

    '' Set the mode to View Mode
    SetFormMode(DATA_FORM_MODE.VIEW_MODE)

    qdpFTEDateFrom.ClearDate()
    qdpFTEDateTo.ClearDate()

    LoadSettings()
    ' The tree is given the grid's position and size so both occupy the same area, and only their
    ' visibility decides which one shows.
    tvBC.Location = New Point(qgBC.Left, qgBC.Top)
    tvBC.Size = New Size(qgBC.Width, qgBC.Height)

    qgSS.Columns(1).DisplayIndex = 1
    qtbFY.Focus()
    ' Set last, so handlers can tell initial setup apart from user actions.
    _FormIsLoaded = True
  End Sub
  Private Sub frmPP0070BC_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    '' Set form caption (must be after all other setup and sizing is completed)
    Try
      ' Runs on every paint, after setup and sizing; any failure leaves the caption as it is.
      CoreRoutines.SetupFormCaption(Me, MyLinkNode.Text, GetDistrictString, "TELTANOR/OASIS")
    Catch ex As Exception
    End Try
  End Sub
  Private Sub frmPP0070BC_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    If _mode = DATA_FORM_MODE.VIEW_MODE Then
      qtbFY.Focus()
    Else
      qtbDesc.Focus()
    End If
    Me.BringToFront()
  End Sub
  Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
    ' Ctrl+H toggles highlighting of required fields, and Shift+F11 opens the GO drop-down.
    If (e.Control = True) AndAlso (e.KeyCode = Keys.H) Then
      _PinkON = Not _PinkON
      If _PinkON Then
        RequiredFieldsHighlighter.HighlightRequiredFields(Me)
      Else
        RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
      End If
    ElseIf (e.Shift = True) AndAlso (e.KeyCode = Keys.F11) Then
      tsbGO.ShowDropDown()
    End If


  End Sub
  Private Sub LoadSettings()
    Try
      ' Any exception here, such as CInt on an empty splitter setting, skips every later step,
      ' including the tree-or-grid choice and the column widths.
      LoadFormDimensions(Me, SettingsPP0070BCFormLocationX, SettingsPP0070BCFormLocationY,
                       SettingsPP0070BCFormWidth, SettingsPP0070BCFormHeight, 600, 676)

      '' Establish size settings
      SplitContainer3.SplitterDistance = CInt(SettingsPP0070BCSplitter3)
      ' Each DoEvents lets pending layout finish before the next splitter distance is applied.
      ' SplitContainer2's distance is set while tab 1 is showing, then tab 0 is reselected so the
      ' form opens on the first tab.
      Application.DoEvents()
      SplitContainer1.SplitterDistance = CInt(SettingsPP0070BCSplitter1)
      Application.DoEvents()
      TabControl1.SelectTab(1)
      Application.DoEvents()
      SplitContainer2.SplitterDistance = CInt(SettingsPP0070BCSplitter2)
      Application.DoEvents()
      TabControl1.SelectTab(0)
      Application.DoEvents()

      'Treeview or grid
      If Trim(SettingPP0070BCTreeOrGrid) = "Grid" Then
        ' Only the exact stored value "Grid" shows the grid; an empty or any other value shows the
        ' tree.
        Showgrid()
      Else
        ShowTree()
      End If

      'Load Column widths
      Try
        Dim wids As String = SettingPP0070BCColumnWidthsBC
        If wids <> "" Then
          Dim widsarray() As String = Split(wids, ",")
          For i = 0 To widsarray.Length - 1
            ' Stored widths beyond the current column count are ignored, and entries that fail to
            ' parse leave that column's width unchanged.
            If i >= qgBC.Columns.Count Then Exit For
            Dim val As Integer
            If Integer.TryParse(widsarray(i), val) Then qgBC.Columns(i).Width = val
          Next
        End If
      Catch ex As Exception

      End Try
      Application.DoEvents()

    Catch e As Exception

    End Try
  End Sub

#End Region
#Region "Toolbar Button Routines"
  Private Sub tsbClose_Click(sender As System.Object, e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
    ' Set before Close so the closing handlers can tell an explicit close.
    _FormIsClosing = True
    Close()
  End Sub
  Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAdd.Click, tsbAdd.Click
    SetFormMode(DATA_FORM_MODE.ADD_MODE)
  End Sub
  Private Sub tsbChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmChange.Click, tsbChange.Click
    SetFormMode(DATA_FORM_MODE.CHANGE_MODE)
  End Sub
  Private Sub tsbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDelete.Click, tsbDelete.Click
    ' Save reads this flag to perform a delete; it is cleared on both the success and failure
    ' paths.
    _Deleting = True
    If Save() Then
      _Deleting = False
      '' Force select of the deletion to the different form to prevent lock up and errors in old control (OBJ as data source)
      ''  Forces screen clear
      _ReloadSavedControl = True
      SetFormMode(DATA_FORM_MODE.VIEW_MODE)
      _ReloadSavedControl = False
    Else
      _Deleting = False
    End If
  End Sub
  Private Sub tsbInspect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmInspect.Click, tsbInspect.Click
    Dim FocusedControl As Control

    ' Commits any pending cell edit in the effective grid before the form reloads.
    qgEffective.EndEdit()
    FocusedControl = Me.ActiveControl

    ' A combo box editing control no longer exists after the reload, so focus is moved up to its
    ' owning grid, or to nothing if no grid is found.
    If FocusedControl.GetType Is GetType(DataGridViewComboBoxEditingControl) Then
      Do Until (FocusedControl Is Nothing) OrElse FocusedControl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORGridNET)
        FocusedControl = FocusedControl.Parent
      Loop
    End If

    ' Focus moves to the fiscal year box before the reload and is restored afterwards.
    qtbFY.Focus()
    _ReloadSavedControl = True
    SetFormMode(DATA_FORM_MODE.VIEW_MODE)
    _ReloadSavedControl = False
    If FocusedControl IsNot Nothing Then
      FocusedControl.Focus()
    End If
  End Sub
  Private Sub tsbLoadFromYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLoadFromYear.Click, tsbLoadFromYear.Click
    Dim inFY As String, inID As String, inLongID As String, inTopParentLongID As String, LocateID As String
    Dim LocateNode As TreeNode, LocateParentNode As TreeNode

    '' Get requested Fiscal Year value that user wants to load
    inFY = FormatNumericTextBox(qtbFY, 0)
    Select Case inFY.Trim
      Case ""
        DisplayMsg("Please enter the Fiscal year")
        qtbFY.Focus()
        Exit Sub
    End Select
    qtbFY.SelectAll()
    ''
    '' ALWAYS load the entire BC record if found.
    ''
    inID = ""
    inLongID = ""
    inTopParentLongID = ""
    If IsNumeric(qtbID.Text) Then
      ' A numeric ID is padded to 8 characters with "0"; a non-numeric ID stays empty, so the
      ' whole year loads and nothing is located.
      inID = CoreRoutines.GetFixedLengthString(Trim(qtbID.Text), 8, "0"c, False)
      qtbID.Text = inID
      qtbID.SelectAll()
    End If

    '' Try to load the BCF Control record for that requested Fiscal Year and BC Page ID, in view mode.
    RetrieveBFTEControl(inFY, inID, inLongID, inTopParentLongID, False)
    If IsNumeric(inID) Then
      If tvBC.Visible Then
        LocateID = inID
        LocateNode = Nothing
        LocateParentNode = Nothing
        If FindInTree(LocateID, LocateNode, True, LocateParentNode) Then
          ' Values are shown only when the ID is found in the tree.
          ShowValuesFromTreeSelection()
        End If
      ElseIf qgBC.Visible Then
        LocateID = inID
        LocateParentNode = Nothing
        LocateNode = Nothing
        FindInTree(LocateID, LocateParentNode, True, LocateNode)
        FindInHeaderGrid(inID, True)
      End If
    End If
  End Sub
  Private Sub tsbFTESummary_Click(sender As System.Object, e As System.EventArgs) Handles tsbFTESummary.Click, tsmFTESummary.Click
    Dim inFY As String, inID As String
    Dim fdtFrom As Date, fdtTo As Date
    Dim columnsShowing As String()

    ' Switches to the summary tab unless that flag suppresses it.
    If Not (_BFTESummaryDontSwitchTab) AndAlso (TabControl1.SelectedIndex <> 1) Then
      TabControl1.SelectedIndex = 1
    End If

    '' Get requested Fiscal Year value that user wants to load
    inFY = FormatNumericTextBox(qtbFY, 0)
    Select Case inFY.Trim
      Case ""
        DisplayMsg("Please enter the Fiscal year")
        qtbFY.Focus()
        Exit Sub
    End Select

    inID = FormatNumericTextBox(qtbID, 0)
    Select Case inID.Trim
      Case ""
        DisplayMsg("Please select a control header first")
        qgBC.Focus()
        Exit Sub
    End Select

    fdtFrom = qdpFTEDateFrom.DateOnScreen
    fdtTo = qdpFTEDateTo.DateOnScreen
    ' When both dates are empty, the range defaults to the whole fiscal year and is written back
    ' to the pickers.
    If isZeroDate(fdtFrom) AndAlso isZeroDate(fdtTo) Then
      fdtFrom = FiscalYearBegDate(inFY)
      fdtTo = FiscalYearEndDate(inFY)
      qdpFTEDateFrom.Value = fdtFrom
      qdpFTEDateTo.Value = fdtTo
    End If

    If Not IsDateInFiscalYear(inFY, fdtFrom) Then
      DisplayMsg("Please enter a From date within the Fiscal year")
      qdpFTEDateFrom.MaskedTB.Focus()
      Exit Sub
    End If
    If Not IsDateInFiscalYear(inFY, fdtTo) Then
      DisplayMsg("Please enter a To date within the Fiscal year")
      qdpFTEDateTo.Focus()
      Exit Sub
    End If

    ' Equal From and To dates are accepted.
    If fdtTo < fdtFrom Then
      DisplayMsg("To date cannot be earlier than From date")
      qdpFTEDateTo.Focus()
      Exit Sub
    End If

    columnsShowing = UcColumns1.GetValues(True)
    getBFTECtlMonths(inFY, inID, fdtFrom, fdtTo, columnsShowing)

    ' Clears any validation message left from an earlier attempt.
    DisplayMsg("")

  End Sub

  Private Sub tsbSaveTransactions_Click(sender As Object, e As EventArgs) Handles tsmSaveTransactions.Click, tsbSaveTransactions.Click
    _SaveTransactionsOnly = True
    Try
      If Save() Then
        DisplayMsg("Save Transactions succeded!")
      End If
    Catch ex As Exception

    Finally
      ' Reset in Finally so a failed save never leaves later saves in transactions-only mode.
      _SaveTransactionsOnly = False
    End Try

  End Sub

  Private Sub tsbSaveAndStay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveAndStay.Click, tsbSaveAndStay.Click
    '' Force move off current cell to allow new value to be validated before commit
    UpdateField()

    '' Save the current screen data
    If Save() Then
      DisplayMsg("Save Succeeded")
      ' After a change, the record is reloaded through view mode to clear the screen.
      If _mode = DATA_FORM_MODE.CHANGE_MODE Then
        '' Force select of the deletion to the different form to prevent lock up and errors in old control (OBJ as data source)
        ''  Forces screen clear
        _ReloadSavedControl = True
        SetFormMode(DATA_FORM_MODE.VIEW_MODE)
        _ReloadSavedControl = False
        DisplayMsg("Save Succeeded")
      ElseIf _mode = DATA_FORM_MODE.ADD_MODE Then
        '' Redisplay all controls that exist for this day and account
        '' 1) reload the BCF Control Header and Transactions.
        '' 2) Set the current _OBJ and the current Grid Row (row 0 is the one you just saved).
        '' 3) Redisplay it in Change mode so you can see everything you just saved.

        Dim inFY As String, inID As String, inRevision As Boolean, ndxHdrCtl As Integer, ndxID As Integer
        inID = FormatNumericTextBox(qtbID, 0)
        inFY = FormatNumericTextBox(qtbFY, 0)
        ' Revision is true only when system parameters exist and the first row's year matches the
        ' requested year.
        inRevision = _SystemParms IsNot Nothing AndAlso _SystemParms.Length > 0 AndAlso _SystemParms(0).BfspYear = inFY
        '' Reload all the controls.
        RetrieveBFTEControl(inFY, inID, "", "", inRevision)
        '' Find the one you just saved.
        ndxHdrCtl = GetBCHIndex(inFY, inID)

        '' Set it as the current control.
        If ndxHdrCtl >= 0 Then
          '' Set the grid to it.
          ndxID = GetBCHIndexInGrid(inFY, inID)
          ' If the saved record is not found in the list or the grid, nothing is redisplayed, and
          ' only the first success message remains.
          If ndxID <> -1 Then
            ' The grid row is selected before its values, schedules and transactions are loaded.
            qgBC.CurrentCell = qgBC.Rows(ndxID).Cells(0)
            SetValues(BCHs(ndxHdrCtl))
            '' Admin data
            GetScheds(BCHs(ndxHdrCtl))
            '' Ctl Analysis transactions
            getBFTECtlTransRecords(BCHs(ndxHdrCtl))

            SetFormMode(DATA_FORM_MODE.VIEW_MODE)

            '' Find it in the treeview if that's what the user is seeing.
            Dim newSelectedNode As TreeNode
            Dim tmpNode As TreeNode = Nothing
            newSelectedNode = GetTreeNode(inID, tmpNode)
            ' The tree selection changes only when a matching node exists.
            If newSelectedNode IsNot Nothing Then
              tvBC.SelectedNode = newSelectedNode
            End If
            ''

            DisplayMsg("Save Succeeded")
          End If
        End If
      End If
    End If

  End Sub
  Private Sub tsbSaveAndReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveAndReturn.Click, tsbSaveAndReturn.Click
    '' Save the current screen data
    If Save() Then Close()

  End Sub
  Private Sub tsbClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClear.Click, tsbClear.Click
    ClearFields()
  End Sub
  Private Sub tsbPrintScreen_Click(sender As System.Object, e As System.EventArgs) Handles tsmPrintScreen.Click, tsbPrintScreen.Click
    TELTANORFormPrinter.PrintForm(Me, True, True)
  End Sub
#End Region


End Class
