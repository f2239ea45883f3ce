<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 复写 Dispose 以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.imgToolbar = New System.Windows.Forms.ImageList(Me.components)
        Me.imgTree = New System.Windows.Forms.ImageList(Me.components)
        Me.imgOther = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAutoHighlightRequiredFields = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowJobScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmsAddToFav = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmAddToFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddToMacro = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMacroSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmNewMacro = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAssignHotkey = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemoveHotkey = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsFavourites = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmMoveFavouriteToTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemoveFromFavourites = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAssignSLHotkey = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemoveSLHotkey = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsMacros = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmMacrosMoveToTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMacrosMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMacrosMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMacrosMoveToBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMacrosRemoveFromMacros = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMacrosClearMacros = New System.Windows.Forms.ToolStripMenuItem()
        Me.ttNode = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpMain = New System.Windows.Forms.GroupBox()
        Me.treeMain = New System.Windows.Forms.TreeView()
        Me.cmsCopy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmCopyNodeText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsAddToFav.SuspendLayout()
        Me.cmsFavourites.SuspendLayout()
        Me.cmsMacros.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.cmsCopy.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgToolbar
        '
        Me.imgToolbar.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgToolbar.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgToolbar.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgTree
        '
        Me.imgTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgTree.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgTree.TransparentColor = System.Drawing.Color.Transparent
        '
        'imgOther
        '
        Me.imgOther.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgOther.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgOther.TransparentColor = System.Drawing.Color.Transparent
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuOptions, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(592, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowStatus, Me.tsmSettings, Me.ShowJobScript, Me.mnuClearSettings, Me.ToolStripMenuItem1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuShowStatus
        '
        Me.mnuShowStatus.Name = "mnuShowStatus"
        Me.mnuShowStatus.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.mnuShowStatus.Size = New System.Drawing.Size(191, 22)
        Me.mnuShowStatus.Text = "Show Status"
        '
        'tsmSettings
        '
        Me.tsmSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAutoHighlightRequiredFields})
        Me.tsmSettings.Name = "tsmSettings"
        Me.tsmSettings.Size = New System.Drawing.Size(191, 22)
        Me.tsmSettings.Text = "Settings"
        '
        'tsmAutoHighlightRequiredFields
        '
        Me.tsmAutoHighlightRequiredFields.CheckOnClick = True
        Me.tsmAutoHighlightRequiredFields.Name = "tsmAutoHighlightRequiredFields"
        Me.tsmAutoHighlightRequiredFields.ShortcutKeyDisplayString = "Ctrl+H"
        Me.tsmAutoHighlightRequiredFields.Size = New System.Drawing.Size(274, 22)
        Me.tsmAutoHighlightRequiredFields.Text = "Auto-highlight required fields"
        '
        'ShowJobScript
        '
        Me.ShowJobScript.Name = "ShowJobScript"
        Me.ShowJobScript.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.ShowJobScript.Size = New System.Drawing.Size(191, 22)
        Me.ShowJobScript.Text = "View Job Script"
        '
        'mnuClearSettings
        '
        Me.mnuClearSettings.Name = "mnuClearSettings"
        Me.mnuClearSettings.Size = New System.Drawing.Size(191, 22)
        Me.mnuClearSettings.Text = "Clear Settings on Exit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuExit.Size = New System.Drawing.Size(191, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPrintScreen, Me.ToolStripMenuItem2})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
        Me.mnuOptions.Text = "&Options"
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(162, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(159, 6)
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'tsmAbout
        '
        Me.tsmAbout.Name = "tsmAbout"
        Me.tsmAbout.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.tsmAbout.Size = New System.Drawing.Size(164, 22)
        Me.tsmAbout.Text = "About"
        '
        'tsMain
        '
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbPrintScreen, Me.ToolStripSeparator3})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(592, 31)
        Me.tsMain.TabIndex = 1
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbPrintScreen
        '
        Me.tsbPrintScreen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintScreen.Image = CType(resources.GetObject("tsbPrintScreen.Image"), System.Drawing.Image)
        Me.tsbPrintScreen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrintScreen.Name = "tsbPrintScreen"
        Me.tsbPrintScreen.Size = New System.Drawing.Size(28, 28)
        Me.tsbPrintScreen.ToolTipText = "Print Screen [F11]"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "TELTANOR HR California Retirement Assistant"
        '
        'cmsAddToFav
        '
        Me.cmsAddToFav.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddToFavorites, Me.tsmAddToMacro, Me.ToolStripSeparator7, Me.tsmAssignHotkey, Me.tsmRemoveHotkey})
        Me.cmsAddToFav.Name = "cmsAddToFav"
        Me.cmsAddToFav.Size = New System.Drawing.Size(173, 98)
        '
        'tsmAddToFavorites
        '
        Me.tsmAddToFavorites.Name = "tsmAddToFavorites"
        Me.tsmAddToFavorites.Size = New System.Drawing.Size(172, 22)
        Me.tsmAddToFavorites.Text = "Add to Favorites"
        '
        'tsmAddToMacro
        '
        Me.tsmAddToMacro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMacroSeperator, Me.tsmNewMacro})
        Me.tsmAddToMacro.Name = "tsmAddToMacro"
        Me.tsmAddToMacro.Size = New System.Drawing.Size(172, 22)
        Me.tsmAddToMacro.Text = "Add to SpeedLinks"
        '
        'tsmMacroSeperator
        '
        Me.tsmMacroSeperator.Name = "tsmMacroSeperator"
        Me.tsmMacroSeperator.Size = New System.Drawing.Size(161, 6)
        '
        'tsmNewMacro
        '
        Me.tsmNewMacro.Name = "tsmNewMacro"
        Me.tsmNewMacro.Size = New System.Drawing.Size(164, 22)
        Me.tsmNewMacro.Text = "New SpeedLink..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(169, 6)
        '
        'tsmAssignHotkey
        '
        Me.tsmAssignHotkey.Name = "tsmAssignHotkey"
        Me.tsmAssignHotkey.Size = New System.Drawing.Size(172, 22)
        Me.tsmAssignHotkey.Text = "Assign Hotkey"
        '
        'tsmRemoveHotkey
        '
        Me.tsmRemoveHotkey.Name = "tsmRemoveHotkey"
        Me.tsmRemoveHotkey.Size = New System.Drawing.Size(172, 22)
        Me.tsmRemoveHotkey.Text = "Remove Hotkey"
        '
        'cmsFavourites
        '
        Me.cmsFavourites.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMoveFavouriteToTop, Me.tsmMoveUp, Me.tsmMoveDown, Me.tsmMoveBottom, Me.tsmRemoveFromFavourites, Me.tsmClearFavorites, Me.ToolStripSeparator8, Me.tsmAssignSLHotkey, Me.tsmRemoveSLHotkey})
        Me.cmsFavourites.Name = "cmsFavourites"
        Me.cmsFavourites.Size = New System.Drawing.Size(197, 186)
        '
        'tsmMoveFavouriteToTop
        '
        Me.tsmMoveFavouriteToTop.Name = "tsmMoveFavouriteToTop"
        Me.tsmMoveFavouriteToTop.Size = New System.Drawing.Size(196, 22)
        Me.tsmMoveFavouriteToTop.Text = "Move to Top"
        '
        'tsmMoveUp
        '
        Me.tsmMoveUp.Name = "tsmMoveUp"
        Me.tsmMoveUp.Size = New System.Drawing.Size(196, 22)
        Me.tsmMoveUp.Text = "Move Up"
        '
        'tsmMoveDown
        '
        Me.tsmMoveDown.Name = "tsmMoveDown"
        Me.tsmMoveDown.Size = New System.Drawing.Size(196, 22)
        Me.tsmMoveDown.Text = "Move Down"
        '
        'tsmMoveBottom
        '
        Me.tsmMoveBottom.Name = "tsmMoveBottom"
        Me.tsmMoveBottom.Size = New System.Drawing.Size(196, 22)
        Me.tsmMoveBottom.Text = "Move to Bottom"
        '
        'tsmRemoveFromFavourites
        '
        Me.tsmRemoveFromFavourites.Name = "tsmRemoveFromFavourites"
        Me.tsmRemoveFromFavourites.Size = New System.Drawing.Size(196, 22)
        Me.tsmRemoveFromFavourites.Text = "Remove from Favorites"
        '
        'tsmClearFavorites
        '
        Me.tsmClearFavorites.Name = "tsmClearFavorites"
        Me.tsmClearFavorites.Size = New System.Drawing.Size(196, 22)
        Me.tsmClearFavorites.Text = "Clear Favorites"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(193, 6)
        '
        'tsmAssignSLHotkey
        '
        Me.tsmAssignSLHotkey.Name = "tsmAssignSLHotkey"
        Me.tsmAssignSLHotkey.Size = New System.Drawing.Size(196, 22)
        Me.tsmAssignSLHotkey.Text = "Assign Hotkey"
        '
        'tsmRemoveSLHotkey
        '
        Me.tsmRemoveSLHotkey.Name = "tsmRemoveSLHotkey"
        Me.tsmRemoveSLHotkey.Size = New System.Drawing.Size(196, 22)
        Me.tsmRemoveSLHotkey.Text = "Remove Hotkey"
        '
        'cmsMacros
        '
        Me.cmsMacros.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmMacrosMoveToTop, Me.tsmMacrosMoveUp, Me.tsmMacrosMoveDown, Me.tsmMacrosMoveToBottom, Me.tsmMacrosRemoveFromMacros, Me.tsmMacrosClearMacros})
        Me.cmsMacros.Name = "cmsFavourites"
        Me.cmsMacros.Size = New System.Drawing.Size(209, 136)
        '
        'tsmMacrosMoveToTop
        '
        Me.tsmMacrosMoveToTop.Name = "tsmMacrosMoveToTop"
        Me.tsmMacrosMoveToTop.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosMoveToTop.Text = "Move to Top"
        '
        'tsmMacrosMoveUp
        '
        Me.tsmMacrosMoveUp.Name = "tsmMacrosMoveUp"
        Me.tsmMacrosMoveUp.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosMoveUp.Text = "Move Up"
        '
        'tsmMacrosMoveDown
        '
        Me.tsmMacrosMoveDown.Name = "tsmMacrosMoveDown"
        Me.tsmMacrosMoveDown.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosMoveDown.Text = "Move Down"
        '
        'tsmMacrosMoveToBottom
        '
        Me.tsmMacrosMoveToBottom.Name = "tsmMacrosMoveToBottom"
        Me.tsmMacrosMoveToBottom.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosMoveToBottom.Text = "Move to Bottom"
        '
        'tsmMacrosRemoveFromMacros
        '
        Me.tsmMacrosRemoveFromMacros.Name = "tsmMacrosRemoveFromMacros"
        Me.tsmMacrosRemoveFromMacros.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosRemoveFromMacros.Text = "Remove from SpeedLinks"
        '
        'tsmMacrosClearMacros
        '
        Me.tsmMacrosClearMacros.Name = "tsmMacrosClearMacros"
        Me.tsmMacrosClearMacros.Size = New System.Drawing.Size(208, 22)
        Me.tsmMacrosClearMacros.Text = "Clear SpeedLinks"
        '
        'ttNode
        '
        Me.ttNode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Preferred Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn4.HeaderText = "Dist"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 35
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 85
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "G"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 30
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Ty"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 35
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Site"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "BU"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 35
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "RC"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 35
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "LG"
        Me.DataGridViewTextBoxColumn11.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 35
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Terminated"
        Me.DataGridViewTextBoxColumn12.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Work Phone"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 130
        '
        'colName
        '
        Me.colName.HeaderText = "Name"
        Me.colName.MinimumWidth = 10
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        Me.colName.Width = 200
        '
        'colID
        '
        Me.colID.HeaderText = "ID"
        Me.colID.Name = "colID"
        Me.colID.ReadOnly = True
        '
        'colGender
        '
        Me.colGender.HeaderText = "Gender"
        Me.colGender.Name = "colGender"
        Me.colGender.ReadOnly = True
        '
        'grpMain
        '
        Me.grpMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpMain.Controls.Add(Me.treeMain)
        Me.grpMain.Location = New System.Drawing.Point(8, 84)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(572, 522)
        Me.grpMain.TabIndex = 3
        Me.grpMain.TabStop = False
        '
        'treeMain
        '
        Me.treeMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.treeMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.treeMain.FullRowSelect = True
        Me.treeMain.HideSelection = False
        Me.treeMain.HotTracking = True
        Me.treeMain.Location = New System.Drawing.Point(3, 16)
        Me.treeMain.Name = "treeMain"
        Me.treeMain.Size = New System.Drawing.Size(566, 503)
        Me.treeMain.TabIndex = 1
        '
        'cmsCopy
        '
        Me.cmsCopy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCopyNodeText})
        Me.cmsCopy.Name = "cmsCopy"
        Me.cmsCopy.Size = New System.Drawing.Size(128, 26)
        '
        'tsmCopyNodeText
        '
        Me.tsmCopyNodeText.Name = "tsmCopyNodeText"
        Me.tsmCopyNodeText.Size = New System.Drawing.Size(127, 22)
        Me.tsmCopyNodeText.Text = "Copy Text"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.ClientSize = New System.Drawing.Size(592, 642)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.MinimumSize = New System.Drawing.Size(400, 400)
        Me.Name = "frmMain"
        Me.Text = "Budgeted FTE"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsAddToFav.ResumeLayout(False)
        Me.cmsFavourites.ResumeLayout(False)
        Me.cmsMacros.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.cmsCopy.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imgTree As System.Windows.Forms.ImageList
    Friend WithEvents imgToolbar As System.Windows.Forms.ImageList
    Friend WithEvents imgOther As System.Windows.Forms.ImageList
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmsAddToFav As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmAddToFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsFavourites As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmMoveFavouriteToTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRemoveFromFavourites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMoveBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMacros As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmMacrosMoveToTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosMoveToBottom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosRemoveFromMacros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacrosClearMacros As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAddToMacro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMacroSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmNewMacro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAssignHotkey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ttNode As System.Windows.Forms.ToolTip
    Friend WithEvents tsmRemoveHotkey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAssignSLHotkey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRemoveSLHotkey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAutoHighlightRequiredFields As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShowJobScript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents treeMain As System.Windows.Forms.TreeView
    Friend WithEvents cmsCopy As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmCopyNodeText As System.Windows.Forms.ToolStripMenuItem

End Class
