Partial Class frmPP0070SP
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPP0070SP))
        Me.tlStrpAc = New System.Windows.Forms.ToolStrip()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSaveAndReturn = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAndStay = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbChange = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbInspect = New System.Windows.Forms.ToolStripButton()
        Me.tsbLoadFromYear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmInspect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLoadFromYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSaveAndStay = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.qtbFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlSample = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel4 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qchkFlagRfu12 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu11 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu10 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu9 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu8 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu7 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu6 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu5 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu4 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu3 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu2 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkFlagRfu1 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qtbNextID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qchkQuestionPreset = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkLockPos = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkRequireDesc = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkManufactureFte = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkUseFteAdj = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkEnforceBfte = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkCtlReqRange = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkControlsRequireSchedule = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qchkResetPP02PO = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qlLastPp02poId = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlLastPp02poTime = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlLastPp02poDate = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qchkResetPP0020 = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qlLastPp0020Id = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlLastPp0020Time = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel15 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlLastPp0020Date = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel17 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qchkResetSync = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qlLastSynchId = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel19 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlLastSynchTime = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel21 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlLastSynchDate = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel23 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel24 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel25 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbFieldHeading = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbFieldPrompt = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.UcFieldMnemonics1 = New MibeNor.ucFieldMnemonics()
        Me.tlStrpAc.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlStrpAc
        '
        Me.tlStrpAc.AutoSize = False
        Me.tlStrpAc.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbClose, Me.ToolStripSeparator4, Me.tsbSaveAndReturn, Me.tsbSaveAndStay, Me.ToolStripSeparator6, Me.tsbAdd, Me.tsbChange, Me.tsbDelete, Me.tsbInspect, Me.tsbLoadFromYear, Me.ToolStripSeparator5, Me.tsbClear, Me.tsbPrintScreen})
        Me.tlStrpAc.Location = New System.Drawing.Point(0, 24)
        Me.tlStrpAc.Name = "tlStrpAc"
        Me.tlStrpAc.Size = New System.Drawing.Size(592, 31)
        Me.tlStrpAc.Stretch = True
        Me.tlStrpAc.TabIndex = 54
        '
        'tsbClose
        '
        Me.tsbClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClose.Image = CType(resources.GetObject("tsbClose.Image"), System.Drawing.Image)
        Me.tsbClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClose.Name = "tsbClose"
        Me.tsbClose.Size = New System.Drawing.Size(28, 28)
        Me.tsbClose.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbSaveAndReturn
        '
        Me.tsbSaveAndReturn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndReturn.Image = CType(resources.GetObject("tsbSaveAndReturn.Image"), System.Drawing.Image)
        Me.tsbSaveAndReturn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndReturn.Name = "tsbSaveAndReturn"
        Me.tsbSaveAndReturn.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndReturn.Text = "ToolStripButton4"
        '
        'tsbSaveAndStay
        '
        Me.tsbSaveAndStay.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveAndStay.Image = CType(resources.GetObject("tsbSaveAndStay.Image"), System.Drawing.Image)
        Me.tsbSaveAndStay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveAndStay.Name = "tsbSaveAndStay"
        Me.tsbSaveAndStay.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveAndStay.Text = "ToolStripButton3"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 31)
        '
        'tsbAdd
        '
        Me.tsbAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAdd.Image = CType(resources.GetObject("tsbAdd.Image"), System.Drawing.Image)
        Me.tsbAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAdd.Name = "tsbAdd"
        Me.tsbAdd.Size = New System.Drawing.Size(28, 28)
        Me.tsbAdd.Text = "ToolStripButton1"
        '
        'tsbChange
        '
        Me.tsbChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbChange.Image = CType(resources.GetObject("tsbChange.Image"), System.Drawing.Image)
        Me.tsbChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChange.Name = "tsbChange"
        Me.tsbChange.Size = New System.Drawing.Size(28, 28)
        Me.tsbChange.Text = "ToolStripButton2"
        '
        'tsbDelete
        '
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = CType(resources.GetObject("tsbDelete.Image"), System.Drawing.Image)
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(28, 28)
        Me.tsbDelete.Text = "ToolStripButton1"
        '
        'tsbInspect
        '
        Me.tsbInspect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInspect.Image = CType(resources.GetObject("tsbInspect.Image"), System.Drawing.Image)
        Me.tsbInspect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInspect.Name = "tsbInspect"
        Me.tsbInspect.Size = New System.Drawing.Size(28, 28)
        Me.tsbInspect.Text = "ToolStripButton1"
        '
        'tsbLoadFromYear
        '
        Me.tsbLoadFromYear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLoadFromYear.Image = CType(resources.GetObject("tsbLoadFromYear.Image"), System.Drawing.Image)
        Me.tsbLoadFromYear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLoadFromYear.Name = "tsbLoadFromYear"
        Me.tsbLoadFromYear.Size = New System.Drawing.Size(28, 28)
        Me.tsbLoadFromYear.Text = "ToolStripButton1"
        Me.tsbLoadFromYear.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'tsbClear
        '
        Me.tsbClear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbClear.Image = CType(resources.GetObject("tsbClear.Image"), System.Drawing.Image)
        Me.tsbClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbClear.Name = "tsbClear"
        Me.tsbClear.Size = New System.Drawing.Size(28, 28)
        Me.tsbClear.Text = "ToolStripButton1"
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.Text = "ToolStripButton1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(592, 24)
        Me.MenuStrip1.TabIndex = 53
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmClose})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'tsmClose
        '
        Me.tsmClose.Name = "tsmClose"
        Me.tsmClose.ShortcutKeyDisplayString = "F12"
        Me.tsmClose.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmClose.Size = New System.Drawing.Size(128, 22)
        Me.tsmClose.Text = "Close"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAdd, Me.tsmChange, Me.tsmDelete, Me.tsmInspect, Me.tsmLoadFromYear, Me.ToolStripSeparator1, Me.tsmSaveAndStay, Me.tsmSaveAndReturn, Me.ToolStripSeparator2, Me.tsmClear, Me.tsmPrintScreen})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'tsmAdd
        '
        Me.tsmAdd.Name = "tsmAdd"
        Me.tsmAdd.ShortcutKeyDisplayString = "Ctrl+F6"
        Me.tsmAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmAdd.Size = New System.Drawing.Size(190, 22)
        Me.tsmAdd.Text = "Add"
        '
        'tsmChange
        '
        Me.tsmChange.Name = "tsmChange"
        Me.tsmChange.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tsmChange.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmChange.Size = New System.Drawing.Size(190, 22)
        Me.tsmChange.Text = "Change"
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tsmDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDelete.Size = New System.Drawing.Size(190, 22)
        Me.tsmDelete.Text = "Delete"
        '
        'tsmInspect
        '
        Me.tsmInspect.Name = "tsmInspect"
        Me.tsmInspect.ShortcutKeyDisplayString = "Ctrl+F5"
        Me.tsmInspect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmInspect.Size = New System.Drawing.Size(190, 22)
        Me.tsmInspect.Text = "Inspect"
        '
        'tsmLoadFromYear
        '
        Me.tsmLoadFromYear.Name = "tsmLoadFromYear"
        Me.tsmLoadFromYear.ShortcutKeyDisplayString = "F5"
        Me.tsmLoadFromYear.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmLoadFromYear.Size = New System.Drawing.Size(190, 22)
        Me.tsmLoadFromYear.Text = "LoadFromYear"
        Me.tsmLoadFromYear.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'tsmSaveAndStay
        '
        Me.tsmSaveAndStay.Name = "tsmSaveAndStay"
        Me.tsmSaveAndStay.ShortcutKeyDisplayString = "F9"
        Me.tsmSaveAndStay.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveAndStay.Size = New System.Drawing.Size(190, 22)
        Me.tsmSaveAndStay.Text = "Save And Stay"
        '
        'tsmSaveAndReturn
        '
        Me.tsmSaveAndReturn.Name = "tsmSaveAndReturn"
        Me.tsmSaveAndReturn.ShortcutKeyDisplayString = "F2"
        Me.tsmSaveAndReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveAndReturn.Size = New System.Drawing.Size(190, 22)
        Me.tsmSaveAndReturn.Text = "Save And Return"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(187, 6)
        '
        'tsmClear
        '
        Me.tsmClear.Name = "tsmClear"
        Me.tsmClear.ShortcutKeyDisplayString = "Shift+F1"
        Me.tsmClear.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClear.Size = New System.Drawing.Size(190, 22)
        Me.tsmClear.Text = "Clear Screen"
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(190, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'qtbFY
        '
        Me.qtbFY.AllowNegativeNumbers = False
        Me.qtbFY.AssociateLabel = Nothing
        Me.qtbFY.AssociateLabelAutoSize = False
        Me.qtbFY.AssociateLabelHighlightOnFocus = False
        Me.qtbFY.AssociateLabelPadding = 0
        Me.qtbFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbFY.AssociateLabelText = Nothing
        Me.qtbFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFY.ChangeBackColorOnFocus = True
        Me.qtbFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.qtbFY.Editable = True
        Me.qtbFY.EnforceLowerCase = False
        Me.qtbFY.EnforceNormalCase = False
        Me.qtbFY.EnforceUpperCase = False
        Me.qtbFY.HasAssociateLabel = False
        Me.qtbFY.Location = New System.Drawing.Point(200, 126)
        Me.qtbFY.MaxLength = 2
        Me.qtbFY.MoneyPrecision = 2
        Me.qtbFY.Name = "qtbFY"
        Me.qtbFY.Size = New System.Drawing.Size(20, 20)
        Me.qtbFY.TabIndex = 1
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(242, 450)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(36, 13)
        Me.TeltanorLabel1.TabIndex = 40
        Me.TeltanorLabel1.Text = "Rfu:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qlSample
        '
        Me.qlSample.AutoSize = True
        Me.qlSample.BorderColor = System.Drawing.Color.Blue
        Me.qlSample.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSample.BorderWidth = 1.3!
        Me.qlSample.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qlSample.Location = New System.Drawing.Point(200, 198)
        Me.qlSample.Name = "qlSample"
        Me.qlSample.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSample.Size = New System.Drawing.Size(24, 17)
        Me.qlSample.TabIndex = 3
        Me.qlSample.Text = "aa"
        Me.qlSample.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.qlSample.WillDrawBorder = True
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(94, 218)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(100, 13)
        Me.TeltanorLabel3.TabIndex = 4
        Me.TeltanorLabel3.Text = "Field heading:"
        Me.TeltanorLabel3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'TeltanorLabel4
        '
        Me.TeltanorLabel4.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel4.BorderWidth = 1.3!
        Me.TeltanorLabel4.Location = New System.Drawing.Point(94, 246)
        Me.TeltanorLabel4.Name = "TeltanorLabel4"
        Me.TeltanorLabel4.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel4.Size = New System.Drawing.Size(100, 13)
        Me.TeltanorLabel4.TabIndex = 6
        Me.TeltanorLabel4.Text = "Field prompt:"
        Me.TeltanorLabel4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel4.WillDrawBorder = True
        '
        'qchkFlagRfu12
        '
        Me.qchkFlagRfu12.AutoCheck = False
        Me.qchkFlagRfu12.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu12.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu12.Editable = True
        Me.qchkFlagRfu12.Location = New System.Drawing.Point(501, 449)
        Me.qchkFlagRfu12.Name = "qchkFlagRfu12"
        Me.qchkFlagRfu12.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu12.TabIndex = 52
        Me.qchkFlagRfu12.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu11
        '
        Me.qchkFlagRfu11.AutoCheck = False
        Me.qchkFlagRfu11.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu11.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu11.Editable = True
        Me.qchkFlagRfu11.Location = New System.Drawing.Point(481, 449)
        Me.qchkFlagRfu11.Name = "qchkFlagRfu11"
        Me.qchkFlagRfu11.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu11.TabIndex = 51
        Me.qchkFlagRfu11.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu10
        '
        Me.qchkFlagRfu10.AutoCheck = False
        Me.qchkFlagRfu10.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu10.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu10.Editable = True
        Me.qchkFlagRfu10.Location = New System.Drawing.Point(461, 449)
        Me.qchkFlagRfu10.Name = "qchkFlagRfu10"
        Me.qchkFlagRfu10.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu10.TabIndex = 50
        Me.qchkFlagRfu10.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu9
        '
        Me.qchkFlagRfu9.AutoCheck = False
        Me.qchkFlagRfu9.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu9.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu9.Editable = True
        Me.qchkFlagRfu9.Location = New System.Drawing.Point(441, 449)
        Me.qchkFlagRfu9.Name = "qchkFlagRfu9"
        Me.qchkFlagRfu9.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu9.TabIndex = 49
        Me.qchkFlagRfu9.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu8
        '
        Me.qchkFlagRfu8.AutoCheck = False
        Me.qchkFlagRfu8.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu8.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu8.Editable = True
        Me.qchkFlagRfu8.Location = New System.Drawing.Point(421, 449)
        Me.qchkFlagRfu8.Name = "qchkFlagRfu8"
        Me.qchkFlagRfu8.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu8.TabIndex = 48
        Me.qchkFlagRfu8.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu7
        '
        Me.qchkFlagRfu7.AutoCheck = False
        Me.qchkFlagRfu7.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu7.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu7.Editable = True
        Me.qchkFlagRfu7.Location = New System.Drawing.Point(401, 449)
        Me.qchkFlagRfu7.Name = "qchkFlagRfu7"
        Me.qchkFlagRfu7.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu7.TabIndex = 47
        Me.qchkFlagRfu7.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu6
        '
        Me.qchkFlagRfu6.AutoCheck = False
        Me.qchkFlagRfu6.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu6.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu6.Editable = True
        Me.qchkFlagRfu6.Location = New System.Drawing.Point(381, 449)
        Me.qchkFlagRfu6.Name = "qchkFlagRfu6"
        Me.qchkFlagRfu6.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu6.TabIndex = 46
        Me.qchkFlagRfu6.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu5
        '
        Me.qchkFlagRfu5.AutoCheck = False
        Me.qchkFlagRfu5.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu5.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu5.Editable = True
        Me.qchkFlagRfu5.Location = New System.Drawing.Point(361, 449)
        Me.qchkFlagRfu5.Name = "qchkFlagRfu5"
        Me.qchkFlagRfu5.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu5.TabIndex = 45
        Me.qchkFlagRfu5.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu4
        '
        Me.qchkFlagRfu4.AutoCheck = False
        Me.qchkFlagRfu4.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu4.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu4.Editable = True
        Me.qchkFlagRfu4.Location = New System.Drawing.Point(341, 449)
        Me.qchkFlagRfu4.Name = "qchkFlagRfu4"
        Me.qchkFlagRfu4.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu4.TabIndex = 44
        Me.qchkFlagRfu4.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu3
        '
        Me.qchkFlagRfu3.AutoCheck = False
        Me.qchkFlagRfu3.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu3.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu3.Editable = True
        Me.qchkFlagRfu3.Location = New System.Drawing.Point(321, 449)
        Me.qchkFlagRfu3.Name = "qchkFlagRfu3"
        Me.qchkFlagRfu3.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu3.TabIndex = 43
        Me.qchkFlagRfu3.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu2
        '
        Me.qchkFlagRfu2.AutoCheck = False
        Me.qchkFlagRfu2.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu2.Editable = True
        Me.qchkFlagRfu2.Location = New System.Drawing.Point(301, 449)
        Me.qchkFlagRfu2.Name = "qchkFlagRfu2"
        Me.qchkFlagRfu2.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu2.TabIndex = 42
        Me.qchkFlagRfu2.UseVisualStyleBackColor = False
        '
        'qchkFlagRfu1
        '
        Me.qchkFlagRfu1.AutoCheck = False
        Me.qchkFlagRfu1.BackColor = System.Drawing.SystemColors.Control
        Me.qchkFlagRfu1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.qchkFlagRfu1.Editable = True
        Me.qchkFlagRfu1.Location = New System.Drawing.Point(279, 449)
        Me.qchkFlagRfu1.Name = "qchkFlagRfu1"
        Me.qchkFlagRfu1.Size = New System.Drawing.Size(16, 16)
        Me.qchkFlagRfu1.TabIndex = 41
        Me.qchkFlagRfu1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkFlagRfu1.UseVisualStyleBackColor = False
        '
        'qtbNextID
        '
        Me.qtbNextID.AllowNegativeNumbers = False
        Me.qtbNextID.AssociateLabel = Nothing
        Me.qtbNextID.AssociateLabelAutoSize = False
        Me.qtbNextID.AssociateLabelHighlightOnFocus = False
        Me.qtbNextID.AssociateLabelPadding = 0
        Me.qtbNextID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbNextID.AssociateLabelText = Nothing
        Me.qtbNextID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbNextID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbNextID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbNextID.ChangeBackColorOnFocus = True
        Me.qtbNextID.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Numerics
        Me.qtbNextID.Editable = True
        Me.qtbNextID.EnforceLowerCase = False
        Me.qtbNextID.EnforceNormalCase = False
        Me.qtbNextID.EnforceUpperCase = False
        Me.qtbNextID.HasAssociateLabel = False
        Me.qtbNextID.Location = New System.Drawing.Point(136, 447)
        Me.qtbNextID.MaxLength = 0
        Me.qtbNextID.MoneyPrecision = 2
        Me.qtbNextID.Name = "qtbNextID"
        Me.qtbNextID.Size = New System.Drawing.Size(100, 20)
        Me.qtbNextID.TabIndex = 39
        Me.qtbNextID.Tag = "R"
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(73, 450)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(62, 13)
        Me.TeltanorLabel5.TabIndex = 38
        Me.TeltanorLabel5.Text = "&Next ID:"
        Me.TeltanorLabel5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'qchkQuestionPreset
        '
        Me.qchkQuestionPreset.AutoCheck = False
        Me.qchkQuestionPreset.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkQuestionPreset.Editable = True
        Me.qchkQuestionPreset.Location = New System.Drawing.Point(211, 415)
        Me.qchkQuestionPreset.Name = "qchkQuestionPreset"
        Me.qchkQuestionPreset.Size = New System.Drawing.Size(149, 18)
        Me.qchkQuestionPreset.TabIndex = 37
        Me.qchkQuestionPreset.Tag = ""
        Me.qchkQuestionPreset.Text = "Preset acctclass with '?':"
        Me.qchkQuestionPreset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkQuestionPreset.UseVisualStyleBackColor = True
        '
        'qchkLockPos
        '
        Me.qchkLockPos.AutoCheck = False
        Me.qchkLockPos.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkLockPos.Editable = True
        Me.qchkLockPos.Location = New System.Drawing.Point(52, 415)
        Me.qchkLockPos.Name = "qchkLockPos"
        Me.qchkLockPos.Size = New System.Drawing.Size(155, 18)
        Me.qchkLockPos.TabIndex = 36
        Me.qchkLockPos.Tag = ""
        Me.qchkLockPos.Text = "Lock Auth-Pos when filled:"
        Me.qchkLockPos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkLockPos.UseVisualStyleBackColor = True
        '
        'qchkRequireDesc
        '
        Me.qchkRequireDesc.AutoCheck = False
        Me.qchkRequireDesc.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkRequireDesc.Editable = True
        Me.qchkRequireDesc.Location = New System.Drawing.Point(366, 393)
        Me.qchkRequireDesc.Name = "qchkRequireDesc"
        Me.qchkRequireDesc.Size = New System.Drawing.Size(150, 18)
        Me.qchkRequireDesc.TabIndex = 35
        Me.qchkRequireDesc.Tag = ""
        Me.qchkRequireDesc.Text = "Require desc:"
        Me.qchkRequireDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkRequireDesc.UseVisualStyleBackColor = True
        '
        'qchkManufactureFte
        '
        Me.qchkManufactureFte.AutoCheck = False
        Me.qchkManufactureFte.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkManufactureFte.Editable = True
        Me.qchkManufactureFte.Location = New System.Drawing.Point(211, 393)
        Me.qchkManufactureFte.Name = "qchkManufactureFte"
        Me.qchkManufactureFte.Size = New System.Drawing.Size(149, 18)
        Me.qchkManufactureFte.TabIndex = 34
        Me.qchkManufactureFte.Tag = ""
        Me.qchkManufactureFte.Text = "Manufacture FTE for hrly:"
        Me.qchkManufactureFte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkManufactureFte.UseVisualStyleBackColor = True
        '
        'qchkUseFteAdj
        '
        Me.qchkUseFteAdj.AutoCheck = False
        Me.qchkUseFteAdj.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkUseFteAdj.Editable = True
        Me.qchkUseFteAdj.Location = New System.Drawing.Point(52, 393)
        Me.qchkUseFteAdj.Name = "qchkUseFteAdj"
        Me.qchkUseFteAdj.Size = New System.Drawing.Size(155, 18)
        Me.qchkUseFteAdj.TabIndex = 33
        Me.qchkUseFteAdj.Tag = ""
        Me.qchkUseFteAdj.Text = "Use FTE adjustor values:"
        Me.qchkUseFteAdj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkUseFteAdj.UseVisualStyleBackColor = True
        '
        'qchkEnforceBfte
        '
        Me.qchkEnforceBfte.AutoCheck = False
        Me.qchkEnforceBfte.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkEnforceBfte.Editable = True
        Me.qchkEnforceBfte.Location = New System.Drawing.Point(366, 371)
        Me.qchkEnforceBfte.Name = "qchkEnforceBfte"
        Me.qchkEnforceBfte.Size = New System.Drawing.Size(150, 18)
        Me.qchkEnforceBfte.TabIndex = 32
        Me.qchkEnforceBfte.Tag = ""
        Me.qchkEnforceBfte.Text = "Enforce BFTE checking:"
        Me.qchkEnforceBfte.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkEnforceBfte.UseVisualStyleBackColor = True
        '
        'qchkCtlReqRange
        '
        Me.qchkCtlReqRange.AutoCheck = False
        Me.qchkCtlReqRange.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkCtlReqRange.Editable = True
        Me.qchkCtlReqRange.Location = New System.Drawing.Point(213, 371)
        Me.qchkCtlReqRange.Name = "qchkCtlReqRange"
        Me.qchkCtlReqRange.Size = New System.Drawing.Size(147, 18)
        Me.qchkCtlReqRange.TabIndex = 31
        Me.qchkCtlReqRange.Tag = ""
        Me.qchkCtlReqRange.Text = "Controls require range:"
        Me.qchkCtlReqRange.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkCtlReqRange.UseVisualStyleBackColor = True
        '
        'qchkControlsRequireSchedule
        '
        Me.qchkControlsRequireSchedule.AutoCheck = False
        Me.qchkControlsRequireSchedule.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkControlsRequireSchedule.Editable = True
        Me.qchkControlsRequireSchedule.Location = New System.Drawing.Point(52, 371)
        Me.qchkControlsRequireSchedule.Name = "qchkControlsRequireSchedule"
        Me.qchkControlsRequireSchedule.Size = New System.Drawing.Size(155, 18)
        Me.qchkControlsRequireSchedule.TabIndex = 30
        Me.qchkControlsRequireSchedule.Tag = ""
        Me.qchkControlsRequireSchedule.Text = "Controls require schedule:"
        Me.qchkControlsRequireSchedule.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkControlsRequireSchedule.UseVisualStyleBackColor = True
        '
        'qchkResetPP02PO
        '
        Me.qchkResetPP02PO.AutoCheck = False
        Me.qchkResetPP02PO.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkResetPP02PO.Editable = True
        Me.qchkResetPP02PO.Location = New System.Drawing.Point(448, 327)
        Me.qchkResetPP02PO.Name = "qchkResetPP02PO"
        Me.qchkResetPP02PO.Size = New System.Drawing.Size(103, 16)
        Me.qchkResetPP02PO.TabIndex = 29
        Me.qchkResetPP02PO.Tag = ""
        Me.qchkResetPP02PO.Text = "Reset PP02PO:"
        Me.qchkResetPP02PO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkResetPP02PO.UseVisualStyleBackColor = True
        '
        'qlLastPp02poId
        '
        Me.qlLastPp02poId.BorderColor = System.Drawing.Color.Blue
        Me.qlLastPp02poId.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlLastPp02poId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlLastPp02poId.BorderWidth = 1.3!
        Me.qlLastPp02poId.Location = New System.Drawing.Point(342, 327)
        Me.qlLastPp02poId.Name = "qlLastPp02poId"
        Me.qlLastPp02poId.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlLastPp02poId.Size = New System.Drawing.Size(100, 17)
        Me.qlLastPp02poId.TabIndex = 28
        Me.qlLastPp02poId.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlLastPp02poId.WillDrawBorder = True
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(320, 328)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel7.TabIndex = 27
        Me.TeltanorLabel7.Text = "by"
        Me.TeltanorLabel7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'qlLastPp02poTime
        '
        Me.qlLastPp02poTime.BorderColor = System.Drawing.Color.Blue
        Me.qlLastPp02poTime.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlLastPp02poTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlLastPp02poTime.BorderWidth = 1.3!
        Me.qlLastPp02poTime.Location = New System.Drawing.Point(251, 327)
        Me.qlLastPp02poTime.Name = "qlLastPp02poTime"
        Me.qlLastPp02poTime.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlLastPp02poTime.Size = New System.Drawing.Size(66, 17)
        Me.qlLastPp02poTime.TabIndex = 26
        Me.qlLastPp02poTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlLastPp02poTime.WillDrawBorder = True
        '
        'TeltanorLabel9
        '
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = 1.3!
        Me.TeltanorLabel9.Location = New System.Drawing.Point(229, 328)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel9.TabIndex = 25
        Me.TeltanorLabel9.Text = "at"
        Me.TeltanorLabel9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel9.WillDrawBorder = True
        '
        'qlLastPp02poDate
        '
        Me.qlLastPp02poDate.BorderColor = System.Drawing.Color.Blue
        Me.qlLastPp02poDate.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlLastPp02poDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlLastPp02poDate.BorderWidth = 1.3!
        Me.qlLastPp02poDate.Location = New System.Drawing.Point(160, 327)
        Me.qlLastPp02poDate.Name = "qlLastPp02poDate"
        Me.qlLastPp02poDate.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlLastPp02poDate.Size = New System.Drawing.Size(70, 17)
        Me.qlLastPp02poDate.TabIndex = 24
        Me.qlLastPp02poDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlLastPp02poDate.WillDrawBorder = True
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(60, 328)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(100, 13)
        Me.TeltanorLabel11.TabIndex = 23
        Me.TeltanorLabel11.Text = "Last PP02PO upd:"
        Me.TeltanorLabel11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'qchkResetPP0020
        '
        Me.qchkResetPP0020.AutoCheck = False
        Me.qchkResetPP0020.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkResetPP0020.Editable = True
        Me.qchkResetPP0020.Location = New System.Drawing.Point(448, 307)
        Me.qchkResetPP0020.Name = "qchkResetPP0020"
        Me.qchkResetPP0020.Size = New System.Drawing.Size(103, 16)
        Me.qchkResetPP0020.TabIndex = 22
        Me.qchkResetPP0020.Tag = ""
        Me.qchkResetPP0020.Text = "Reset PP0020:"
        Me.qchkResetPP0020.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkResetPP0020.UseVisualStyleBackColor = True
        '
        'qlLastPp0020Id
        '
        Me.qlLastPp0020Id.BorderColor = System.Drawing.Color.Blue
        Me.qlLastPp0020Id.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlLastPp0020Id.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlLastPp0020Id.BorderWidth = 1.3!
        Me.qlLastPp0020Id.Location = New System.Drawing.Point(342, 307)
        Me.qlLastPp0020Id.Name = "qlLastPp0020Id"
        Me.qlLastPp0020Id.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlLastPp0020Id.Size = New System.Drawing.Size(100, 17)
        Me.qlLastPp0020Id.TabIndex = 21
        Me.qlLastPp0020Id.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlLastPp0020Id.WillDrawBorder = True
        '
        'TeltanorLabel13
        '
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = 1.3!
        Me.TeltanorLabel13.Location = New System.Drawing.Point(320, 308)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel13.TabIndex = 20
        Me.TeltanorLabel13.Text = "by"
        Me.TeltanorLabel13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel13.WillDrawBorder = True
        '
        'qlLastPp0020Time
        '
        Me.qlLastPp0020Time.BorderColor = System.Drawing.Color.Blue
        Me.qlLastPp0020Time.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlLastPp0020Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlLastPp0020Time.BorderWidth = 1.3!
        Me.qlLastPp0020Time.Location = New System.Drawing.Point(251, 307)
        Me.qlLastPp0020Time.Name = "qlLastPp0020Time"
        Me.qlLastPp0020Time.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlLastPp0020Time.Size = New System.Drawing.Size(66, 17)
        Me.qlLastPp0020Time.TabIndex = 19
        Me.qlLastPp0020Time.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlLastPp0020Time.WillDrawBorder = True
        '
        'TeltanorLabel15
        '
        Me.TeltanorLabel15.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel15.BorderWidth = 1.3!
        Me.TeltanorLabel15.Location = New System.Drawing.Point(229, 308)
        Me.TeltanorLabel15.Name = "TeltanorLabel15"
        Me.TeltanorLabel15.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel15.TabIndex = 18
        Me.TeltanorLabel15.Text = "at"
        Me.TeltanorLabel15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel15.WillDrawBorder = True
        '
        'qlLastPp0020Date
        '
        Me.qlLastPp0020Date.BorderColor = System.Drawing.Color.Blue
        Me.qlLastPp0020Date.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlLastPp0020Date.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlLastPp0020Date.BorderWidth = 1.3!
        Me.qlLastPp0020Date.Location = New System.Drawing.Point(160, 307)
        Me.qlLastPp0020Date.Name = "qlLastPp0020Date"
        Me.qlLastPp0020Date.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlLastPp0020Date.Size = New System.Drawing.Size(70, 17)
        Me.qlLastPp0020Date.TabIndex = 17
        Me.qlLastPp0020Date.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlLastPp0020Date.WillDrawBorder = True
        '
        'TeltanorLabel17
        '
        Me.TeltanorLabel17.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel17.BorderWidth = 1.3!
        Me.TeltanorLabel17.Location = New System.Drawing.Point(60, 308)
        Me.TeltanorLabel17.Name = "TeltanorLabel17"
        Me.TeltanorLabel17.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.Size = New System.Drawing.Size(100, 13)
        Me.TeltanorLabel17.TabIndex = 16
        Me.TeltanorLabel17.Text = "Last PP0020 upd:"
        Me.TeltanorLabel17.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel17.WillDrawBorder = True
        '
        'qchkResetSync
        '
        Me.qchkResetSync.AutoCheck = False
        Me.qchkResetSync.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkResetSync.Editable = True
        Me.qchkResetSync.Location = New System.Drawing.Point(448, 287)
        Me.qchkResetSync.Name = "qchkResetSync"
        Me.qchkResetSync.Size = New System.Drawing.Size(103, 16)
        Me.qchkResetSync.TabIndex = 15
        Me.qchkResetSync.Tag = ""
        Me.qchkResetSync.Text = "Reset  Synch:"
        Me.qchkResetSync.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkResetSync.UseVisualStyleBackColor = True
        '
        'qlLastSynchId
        '
        Me.qlLastSynchId.BorderColor = System.Drawing.Color.Blue
        Me.qlLastSynchId.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlLastSynchId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlLastSynchId.BorderWidth = 1.3!
        Me.qlLastSynchId.Location = New System.Drawing.Point(342, 287)
        Me.qlLastSynchId.Name = "qlLastSynchId"
        Me.qlLastSynchId.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlLastSynchId.Size = New System.Drawing.Size(100, 17)
        Me.qlLastSynchId.TabIndex = 14
        Me.qlLastSynchId.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlLastSynchId.WillDrawBorder = True
        '
        'TeltanorLabel19
        '
        Me.TeltanorLabel19.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel19.BorderWidth = 1.3!
        Me.TeltanorLabel19.Location = New System.Drawing.Point(320, 288)
        Me.TeltanorLabel19.Name = "TeltanorLabel19"
        Me.TeltanorLabel19.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel19.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel19.TabIndex = 13
        Me.TeltanorLabel19.Text = "by"
        Me.TeltanorLabel19.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel19.WillDrawBorder = True
        '
        'qlLastSynchTime
        '
        Me.qlLastSynchTime.BorderColor = System.Drawing.Color.Blue
        Me.qlLastSynchTime.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlLastSynchTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlLastSynchTime.BorderWidth = 1.3!
        Me.qlLastSynchTime.Location = New System.Drawing.Point(251, 287)
        Me.qlLastSynchTime.Name = "qlLastSynchTime"
        Me.qlLastSynchTime.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlLastSynchTime.Size = New System.Drawing.Size(66, 17)
        Me.qlLastSynchTime.TabIndex = 12
        Me.qlLastSynchTime.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlLastSynchTime.WillDrawBorder = True
        '
        'TeltanorLabel21
        '
        Me.TeltanorLabel21.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel21.BorderWidth = 1.3!
        Me.TeltanorLabel21.Location = New System.Drawing.Point(229, 288)
        Me.TeltanorLabel21.Name = "TeltanorLabel21"
        Me.TeltanorLabel21.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel21.Size = New System.Drawing.Size(20, 13)
        Me.TeltanorLabel21.TabIndex = 11
        Me.TeltanorLabel21.Text = "at"
        Me.TeltanorLabel21.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel21.WillDrawBorder = True
        '
        'qlLastSynchDate
        '
        Me.qlLastSynchDate.BorderColor = System.Drawing.Color.Blue
        Me.qlLastSynchDate.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlLastSynchDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.qlLastSynchDate.BorderWidth = 1.3!
        Me.qlLastSynchDate.Location = New System.Drawing.Point(160, 287)
        Me.qlLastSynchDate.Name = "qlLastSynchDate"
        Me.qlLastSynchDate.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlLastSynchDate.Size = New System.Drawing.Size(70, 17)
        Me.qlLastSynchDate.TabIndex = 10
        Me.qlLastSynchDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlLastSynchDate.WillDrawBorder = True
        '
        'TeltanorLabel23
        '
        Me.TeltanorLabel23.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TeltanorLabel23.BorderWidth = 1.3!
        Me.TeltanorLabel23.Location = New System.Drawing.Point(41, 274)
        Me.TeltanorLabel23.Name = "TeltanorLabel23"
        Me.TeltanorLabel23.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel23.Size = New System.Drawing.Size(510, 1)
        Me.TeltanorLabel23.TabIndex = 8
        Me.TeltanorLabel23.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel23.WillDrawBorder = True
        '
        'TeltanorLabel24
        '
        Me.TeltanorLabel24.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel24.BorderWidth = 1.3!
        Me.TeltanorLabel24.Location = New System.Drawing.Point(60, 288)
        Me.TeltanorLabel24.Name = "TeltanorLabel24"
        Me.TeltanorLabel24.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel24.Size = New System.Drawing.Size(100, 13)
        Me.TeltanorLabel24.TabIndex = 9
        Me.TeltanorLabel24.Text = "Last synch run:"
        Me.TeltanorLabel24.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel24.WillDrawBorder = True
        '
        'TeltanorLabel25
        '
        Me.TeltanorLabel25.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel25.BorderWidth = 1.3!
        Me.TeltanorLabel25.Location = New System.Drawing.Point(126, 129)
        Me.TeltanorLabel25.Name = "TeltanorLabel25"
        Me.TeltanorLabel25.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel25.Size = New System.Drawing.Size(68, 13)
        Me.TeltanorLabel25.TabIndex = 0
        Me.TeltanorLabel25.Text = "Fiscal &year:"
        Me.TeltanorLabel25.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel25.WillDrawBorder = True
        '
        'qtbFieldHeading
        '
        Me.qtbFieldHeading.AllowNegativeNumbers = False
        Me.qtbFieldHeading.AssociateLabel = Nothing
        Me.qtbFieldHeading.AssociateLabelAutoSize = False
        Me.qtbFieldHeading.AssociateLabelHighlightOnFocus = False
        Me.qtbFieldHeading.AssociateLabelPadding = 0
        Me.qtbFieldHeading.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbFieldHeading.AssociateLabelText = Nothing
        Me.qtbFieldHeading.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFieldHeading.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFieldHeading.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFieldHeading.ChangeBackColorOnFocus = True
        Me.qtbFieldHeading.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbFieldHeading.Editable = True
        Me.qtbFieldHeading.EnforceLowerCase = False
        Me.qtbFieldHeading.EnforceNormalCase = False
        Me.qtbFieldHeading.EnforceUpperCase = False
        Me.qtbFieldHeading.Font = New System.Drawing.Font("Courier New", 10.0!)
        Me.qtbFieldHeading.HasAssociateLabel = False
        Me.qtbFieldHeading.Location = New System.Drawing.Point(200, 215)
        Me.qtbFieldHeading.MaxLength = 20
        Me.qtbFieldHeading.MoneyPrecision = 2
        Me.qtbFieldHeading.Name = "qtbFieldHeading"
        Me.qtbFieldHeading.Size = New System.Drawing.Size(173, 23)
        Me.qtbFieldHeading.TabIndex = 5
        '
        'qtbFieldPrompt
        '
        Me.qtbFieldPrompt.AllowNegativeNumbers = False
        Me.qtbFieldPrompt.AssociateLabel = Nothing
        Me.qtbFieldPrompt.AssociateLabelAutoSize = False
        Me.qtbFieldPrompt.AssociateLabelHighlightOnFocus = False
        Me.qtbFieldPrompt.AssociateLabelPadding = 0
        Me.qtbFieldPrompt.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Left
        Me.qtbFieldPrompt.AssociateLabelText = Nothing
        Me.qtbFieldPrompt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFieldPrompt.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFieldPrompt.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFieldPrompt.ChangeBackColorOnFocus = True
        Me.qtbFieldPrompt.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Alphanumeric
        Me.qtbFieldPrompt.Editable = True
        Me.qtbFieldPrompt.EnforceLowerCase = False
        Me.qtbFieldPrompt.EnforceNormalCase = False
        Me.qtbFieldPrompt.EnforceUpperCase = False
        Me.qtbFieldPrompt.HasAssociateLabel = False
        Me.qtbFieldPrompt.Location = New System.Drawing.Point(200, 243)
        Me.qtbFieldPrompt.MaxLength = 12
        Me.qtbFieldPrompt.MoneyPrecision = 2
        Me.qtbFieldPrompt.Name = "qtbFieldPrompt"
        Me.qtbFieldPrompt.Size = New System.Drawing.Size(90, 20)
        Me.qtbFieldPrompt.TabIndex = 7
        '
        'UcFieldMnemonics1
        '
        Me.UcFieldMnemonics1.Count = 8
        Me.UcFieldMnemonics1.Location = New System.Drawing.Point(52, 162)
        Me.UcFieldMnemonics1.Name = "UcFieldMnemonics1"
        Me.UcFieldMnemonics1.ParentIsClosing = False
        Me.UcFieldMnemonics1.Size = New System.Drawing.Size(491, 26)
        Me.UcFieldMnemonics1.TabIndex = 2
        Me.UcFieldMnemonics1.Tag = "R"
        Me.UcFieldMnemonics1.Title = "Acctclass field linkage:"
        '
        'frmPP0070SP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(592, 566)
        Me.Controls.Add(Me.qtbFieldPrompt)
        Me.Controls.Add(Me.tlStrpAc)
        Me.Controls.Add(Me.qtbFieldHeading)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TeltanorLabel25)
        Me.Controls.Add(Me.qtbFY)
        Me.Controls.Add(Me.TeltanorLabel24)
        Me.Controls.Add(Me.TeltanorLabel23)
        Me.Controls.Add(Me.TeltanorLabel3)
        Me.Controls.Add(Me.qlLastSynchDate)
        Me.Controls.Add(Me.TeltanorLabel4)
        Me.Controls.Add(Me.TeltanorLabel21)
        Me.Controls.Add(Me.UcFieldMnemonics1)
        Me.Controls.Add(Me.qlLastSynchTime)
        Me.Controls.Add(Me.qchkFlagRfu12)
        Me.Controls.Add(Me.TeltanorLabel19)
        Me.Controls.Add(Me.qchkFlagRfu11)
        Me.Controls.Add(Me.qlLastSynchId)
        Me.Controls.Add(Me.qchkFlagRfu10)
        Me.Controls.Add(Me.qchkResetSync)
        Me.Controls.Add(Me.qchkFlagRfu9)
        Me.Controls.Add(Me.TeltanorLabel17)
        Me.Controls.Add(Me.qchkFlagRfu8)
        Me.Controls.Add(Me.qlLastPp0020Date)
        Me.Controls.Add(Me.qchkFlagRfu7)
        Me.Controls.Add(Me.TeltanorLabel15)
        Me.Controls.Add(Me.qchkFlagRfu6)
        Me.Controls.Add(Me.qlLastPp0020Time)
        Me.Controls.Add(Me.qchkFlagRfu5)
        Me.Controls.Add(Me.TeltanorLabel13)
        Me.Controls.Add(Me.qchkFlagRfu4)
        Me.Controls.Add(Me.qlLastPp0020Id)
        Me.Controls.Add(Me.qchkFlagRfu3)
        Me.Controls.Add(Me.qchkResetPP0020)
        Me.Controls.Add(Me.qchkFlagRfu2)
        Me.Controls.Add(Me.TeltanorLabel11)
        Me.Controls.Add(Me.qchkFlagRfu1)
        Me.Controls.Add(Me.qlLastPp02poDate)
        Me.Controls.Add(Me.qtbNextID)
        Me.Controls.Add(Me.TeltanorLabel9)
        Me.Controls.Add(Me.TeltanorLabel5)
        Me.Controls.Add(Me.qlLastPp02poTime)
        Me.Controls.Add(Me.qchkQuestionPreset)
        Me.Controls.Add(Me.TeltanorLabel7)
        Me.Controls.Add(Me.qchkLockPos)
        Me.Controls.Add(Me.qlLastPp02poId)
        Me.Controls.Add(Me.qchkRequireDesc)
        Me.Controls.Add(Me.qchkResetPP02PO)
        Me.Controls.Add(Me.qchkManufactureFte)
        Me.Controls.Add(Me.qchkControlsRequireSchedule)
        Me.Controls.Add(Me.qchkUseFteAdj)
        Me.Controls.Add(Me.qchkCtlReqRange)
        Me.Controls.Add(Me.qchkEnforceBfte)
        Me.Controls.Add(Me.TeltanorLabel1)
        Me.Controls.Add(Me.qlSample)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPP0070SP"
        Me.Text = "PP0070SP"
        Me.tlStrpAc.ResumeLayout(False)
        Me.tlStrpAc.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
