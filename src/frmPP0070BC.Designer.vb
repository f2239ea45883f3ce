Partial Class frmPP0070BC
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPP0070BC))
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        tlStrpAc = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveAndReturn = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveAndStay = New System.Windows.Forms.ToolStripButton()
        Me.tsbSaveTransactions = New System.Windows.Forms.ToolStripButton()
        Me.tsbClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbChange = New System.Windows.Forms.ToolStripButton()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsbInspect = New System.Windows.Forms.ToolStripButton()
        Me.tsbLoadFromYear = New System.Windows.Forms.ToolStripButton()
        Me.tsbFTESummary = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbShowGrid = New System.Windows.Forms.ToolStripButton()
        Me.tsbShowTree = New System.Windows.Forms.ToolStripButton()
        Me.tsbExpandTree = New System.Windows.Forms.ToolStripButton()
        Me.tsbCollapseTree = New System.Windows.Forms.ToolStripButton()
        Me.tsbRefreshTree = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbAddTransactions = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbClear = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintScreen = New System.Windows.Forms.ToolStripButton()
        Me.tsbGO = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsbGO_Headers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbGO_Schedules = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbGO_AddTransactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbGO_TransactionHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbGO_FTESummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbGO_FTEActualsDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tslLocateID = New System.Windows.Forms.ToolStripLabel()
        Me.tstID = New System.Windows.Forms.ToolStripTextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndReturn = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveAndStay = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveTransactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmChange = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmInspect = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLoadFromYear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFTESummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmShowGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowTree = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExpandTree = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCollapseTree = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRefreshTree = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAddTransactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmTransactionsTab = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFTETab = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGO = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGO_Headers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGO_Schedules = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGO_AddTransactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGO_TransactionHistory = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGO_FTESummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmGO_FTEActualsDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPrintScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.qgEffective = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colE_Delete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colE_Effective = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colE_Budgeted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colE_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colE_Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TeltanorLabel17 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qgHistory = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colH_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colH_Delete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colH_Change = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colH_Available = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colH_Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colH_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colH_Flag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colH_AuditID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colH_AuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colH_AuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TeltanorLabel18 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbProjectedTotal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel15 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbHistoryTotal = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel14 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qgBC = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.ContextMenuStrip_BCHGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tcsmAccountClass = New System.Windows.Forms.ToolStripMenuItem()
        Me.qac1 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qtbResync = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbStatus = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRFU6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRFU5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRFU4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRFU3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRFU2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbControlType = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbRFU1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbFundProgram = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel13 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlDeleted = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlFY = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel8 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlAcPrompt = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlAcHeading = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qchkAllowFTEOverages = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.qtbID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.TeltanorLabel5 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel11 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel2 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel12 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel1 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlScheduleNotOnFile = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpTransactions = New System.Windows.Forms.TabPage()
        Me.tpFTESummary = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TeltanorLabel7 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.TeltanorLabel9 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qdpFTEDateFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdpFTEDateTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.qgFTESummary = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colSUM_EffectiveDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSUM_Budgeted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSUM_Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSUM_F = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSUM_AuditID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSUM_AuditDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSUM_AuditTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optActuals = New System.Windows.Forms.RadioButton()
        Me.optDeltas = New System.Windows.Forms.RadioButton()
        Me.qgFTESummaryAD = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colSAD_Budgeted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSAD_Position_X = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSAD_Released = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSAD_Assigned_X = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSAD_Assigned_X2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSAD_Available = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSAD_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TeltanorLabel10 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbDesc = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qgSS = New TELTANORSystem.GUI.Controls.TELTANORGridNET()
        Me.colSS_SalarySchedule = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSS_SSName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSS_RangeBegin = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSS_RangeEnd = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colSS_SeqNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tvBC = New System.Windows.Forms.TreeView()
        Me.TeltanorLabel3 = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.UcColumns1 = New MibeNor.ucColumns()
        Me.colBCH_View = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colBCH_Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBCH_FY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBCH_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBCH_KeyField = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBCH_AcctClass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBCH_SSCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBCH_SSName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tlStrpAc.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.qgEffective, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qgHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qgBC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_BCHGrid.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpTransactions.SuspendLayout()
        Me.tpFTESummary.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.qgFTESummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.qgFTESummaryAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.qgSS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlStrpAc
        '
        tlStrpAc.AutoSize = False
        tlStrpAc.ImageScalingSize = New System.Drawing.Size(24, 24)
        tlStrpAc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveAndReturn, Me.tsbSaveAndStay, Me.tsbSaveTransactions, Me.tsbClose, Me.ToolStripSeparator6, Me.tsbAdd, Me.tsbChange, Me.tsbDelete, Me.tsbInspect, Me.tsbLoadFromYear, Me.tsbFTESummary, Me.ToolStripSeparator4, Me.tsbShowGrid, Me.tsbShowTree, Me.tsbExpandTree, Me.tsbCollapseTree, Me.tsbRefreshTree, Me.ToolStripSeparator8, Me.tsbAddTransactions, Me.ToolStripSeparator5, Me.tsbClear, Me.tsbPrintScreen, Me.tsbGO, Me.ToolStripSeparator10, Me.tslLocateID, Me.tstID})
        tlStrpAc.Location = New System.Drawing.Point(0, 24)
        tlStrpAc.Name = "tlStrpAc"
        tlStrpAc.Size = New System.Drawing.Size(1016, 31)
        tlStrpAc.Stretch = True
        tlStrpAc.TabIndex = 37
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
        'tsbSaveTransactions
        '
        Me.tsbSaveTransactions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveTransactions.Image = CType(resources.GetObject("tsbSaveTransactions.Image"), System.Drawing.Image)
        Me.tsbSaveTransactions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveTransactions.Name = "tsbSaveTransactions"
        Me.tsbSaveTransactions.Size = New System.Drawing.Size(28, 28)
        Me.tsbSaveTransactions.Text = "ToolStripButton1"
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
        '
        'tsbFTESummary
        '
        Me.tsbFTESummary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFTESummary.Image = CType(resources.GetObject("tsbFTESummary.Image"), System.Drawing.Image)
        Me.tsbFTESummary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFTESummary.Name = "tsbFTESummary"
        Me.tsbFTESummary.Size = New System.Drawing.Size(28, 28)
        Me.tsbFTESummary.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'tsbShowGrid
        '
        Me.tsbShowGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbShowGrid.Image = CType(resources.GetObject("tsbShowGrid.Image"), System.Drawing.Image)
        Me.tsbShowGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowGrid.Name = "tsbShowGrid"
        Me.tsbShowGrid.Size = New System.Drawing.Size(28, 28)
        Me.tsbShowGrid.Text = "ToolStripButton1"
        '
        'tsbShowTree
        '
        Me.tsbShowTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbShowTree.Image = CType(resources.GetObject("tsbShowTree.Image"), System.Drawing.Image)
        Me.tsbShowTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbShowTree.Name = "tsbShowTree"
        Me.tsbShowTree.Size = New System.Drawing.Size(28, 28)
        Me.tsbShowTree.Text = "ToolStripButton1"
        '
        'tsbExpandTree
        '
        Me.tsbExpandTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExpandTree.Image = CType(resources.GetObject("tsbExpandTree.Image"), System.Drawing.Image)
        Me.tsbExpandTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExpandTree.Name = "tsbExpandTree"
        Me.tsbExpandTree.Size = New System.Drawing.Size(28, 28)
        Me.tsbExpandTree.Text = "ToolStripButton1"
        '
        'tsbCollapseTree
        '
        Me.tsbCollapseTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCollapseTree.Image = CType(resources.GetObject("tsbCollapseTree.Image"), System.Drawing.Image)
        Me.tsbCollapseTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCollapseTree.Name = "tsbCollapseTree"
        Me.tsbCollapseTree.Size = New System.Drawing.Size(28, 28)
        Me.tsbCollapseTree.Text = "ToolStripButton1"
        '
        'tsbRefreshTree
        '
        Me.tsbRefreshTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRefreshTree.Enabled = False
        Me.tsbRefreshTree.Image = CType(resources.GetObject("tsbRefreshTree.Image"), System.Drawing.Image)
        Me.tsbRefreshTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefreshTree.Name = "tsbRefreshTree"
        Me.tsbRefreshTree.Size = New System.Drawing.Size(28, 28)
        Me.tsbRefreshTree.Text = "ToolStripButton1"
        Me.tsbRefreshTree.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 31)
        '
        'tsbAddTransactions
        '
        Me.tsbAddTransactions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddTransactions.Image = CType(resources.GetObject("tsbAddTransactions.Image"), System.Drawing.Image)
        Me.tsbAddTransactions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddTransactions.Name = "tsbAddTransactions"
        Me.tsbAddTransactions.Size = New System.Drawing.Size(28, 28)
        Me.tsbAddTransactions.Text = "ToolStripButton1"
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
        'tsbGO
        '
        Me.tsbGO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbGO_Headers, Me.tsbGO_Schedules, Me.tsbGO_AddTransactions, Me.tsbGO_TransactionHistory, Me.tsbGO_FTESummary, Me.tsbGO_FTEActualsDetails})
        Me.tsbGO.Image = CType(resources.GetObject("tsbGO.Image"), System.Drawing.Image)
        Me.tsbGO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGO.Name = "tsbGO"
        Me.tsbGO.Size = New System.Drawing.Size(37, 28)
        Me.tsbGO.Text = "ToolStripDropDownButton1"
        '
        'tsbGO_Headers
        '
        Me.tsbGO_Headers.Name = "tsbGO_Headers"
        Me.tsbGO_Headers.Size = New System.Drawing.Size(177, 22)
        Me.tsbGO_Headers.Text = "Headers"
        '
        'tsbGO_Schedules
        '
        Me.tsbGO_Schedules.Name = "tsbGO_Schedules"
        Me.tsbGO_Schedules.Size = New System.Drawing.Size(177, 22)
        Me.tsbGO_Schedules.Text = "Schedules"
        '
        'tsbGO_AddTransactions
        '
        Me.tsbGO_AddTransactions.Name = "tsbGO_AddTransactions"
        Me.tsbGO_AddTransactions.Size = New System.Drawing.Size(177, 22)
        Me.tsbGO_AddTransactions.Text = "Add Transactions"
        '
        'tsbGO_TransactionHistory
        '
        Me.tsbGO_TransactionHistory.Name = "tsbGO_TransactionHistory"
        Me.tsbGO_TransactionHistory.Size = New System.Drawing.Size(177, 22)
        Me.tsbGO_TransactionHistory.Text = "Transaction History"
        '
        'tsbGO_FTESummary
        '
        Me.tsbGO_FTESummary.Name = "tsbGO_FTESummary"
        Me.tsbGO_FTESummary.Size = New System.Drawing.Size(177, 22)
        Me.tsbGO_FTESummary.Text = "FTE Summary"
        '
        'tsbGO_FTEActualsDetails
        '
        Me.tsbGO_FTEActualsDetails.Name = "tsbGO_FTEActualsDetails"
        Me.tsbGO_FTEActualsDetails.Size = New System.Drawing.Size(177, 22)
        Me.tsbGO_FTEActualsDetails.Text = "FTE Actuals/Details"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 31)
        '
        'tslLocateID
        '
        Me.tslLocateID.Name = "tslLocateID"
        Me.tslLocateID.Size = New System.Drawing.Size(137, 28)
        Me.tslLocateID.Text = "&Show Control Header ID:"
        '
        'tstID
        '
        Me.tstID.MaxLength = 8
        Me.tstID.Name = "tstID"
        Me.tstID.Size = New System.Drawing.Size(65, 31)
        Me.tstID.ToolTipText = "Type in the ID, and press Enter to find it in the tree or grid"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 36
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
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSaveAndReturn, Me.tsmSaveAndStay, Me.tsmSaveTransactions, Me.ToolStripSeparator2, Me.tsmAdd, Me.tsmChange, Me.tsmDelete, Me.tsmInspect, Me.tsmLoadFromYear, Me.tsmFTESummary, Me.ToolStripSeparator7, Me.tsmShowGrid, Me.tsmShowTree, Me.tsmExpandTree, Me.tsmCollapseTree, Me.tsmRefreshTree, Me.ToolStripSeparator3, Me.tsmAddTransactions, Me.ToolStripSeparator1, Me.tsmTransactionsTab, Me.tsmFTETab, Me.ToolStripSeparator9, Me.tsmGO, Me.tsmClear, Me.tsmPrintScreen})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'tsmSaveAndReturn
        '
        Me.tsmSaveAndReturn.Name = "tsmSaveAndReturn"
        Me.tsmSaveAndReturn.ShortcutKeyDisplayString = "F2"
        Me.tsmSaveAndReturn.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.tsmSaveAndReturn.Size = New System.Drawing.Size(244, 22)
        Me.tsmSaveAndReturn.Text = "Save All And Return"
        '
        'tsmSaveAndStay
        '
        Me.tsmSaveAndStay.Name = "tsmSaveAndStay"
        Me.tsmSaveAndStay.ShortcutKeyDisplayString = "F9"
        Me.tsmSaveAndStay.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.tsmSaveAndStay.Size = New System.Drawing.Size(244, 22)
        Me.tsmSaveAndStay.Text = "Save All And Stay"
        '
        'tsmSaveTransactions
        '
        Me.tsmSaveTransactions.Name = "tsmSaveTransactions"
        Me.tsmSaveTransactions.ShortcutKeyDisplayString = "Shift+F9"
        Me.tsmSaveTransactions.ShortcutKeys = CType((System.Windows.Forms.Keys.F9 Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys)
        Me.tsmSaveTransactions.Size = New System.Drawing.Size(244, 22)
        Me.tsmSaveTransactions.Text = "Save Transactions"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(241, 6)
        '
        'tsmAdd
        '
        Me.tsmAdd.Name = "tsmAdd"
        Me.tsmAdd.ShortcutKeyDisplayString = "Ctrl+F6"
        Me.tsmAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmAdd.Size = New System.Drawing.Size(244, 22)
        Me.tsmAdd.Text = "Add Control"
        '
        'tsmChange
        '
        Me.tsmChange.Name = "tsmChange"
        Me.tsmChange.ShortcutKeyDisplayString = "Ctrl+F9"
        Me.tsmChange.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.tsmChange.Size = New System.Drawing.Size(244, 22)
        Me.tsmChange.Text = "Change Control"
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.ShortcutKeyDisplayString = "Ctrl+F8"
        Me.tsmDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.tsmDelete.Size = New System.Drawing.Size(244, 22)
        Me.tsmDelete.Text = "Delete Control Header"
        '
        'tsmInspect
        '
        Me.tsmInspect.Name = "tsmInspect"
        Me.tsmInspect.ShortcutKeyDisplayString = "Ctrl+F5"
        Me.tsmInspect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.tsmInspect.Size = New System.Drawing.Size(244, 22)
        Me.tsmInspect.Text = "Inspect"
        '
        'tsmLoadFromYear
        '
        Me.tsmLoadFromYear.Name = "tsmLoadFromYear"
        Me.tsmLoadFromYear.ShortcutKeyDisplayString = "F3"
        Me.tsmLoadFromYear.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.tsmLoadFromYear.Size = New System.Drawing.Size(244, 22)
        Me.tsmLoadFromYear.Text = "Load From Year"
        Me.tsmLoadFromYear.Visible = False
        '
        'tsmFTESummary
        '
        Me.tsmFTESummary.Name = "tsmFTESummary"
        Me.tsmFTESummary.ShortcutKeyDisplayString = "F7"
        Me.tsmFTESummary.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.tsmFTESummary.Size = New System.Drawing.Size(244, 22)
        Me.tsmFTESummary.Text = "FTE Summary"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(241, 6)
        '
        'tsmShowGrid
        '
        Me.tsmShowGrid.Name = "tsmShowGrid"
        Me.tsmShowGrid.ShortcutKeyDisplayString = "Alt+G"
        Me.tsmShowGrid.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.tsmShowGrid.Size = New System.Drawing.Size(244, 22)
        Me.tsmShowGrid.Text = "Show Grid"
        '
        'tsmShowTree
        '
        Me.tsmShowTree.Name = "tsmShowTree"
        Me.tsmShowTree.ShortcutKeyDisplayString = "Alt+T"
        Me.tsmShowTree.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmShowTree.Size = New System.Drawing.Size(244, 22)
        Me.tsmShowTree.Text = "Show Tree"
        '
        'tsmExpandTree
        '
        Me.tsmExpandTree.Name = "tsmExpandTree"
        Me.tsmExpandTree.ShortcutKeyDisplayString = "Ctrl+E"
        Me.tsmExpandTree.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmExpandTree.Size = New System.Drawing.Size(244, 22)
        Me.tsmExpandTree.Text = "Expand Tree"
        '
        'tsmCollapseTree
        '
        Me.tsmCollapseTree.Name = "tsmCollapseTree"
        Me.tsmCollapseTree.ShortcutKeyDisplayString = "Ctrl+O"
        Me.tsmCollapseTree.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmCollapseTree.Size = New System.Drawing.Size(244, 22)
        Me.tsmCollapseTree.Text = "Collapse Tree"
        '
        'tsmRefreshTree
        '
        Me.tsmRefreshTree.Enabled = False
        Me.tsmRefreshTree.Name = "tsmRefreshTree"
        Me.tsmRefreshTree.ShortcutKeyDisplayString = "F4"
        Me.tsmRefreshTree.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.tsmRefreshTree.Size = New System.Drawing.Size(244, 22)
        Me.tsmRefreshTree.Text = "Refresh Tree"
        Me.tsmRefreshTree.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(241, 6)
        '
        'tsmAddTransactions
        '
        Me.tsmAddTransactions.Name = "tsmAddTransactions"
        Me.tsmAddTransactions.ShortcutKeyDisplayString = "Ctrl+Shift+F6"
        Me.tsmAddTransactions.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.tsmAddTransactions.Size = New System.Drawing.Size(244, 22)
        Me.tsmAddTransactions.Text = "Add Transactions"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(241, 6)
        '
        'tsmTransactionsTab
        '
        Me.tsmTransactionsTab.Name = "tsmTransactionsTab"
        Me.tsmTransactionsTab.ShortcutKeyDisplayString = "Ctrl+T"
        Me.tsmTransactionsTab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmTransactionsTab.Size = New System.Drawing.Size(244, 22)
        Me.tsmTransactionsTab.Text = "Transactions Tab"
        '
        'tsmFTETab
        '
        Me.tsmFTETab.Name = "tsmFTETab"
        Me.tsmFTETab.ShortcutKeyDisplayString = "Ctrl+F"
        Me.tsmFTETab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmFTETab.Size = New System.Drawing.Size(244, 22)
        Me.tsmFTETab.Text = "FTE Tab"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(241, 6)
        '
        'tsmGO
        '
        Me.tsmGO.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmGO_Headers, Me.tsmGO_Schedules, Me.tsmGO_AddTransactions, Me.tsmGO_TransactionHistory, Me.tsmGO_FTESummary, Me.tsmGO_FTEActualsDetails})
        Me.tsmGO.Name = "tsmGO"
        Me.tsmGO.ShortcutKeyDisplayString = "Shift+F11"
        Me.tsmGO.Size = New System.Drawing.Size(244, 22)
        Me.tsmGO.Text = "Output Grid"
        '
        'tsmGO_Headers
        '
        Me.tsmGO_Headers.Name = "tsmGO_Headers"
        Me.tsmGO_Headers.ShortcutKeyDisplayString = ""
        Me.tsmGO_Headers.Size = New System.Drawing.Size(177, 22)
        Me.tsmGO_Headers.Text = "Headers"
        '
        'tsmGO_Schedules
        '
        Me.tsmGO_Schedules.Name = "tsmGO_Schedules"
        Me.tsmGO_Schedules.ShortcutKeyDisplayString = ""
        Me.tsmGO_Schedules.Size = New System.Drawing.Size(177, 22)
        Me.tsmGO_Schedules.Text = "Schedules"
        '
        'tsmGO_AddTransactions
        '
        Me.tsmGO_AddTransactions.Name = "tsmGO_AddTransactions"
        Me.tsmGO_AddTransactions.ShortcutKeyDisplayString = ""
        Me.tsmGO_AddTransactions.Size = New System.Drawing.Size(177, 22)
        Me.tsmGO_AddTransactions.Text = "Add Transactions"
        '
        'tsmGO_TransactionHistory
        '
        Me.tsmGO_TransactionHistory.Name = "tsmGO_TransactionHistory"
        Me.tsmGO_TransactionHistory.ShortcutKeyDisplayString = ""
        Me.tsmGO_TransactionHistory.Size = New System.Drawing.Size(177, 22)
        Me.tsmGO_TransactionHistory.Text = "Transaction History"
        '
        'tsmGO_FTESummary
        '
        Me.tsmGO_FTESummary.Name = "tsmGO_FTESummary"
        Me.tsmGO_FTESummary.ShortcutKeyDisplayString = ""
        Me.tsmGO_FTESummary.Size = New System.Drawing.Size(177, 22)
        Me.tsmGO_FTESummary.Text = "FTE Summary"
        '
        'tsmGO_FTEActualsDetails
        '
        Me.tsmGO_FTEActualsDetails.Name = "tsmGO_FTEActualsDetails"
        Me.tsmGO_FTEActualsDetails.ShortcutKeyDisplayString = ""
        Me.tsmGO_FTEActualsDetails.Size = New System.Drawing.Size(177, 22)
        Me.tsmGO_FTEActualsDetails.Text = "FTE Actuals/Details"
        '
        'tsmClear
        '
        Me.tsmClear.Name = "tsmClear"
        Me.tsmClear.ShortcutKeyDisplayString = "Shift+F1"
        Me.tsmClear.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmClear.Size = New System.Drawing.Size(244, 22)
        Me.tsmClear.Text = "Clear Screen"
        '
        'tsmPrintScreen
        '
        Me.tsmPrintScreen.Name = "tsmPrintScreen"
        Me.tsmPrintScreen.ShortcutKeyDisplayString = "F11"
        Me.tsmPrintScreen.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.tsmPrintScreen.Size = New System.Drawing.Size(244, 22)
        Me.tsmPrintScreen.Text = "Print Screen"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Location = New System.Drawing.Point(6, 6)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.qgEffective)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TeltanorLabel17)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.qgHistory)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TeltanorLabel18)
        Me.SplitContainer1.Size = New System.Drawing.Size(969, 267)
        Me.SplitContainer1.SplitterDistance = 114
        Me.SplitContainer1.TabIndex = 0
        '
        'qgEffective
        '
        Me.qgEffective.AllowAddNew = True
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgEffective.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.qgEffective.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgEffective.AutoTabInReadOnlyCell = False
        Me.qgEffective.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.qgEffective.ChangeCellOnRightClick = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgEffective.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.qgEffective.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgEffective.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colE_Delete, Me.colE_Effective, Me.colE_Budgeted, Me.colE_Description, Me.colE_Status})
        Me.qgEffective.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TransactionGrid
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgEffective.DefaultCellStyle = DataGridViewCellStyle1
        Me.qgEffective.Editable = False
        Me.qgEffective.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.qgEffective.FileSaveLocation = ""
        Me.qgEffective.GlobalGLDSYSDistrict = Nothing
        Me.qgEffective.GridBold = False
        Me.qgEffective.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgEffective.GrowingCombo = False
        Me.qgEffective.HeaderBold = False
        Me.qgEffective.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.qgEffective.ImportBypassRowsWithDuplicateData = False
        Me.qgEffective.ImportColumns = 0
        Me.qgEffective.ImportMaximumRows = 10000
        Me.qgEffective.ImportProcessEveryAcctLine = False
        Me.qgEffective.InterceptTabs = True
        Me.qgEffective.JustCalculateNoOfPages = False
        Me.qgEffective.Location = New System.Drawing.Point(0, 15)
        Me.qgEffective.MultiSelect = False
        Me.qgEffective.Name = "qgEffective"
        Me.qgEffective.Persistence = False
        Me.qgEffective.PresetNewAccountClassColumnWithWildCards = False
        Me.qgEffective.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgEffective.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.qgEffective.RowHeight = 22
        Me.qgEffective.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.qgEffective.Size = New System.Drawing.Size(963, 95)
        Me.qgEffective.SmartCombo = False
        Me.qgEffective.TabIndex = 1
        Me.qgEffective.WordWrap = True
        '
        'colE_Delete
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.colE_Delete.DefaultCellStyle = DataGridViewCellStyle13
        Me.colE_Delete.HeaderText = "Remove"
        Me.colE_Delete.Name = "colE_Delete"
        Me.colE_Delete.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colE_Delete.Text = ""
        Me.colE_Delete.ToolTipText = "Remove the current transaction from this grid"
        Me.colE_Delete.Width = 56
        '
        'colE_Effective
        '
        DataGridViewCellStyle14.Format = "d"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.colE_Effective.DefaultCellStyle = DataGridViewCellStyle14
        Me.colE_Effective.HeaderText = "Effective"
        Me.colE_Effective.MaxInputLength = 10
        Me.colE_Effective.Name = "colE_Effective"
        Me.colE_Effective.Width = 75
        '
        'colE_Budgeted
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N4"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.colE_Budgeted.DefaultCellStyle = DataGridViewCellStyle17
        Me.colE_Budgeted.HeaderText = "Budgeted"
        Me.colE_Budgeted.Name = "colE_Budgeted"
        Me.colE_Budgeted.Width = 75
        '
        'colE_Description
        '
        Me.colE_Description.HeaderText = "Description"
        Me.colE_Description.MaxInputLength = 30
        Me.colE_Description.Name = "colE_Description"
        Me.colE_Description.Width = 200
        '
        'colE_Status
        '
        Me.colE_Status.HeaderText = "Status"
        Me.colE_Status.Name = "colE_Status"
        Me.colE_Status.Width = 60
        '
        'TeltanorLabel17
        '
        Me.TeltanorLabel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel17.BackColor = System.Drawing.SystemColors.Control
        Me.TeltanorLabel17.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel17.BorderWidth = 1.3!
        Me.TeltanorLabel17.Location = New System.Drawing.Point(0, 0)
        Me.TeltanorLabel17.Name = "TeltanorLabel17"
        Me.TeltanorLabel17.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel17.Size = New System.Drawing.Size(964, 15)
        Me.TeltanorLabel17.TabIndex = 0
        Me.TeltanorLabel17.Text = "Add Transactions [Ctrl+Shift+F6]"
        Me.TeltanorLabel17.WillDrawBorder = True
        '
        'qgHistory
        '
        Me.qgHistory.AllowAddNew = True
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgHistory.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle31
        Me.qgHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgHistory.AutoTabInReadOnlyCell = False
        Me.qgHistory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.qgHistory.ChangeCellOnRightClick = False
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.qgHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colH_ID, Me.colH_Delete, Me.colH_Change, Me.colH_Available, Me.colH_Quantity, Me.colH_Description, Me.colH_Flag, Me.colH_AuditID, Me.colH_AuditDate, Me.colH_AuditTime})
        Me.qgHistory.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TransactionGrid
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgHistory.DefaultCellStyle = DataGridViewCellStyle29
        Me.qgHistory.Editable = False
        Me.qgHistory.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgHistory.FileSaveLocation = ""
        Me.qgHistory.GlobalGLDSYSDistrict = Nothing
        Me.qgHistory.GridBold = False
        Me.qgHistory.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgHistory.GrowingCombo = False
        Me.qgHistory.HeaderBold = False
        Me.qgHistory.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgHistory.ImportBypassRowsWithDuplicateData = False
        Me.qgHistory.ImportColumns = 0
        Me.qgHistory.ImportMaximumRows = 10000
        Me.qgHistory.ImportProcessEveryAcctLine = False
        Me.qgHistory.InterceptTabs = True
        Me.qgHistory.JustCalculateNoOfPages = False
        Me.qgHistory.Location = New System.Drawing.Point(0, 15)
        Me.qgHistory.MultiSelect = False
        Me.qgHistory.Name = "qgHistory"
        Me.qgHistory.Persistence = False
        Me.qgHistory.PresetNewAccountClassColumnWithWildCards = False
        Me.qgHistory.ProcessBackTabKeyPressed = False
        Me.qgHistory.ReadOnly = True
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.qgHistory.RowHeight = 22
        Me.qgHistory.Size = New System.Drawing.Size(963, 130)
        Me.qgHistory.SmartCombo = False
        Me.qgHistory.TabIndex = 1
        Me.qgHistory.WordWrap = True
        '
        'colH_ID
        '
        Me.colH_ID.DataPropertyName = "colHID"
        Me.colH_ID.HeaderText = "ID"
        Me.colH_ID.Name = "colH_ID"
        Me.colH_ID.ReadOnly = True
        Me.colH_ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colH_ID.Visible = False
        Me.colH_ID.Width = 75
        '
        'colH_Delete
        '
        Me.colH_Delete.HeaderText = "Delete"
        Me.colH_Delete.Name = "colH_Delete"
        Me.colH_Delete.ReadOnly = True
        Me.colH_Delete.Width = 50
        '
        'colH_Change
        '
        Me.colH_Change.HeaderText = "Change"
        Me.colH_Change.Name = "colH_Change"
        Me.colH_Change.ReadOnly = True
        Me.colH_Change.Width = 50
        '
        'colH_Available
        '
        Me.colH_Available.DataPropertyName = "colHAvailable"
        Me.colH_Available.HeaderText = "Available"
        Me.colH_Available.Name = "colH_Available"
        Me.colH_Available.ReadOnly = True
        Me.colH_Available.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colH_Available.Width = 75
        '
        'colH_Quantity
        '
        Me.colH_Quantity.DataPropertyName = "colHQuantity"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N4"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.colH_Quantity.DefaultCellStyle = DataGridViewCellStyle9
        Me.colH_Quantity.HeaderText = "Quantity"
        Me.colH_Quantity.Name = "colH_Quantity"
        Me.colH_Quantity.ReadOnly = True
        Me.colH_Quantity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colH_Quantity.Width = 75
        '
        'colH_Description
        '
        Me.colH_Description.DataPropertyName = "colHDescription"
        Me.colH_Description.HeaderText = "Description"
        Me.colH_Description.Name = "colH_Description"
        Me.colH_Description.ReadOnly = True
        Me.colH_Description.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colH_Description.Width = 200
        '
        'colH_Flag
        '
        Me.colH_Flag.DataPropertyName = "colHFlag"
        Me.colH_Flag.HeaderText = "Flag"
        Me.colH_Flag.Name = "colH_Flag"
        Me.colH_Flag.ReadOnly = True
        Me.colH_Flag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colH_Flag.Width = 40
        '
        'colH_AuditID
        '
        Me.colH_AuditID.DataPropertyName = "colHAuditID"
        Me.colH_AuditID.HeaderText = "AuditID"
        Me.colH_AuditID.Name = "colH_AuditID"
        Me.colH_AuditID.ReadOnly = True
        Me.colH_AuditID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colH_AuditID.Width = 50
        '
        'colH_AuditDate
        '
        Me.colH_AuditDate.DataPropertyName = "colHAuditDate"
        Me.colH_AuditDate.HeaderText = "Audit Date"
        Me.colH_AuditDate.Name = "colH_AuditDate"
        Me.colH_AuditDate.ReadOnly = True
        Me.colH_AuditDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colH_AuditDate.Width = 75
        '
        'colH_AuditTime
        '
        Me.colH_AuditTime.DataPropertyName = "colHAuditTime"
        Me.colH_AuditTime.HeaderText = "Audit Time"
        Me.colH_AuditTime.Name = "colH_AuditTime"
        Me.colH_AuditTime.ReadOnly = True
        Me.colH_AuditTime.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colH_AuditTime.Width = 75
        '
        'TeltanorLabel18
        '
        Me.TeltanorLabel18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel18.BackColor = System.Drawing.SystemColors.Control
        Me.TeltanorLabel18.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel18.BorderWidth = 1.3!
        Me.TeltanorLabel18.Location = New System.Drawing.Point(0, 0)
        Me.TeltanorLabel18.Name = "TeltanorLabel18"
        Me.TeltanorLabel18.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel18.Size = New System.Drawing.Size(964, 15)
        Me.TeltanorLabel18.TabIndex = 0
        Me.TeltanorLabel18.Text = "Transaction &History:"
        Me.TeltanorLabel18.WillDrawBorder = True
        '
        'qtbProjectedTotal
        '
        Me.qtbProjectedTotal.AllowNegativeNumbers = False
        Me.qtbProjectedTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbProjectedTotal.AssociateLabel = Nothing
        Me.qtbProjectedTotal.AssociateLabelAutoSize = False
        Me.qtbProjectedTotal.AssociateLabelHighlightOnFocus = False
        Me.qtbProjectedTotal.AssociateLabelPadding = 0
        Me.qtbProjectedTotal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbProjectedTotal.AssociateLabelText = Nothing
        Me.qtbProjectedTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbProjectedTotal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbProjectedTotal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbProjectedTotal.ChangeBackColorOnFocus = True
        Me.qtbProjectedTotal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbProjectedTotal.Editable = False
        Me.qtbProjectedTotal.EnforceLowerCase = False
        Me.qtbProjectedTotal.EnforceNormalCase = False
        Me.qtbProjectedTotal.EnforceUpperCase = False
        Me.qtbProjectedTotal.HasAssociateLabel = False
        Me.qtbProjectedTotal.Location = New System.Drawing.Point(309, 279)
        Me.qtbProjectedTotal.MoneyPrecision = 2
        Me.qtbProjectedTotal.Name = "qtbProjectedTotal"
        Me.qtbProjectedTotal.ReadOnly = True
        Me.qtbProjectedTotal.Size = New System.Drawing.Size(86, 20)
        Me.qtbProjectedTotal.TabIndex = 4
        Me.qtbProjectedTotal.TabStop = False
        Me.qtbProjectedTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel15
        '
        Me.TeltanorLabel15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel15.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel15.BorderWidth = 1.3!
        Me.TeltanorLabel15.Location = New System.Drawing.Point(204, 280)
        Me.TeltanorLabel15.Name = "TeltanorLabel15"
        Me.TeltanorLabel15.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel15.Size = New System.Drawing.Size(103, 17)
        Me.TeltanorLabel15.TabIndex = 3
        Me.TeltanorLabel15.Text = "Projected Total:"
        Me.TeltanorLabel15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel15.WillDrawBorder = True
        '
        'qtbHistoryTotal
        '
        Me.qtbHistoryTotal.AllowNegativeNumbers = False
        Me.qtbHistoryTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtbHistoryTotal.AssociateLabel = Nothing
        Me.qtbHistoryTotal.AssociateLabelAutoSize = False
        Me.qtbHistoryTotal.AssociateLabelHighlightOnFocus = False
        Me.qtbHistoryTotal.AssociateLabelPadding = 0
        Me.qtbHistoryTotal.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbHistoryTotal.AssociateLabelText = Nothing
        Me.qtbHistoryTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbHistoryTotal.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbHistoryTotal.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbHistoryTotal.ChangeBackColorOnFocus = True
        Me.qtbHistoryTotal.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbHistoryTotal.Editable = False
        Me.qtbHistoryTotal.EnforceLowerCase = False
        Me.qtbHistoryTotal.EnforceNormalCase = False
        Me.qtbHistoryTotal.EnforceUpperCase = False
        Me.qtbHistoryTotal.HasAssociateLabel = False
        Me.qtbHistoryTotal.Location = New System.Drawing.Point(112, 279)
        Me.qtbHistoryTotal.MoneyPrecision = 2
        Me.qtbHistoryTotal.Name = "qtbHistoryTotal"
        Me.qtbHistoryTotal.ReadOnly = True
        Me.qtbHistoryTotal.Size = New System.Drawing.Size(86, 20)
        Me.qtbHistoryTotal.TabIndex = 2
        Me.qtbHistoryTotal.TabStop = False
        Me.qtbHistoryTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TeltanorLabel14
        '
        Me.TeltanorLabel14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TeltanorLabel14.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel14.BorderWidth = 1.3!
        Me.TeltanorLabel14.Location = New System.Drawing.Point(65, 280)
        Me.TeltanorLabel14.Name = "TeltanorLabel14"
        Me.TeltanorLabel14.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel14.Size = New System.Drawing.Size(45, 17)
        Me.TeltanorLabel14.TabIndex = 1
        Me.TeltanorLabel14.Text = "Total:"
        Me.TeltanorLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TeltanorLabel14.WillDrawBorder = True
        '
        'qgBC
        '
        Me.qgBC.AllowAddNew = False
        Me.qgBC.AllowUserToAddRows = False
        Me.qgBC.AllowUserToDeleteRows = False
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgBC.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        Me.qgBC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgBC.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.qgBC.AutoTabInReadOnlyCell = False
        Me.qgBC.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.qgBC.ChangeCellOnRightClick = True
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgBC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.qgBC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.qgBC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBCH_View, Me.colBCH_Status, Me.colBCH_FY, Me.colBCH_ID, Me.colBCH_KeyField, Me.colBCH_AcctClass, Me.colBCH_SSCode, Me.colBCH_SSName})
        Me.qgBC.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TransactionGrid
        Me.qgBC.ContextMenuStrip = Me.ContextMenuStrip_BCHGrid
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgBC.DefaultCellStyle = DataGridViewCellStyle3
        Me.qgBC.Editable = False
        Me.qgBC.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgBC.FileSaveLocation = ""
        Me.qgBC.GlobalGLDSYSDistrict = Nothing
        Me.qgBC.GridBold = False
        Me.qgBC.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgBC.GrowingCombo = False
        Me.qgBC.HeaderBold = False
        Me.qgBC.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgBC.ImportBypassRowsWithDuplicateData = False
        Me.qgBC.ImportColumns = 0
        Me.qgBC.ImportMaximumRows = 10000
        Me.qgBC.ImportProcessEveryAcctLine = False
        Me.qgBC.InterceptTabs = True
        Me.qgBC.JustCalculateNoOfPages = False
        Me.qgBC.Location = New System.Drawing.Point(579, 27)
        Me.qgBC.MultiSelect = False
        Me.qgBC.Name = "qgBC"
        Me.qgBC.Persistence = False
        Me.qgBC.PresetNewAccountClassColumnWithWildCards = False
        Me.qgBC.ProcessBackTabKeyPressed = False
        Me.qgBC.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgBC.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.qgBC.RowHeadersVisible = False
        Me.qgBC.RowHeight = 22
        Me.qgBC.Size = New System.Drawing.Size(409, 205)
        Me.qgBC.SmartCombo = False
        Me.qgBC.StandardTab = True
        Me.qgBC.TabIndex = 19
        Me.qgBC.WordWrap = True
        '
        'ContextMenuStrip_BCHGrid
        '
        Me.ContextMenuStrip_BCHGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tcsmAccountClass})
        Me.ContextMenuStrip_BCHGrid.Name = "ContextMenuStrip_BCHGrid"
        Me.ContextMenuStrip_BCHGrid.Size = New System.Drawing.Size(182, 26)
        '
        'tcsmAccountClass
        '
        Me.tcsmAccountClass.Name = "tcsmAccountClass"
        Me.tcsmAccountClass.Size = New System.Drawing.Size(181, 22)
        Me.tcsmAccountClass.Text = "Show Account Class"
        '
        'qac1
        '
        Me.qac1.AcctTitle = "Set Fields"
        Me.qac1.AllowDropList = False
        Me.qac1.AllowLookUp = False
        Me.qac1.AllowPseudo = False
        Me.qac1.AllowQuestionMark = True
        Me.qac1.AllowQuestionMarksHistory = False
        Me.qac1.AssociateLabelAutoSize = False
        Me.qac1.AssociateLabelHighlightOnFocus = True
        Me.qac1.AssociateLabelPadding = 5
        Me.qac1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionLeft
        Me.qac1.AssociateLabelText = "Set Fields"
        Me.qac1.BackColor = System.Drawing.Color.White
        Me.qac1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac1.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac1.ChangeBackColorOnFocus = True
        Me.qac1.ClipText = ""
        Me.qac1.DataName = "Account"
        Me.qac1.Editable = True
        Me.qac1.FldCount = 0
        Me.qac1.FldPresetAllFields = ""
        Me.qac1.Font = New System.Drawing.Font("Courier New", 8.5!)
        Me.qac1.FormattedText = ""
        Me.qac1.FormattingEnabled = True
        Me.qac1.GrowOnGotFocus = False
        Me.qac1.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac1.HasAssociateLabel = True
        Me.qac1.IsMasterFile = False
        Me.qac1.Location = New System.Drawing.Point(88, 73)
        Me.qac1.Name = "qac1"
        Me.qac1.PromptChar = Global.Microsoft.VisualBasic.ChrW(63)
        Me.qac1.PseudoMode = False
        Me.qac1.SelLength = 0
        Me.qac1.SelStart = 0
        Me.qac1.Size = New System.Drawing.Size(410, 22)
        Me.qac1.TabIndex = 23
        '
        'qtbResync
        '
        Me.qtbResync.AllowNegativeNumbers = False
        Me.qtbResync.AssociateLabel = Nothing
        Me.qtbResync.AssociateLabelAutoSize = False
        Me.qtbResync.AssociateLabelHighlightOnFocus = False
        Me.qtbResync.AssociateLabelPadding = 0
        Me.qtbResync.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbResync.AssociateLabelText = Nothing
        Me.qtbResync.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbResync.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbResync.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbResync.ChangeBackColorOnFocus = True
        Me.qtbResync.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbResync.Editable = False
        Me.qtbResync.Enabled = False
        Me.qtbResync.EnforceLowerCase = False
        Me.qtbResync.EnforceNormalCase = False
        Me.qtbResync.EnforceUpperCase = True
        Me.qtbResync.HasAssociateLabel = False
        Me.qtbResync.Location = New System.Drawing.Point(412, 6)
        Me.qtbResync.MaxLength = 4
        Me.qtbResync.MoneyPrecision = 2
        Me.qtbResync.Name = "qtbResync"
        Me.qtbResync.ReadOnly = True
        Me.qtbResync.Size = New System.Drawing.Size(18, 20)
        Me.qtbResync.TabIndex = 13
        Me.qtbResync.TabStop = False
        '
        'qtbStatus
        '
        Me.qtbStatus.AllowNegativeNumbers = False
        Me.qtbStatus.AssociateLabel = Nothing
        Me.qtbStatus.AssociateLabelAutoSize = False
        Me.qtbStatus.AssociateLabelHighlightOnFocus = False
        Me.qtbStatus.AssociateLabelPadding = 0
        Me.qtbStatus.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbStatus.AssociateLabelText = Nothing
        Me.qtbStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbStatus.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbStatus.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbStatus.ChangeBackColorOnFocus = True
        Me.qtbStatus.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbStatus.Editable = False
        Me.qtbStatus.Enabled = False
        Me.qtbStatus.EnforceLowerCase = False
        Me.qtbStatus.EnforceNormalCase = False
        Me.qtbStatus.EnforceUpperCase = True
        Me.qtbStatus.HasAssociateLabel = False
        Me.qtbStatus.Location = New System.Drawing.Point(480, 6)
        Me.qtbStatus.MaxLength = 4
        Me.qtbStatus.MoneyPrecision = 2
        Me.qtbStatus.Name = "qtbStatus"
        Me.qtbStatus.ReadOnly = True
        Me.qtbStatus.Size = New System.Drawing.Size(18, 20)
        Me.qtbStatus.TabIndex = 15
        Me.qtbStatus.TabStop = False
        '
        'qtbRFU6
        '
        Me.qtbRFU6.AllowNegativeNumbers = False
        Me.qtbRFU6.AssociateLabel = Nothing
        Me.qtbRFU6.AssociateLabelAutoSize = False
        Me.qtbRFU6.AssociateLabelHighlightOnFocus = False
        Me.qtbRFU6.AssociateLabelPadding = 0
        Me.qtbRFU6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbRFU6.AssociateLabelText = Nothing
        Me.qtbRFU6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRFU6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU6.ChangeBackColorOnFocus = True
        Me.qtbRFU6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbRFU6.Editable = False
        Me.qtbRFU6.Enabled = False
        Me.qtbRFU6.EnforceLowerCase = False
        Me.qtbRFU6.EnforceNormalCase = False
        Me.qtbRFU6.EnforceUpperCase = True
        Me.qtbRFU6.HasAssociateLabel = False
        Me.qtbRFU6.Location = New System.Drawing.Point(333, 6)
        Me.qtbRFU6.MaxLength = 1
        Me.qtbRFU6.MoneyPrecision = 2
        Me.qtbRFU6.Name = "qtbRFU6"
        Me.qtbRFU6.ReadOnly = True
        Me.qtbRFU6.Size = New System.Drawing.Size(18, 20)
        Me.qtbRFU6.TabIndex = 11
        Me.qtbRFU6.TabStop = False
        '
        'qtbRFU5
        '
        Me.qtbRFU5.AllowNegativeNumbers = False
        Me.qtbRFU5.AssociateLabel = Nothing
        Me.qtbRFU5.AssociateLabelAutoSize = False
        Me.qtbRFU5.AssociateLabelHighlightOnFocus = False
        Me.qtbRFU5.AssociateLabelPadding = 0
        Me.qtbRFU5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbRFU5.AssociateLabelText = Nothing
        Me.qtbRFU5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRFU5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU5.ChangeBackColorOnFocus = True
        Me.qtbRFU5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbRFU5.Editable = False
        Me.qtbRFU5.Enabled = False
        Me.qtbRFU5.EnforceLowerCase = False
        Me.qtbRFU5.EnforceNormalCase = False
        Me.qtbRFU5.EnforceUpperCase = True
        Me.qtbRFU5.HasAssociateLabel = False
        Me.qtbRFU5.Location = New System.Drawing.Point(313, 6)
        Me.qtbRFU5.MaxLength = 1
        Me.qtbRFU5.MoneyPrecision = 2
        Me.qtbRFU5.Name = "qtbRFU5"
        Me.qtbRFU5.ReadOnly = True
        Me.qtbRFU5.Size = New System.Drawing.Size(18, 20)
        Me.qtbRFU5.TabIndex = 10
        Me.qtbRFU5.TabStop = False
        '
        'qtbRFU4
        '
        Me.qtbRFU4.AllowNegativeNumbers = False
        Me.qtbRFU4.AssociateLabel = Nothing
        Me.qtbRFU4.AssociateLabelAutoSize = False
        Me.qtbRFU4.AssociateLabelHighlightOnFocus = False
        Me.qtbRFU4.AssociateLabelPadding = 0
        Me.qtbRFU4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbRFU4.AssociateLabelText = Nothing
        Me.qtbRFU4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRFU4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU4.ChangeBackColorOnFocus = True
        Me.qtbRFU4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbRFU4.Editable = False
        Me.qtbRFU4.Enabled = False
        Me.qtbRFU4.EnforceLowerCase = False
        Me.qtbRFU4.EnforceNormalCase = False
        Me.qtbRFU4.EnforceUpperCase = True
        Me.qtbRFU4.HasAssociateLabel = False
        Me.qtbRFU4.Location = New System.Drawing.Point(293, 6)
        Me.qtbRFU4.MaxLength = 1
        Me.qtbRFU4.MoneyPrecision = 2
        Me.qtbRFU4.Name = "qtbRFU4"
        Me.qtbRFU4.ReadOnly = True
        Me.qtbRFU4.Size = New System.Drawing.Size(18, 20)
        Me.qtbRFU4.TabIndex = 9
        Me.qtbRFU4.TabStop = False
        '
        'qtbRFU3
        '
        Me.qtbRFU3.AllowNegativeNumbers = False
        Me.qtbRFU3.AssociateLabel = Nothing
        Me.qtbRFU3.AssociateLabelAutoSize = False
        Me.qtbRFU3.AssociateLabelHighlightOnFocus = False
        Me.qtbRFU3.AssociateLabelPadding = 0
        Me.qtbRFU3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbRFU3.AssociateLabelText = Nothing
        Me.qtbRFU3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRFU3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU3.ChangeBackColorOnFocus = True
        Me.qtbRFU3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbRFU3.Editable = False
        Me.qtbRFU3.Enabled = False
        Me.qtbRFU3.EnforceLowerCase = False
        Me.qtbRFU3.EnforceNormalCase = False
        Me.qtbRFU3.EnforceUpperCase = True
        Me.qtbRFU3.HasAssociateLabel = False
        Me.qtbRFU3.Location = New System.Drawing.Point(273, 6)
        Me.qtbRFU3.MaxLength = 1
        Me.qtbRFU3.MoneyPrecision = 2
        Me.qtbRFU3.Name = "qtbRFU3"
        Me.qtbRFU3.ReadOnly = True
        Me.qtbRFU3.Size = New System.Drawing.Size(18, 20)
        Me.qtbRFU3.TabIndex = 8
        Me.qtbRFU3.TabStop = False
        '
        'qtbRFU2
        '
        Me.qtbRFU2.AllowNegativeNumbers = False
        Me.qtbRFU2.AssociateLabel = Nothing
        Me.qtbRFU2.AssociateLabelAutoSize = False
        Me.qtbRFU2.AssociateLabelHighlightOnFocus = False
        Me.qtbRFU2.AssociateLabelPadding = 0
        Me.qtbRFU2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbRFU2.AssociateLabelText = Nothing
        Me.qtbRFU2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRFU2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU2.ChangeBackColorOnFocus = True
        Me.qtbRFU2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbRFU2.Editable = False
        Me.qtbRFU2.Enabled = False
        Me.qtbRFU2.EnforceLowerCase = False
        Me.qtbRFU2.EnforceNormalCase = False
        Me.qtbRFU2.EnforceUpperCase = True
        Me.qtbRFU2.HasAssociateLabel = False
        Me.qtbRFU2.Location = New System.Drawing.Point(253, 6)
        Me.qtbRFU2.MaxLength = 1
        Me.qtbRFU2.MoneyPrecision = 2
        Me.qtbRFU2.Name = "qtbRFU2"
        Me.qtbRFU2.ReadOnly = True
        Me.qtbRFU2.Size = New System.Drawing.Size(18, 20)
        Me.qtbRFU2.TabIndex = 7
        Me.qtbRFU2.TabStop = False
        '
        'qtbControlType
        '
        Me.qtbControlType.AllowNegativeNumbers = False
        Me.qtbControlType.AssociateLabel = Nothing
        Me.qtbControlType.AssociateLabelAutoSize = False
        Me.qtbControlType.AssociateLabelHighlightOnFocus = False
        Me.qtbControlType.AssociateLabelPadding = 0
        Me.qtbControlType.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbControlType.AssociateLabelText = Nothing
        Me.qtbControlType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbControlType.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbControlType.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbControlType.ChangeBackColorOnFocus = True
        Me.qtbControlType.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbControlType.Editable = True
        Me.qtbControlType.Enabled = False
        Me.qtbControlType.EnforceLowerCase = False
        Me.qtbControlType.EnforceNormalCase = False
        Me.qtbControlType.EnforceUpperCase = True
        Me.qtbControlType.HasAssociateLabel = False
        Me.qtbControlType.Location = New System.Drawing.Point(347, 117)
        Me.qtbControlType.MaxLength = 1
        Me.qtbControlType.MoneyPrecision = 2
        Me.qtbControlType.Name = "qtbControlType"
        Me.qtbControlType.Size = New System.Drawing.Size(18, 20)
        Me.qtbControlType.TabIndex = 28
        '
        'qtbRFU1
        '
        Me.qtbRFU1.AllowNegativeNumbers = False
        Me.qtbRFU1.AssociateLabel = Nothing
        Me.qtbRFU1.AssociateLabelAutoSize = False
        Me.qtbRFU1.AssociateLabelHighlightOnFocus = False
        Me.qtbRFU1.AssociateLabelPadding = 0
        Me.qtbRFU1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbRFU1.AssociateLabelText = Nothing
        Me.qtbRFU1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbRFU1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbRFU1.ChangeBackColorOnFocus = True
        Me.qtbRFU1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbRFU1.Editable = False
        Me.qtbRFU1.Enabled = False
        Me.qtbRFU1.EnforceLowerCase = False
        Me.qtbRFU1.EnforceNormalCase = False
        Me.qtbRFU1.EnforceUpperCase = True
        Me.qtbRFU1.HasAssociateLabel = False
        Me.qtbRFU1.Location = New System.Drawing.Point(233, 6)
        Me.qtbRFU1.MaxLength = 1
        Me.qtbRFU1.MoneyPrecision = 2
        Me.qtbRFU1.Name = "qtbRFU1"
        Me.qtbRFU1.ReadOnly = True
        Me.qtbRFU1.Size = New System.Drawing.Size(18, 20)
        Me.qtbRFU1.TabIndex = 6
        Me.qtbRFU1.TabStop = False
        '
        'qtbFundProgram
        '
        Me.qtbFundProgram.AllowNegativeNumbers = False
        Me.qtbFundProgram.AssociateLabel = Nothing
        Me.qtbFundProgram.AssociateLabelAutoSize = False
        Me.qtbFundProgram.AssociateLabelHighlightOnFocus = False
        Me.qtbFundProgram.AssociateLabelPadding = 0
        Me.qtbFundProgram.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbFundProgram.AssociateLabelText = Nothing
        Me.qtbFundProgram.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFundProgram.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFundProgram.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFundProgram.ChangeBackColorOnFocus = True
        Me.qtbFundProgram.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbFundProgram.Editable = False
        Me.qtbFundProgram.EnforceLowerCase = False
        Me.qtbFundProgram.EnforceNormalCase = False
        Me.qtbFundProgram.EnforceUpperCase = False
        Me.qtbFundProgram.Font = New System.Drawing.Font("Courier New", 10.0!)
        Me.qtbFundProgram.HasAssociateLabel = False
        Me.qtbFundProgram.Location = New System.Drawing.Point(88, 116)
        Me.qtbFundProgram.MaxLength = 20
        Me.qtbFundProgram.MoneyPrecision = 2
        Me.qtbFundProgram.Name = "qtbFundProgram"
        Me.qtbFundProgram.ReadOnly = True
        Me.qtbFundProgram.Size = New System.Drawing.Size(185, 23)
        Me.qtbFundProgram.TabIndex = 26
        '
        'TeltanorLabel13
        '
        Me.TeltanorLabel13.AutoSize = True
        Me.TeltanorLabel13.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel13.BorderWidth = 1.3!
        Me.TeltanorLabel13.Location = New System.Drawing.Point(581, 9)
        Me.TeltanorLabel13.Name = "TeltanorLabel13"
        Me.TeltanorLabel13.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel13.Size = New System.Drawing.Size(116, 13)
        Me.TeltanorLabel13.TabIndex = 17
        Me.TeltanorLabel13.Text = "&BFTE Control Headers:"
        Me.TeltanorLabel13.WillDrawBorder = True
        '
        'qlDeleted
        '
        Me.qlDeleted.AutoSize = True
        Me.qlDeleted.BackColor = System.Drawing.Color.Yellow
        Me.qlDeleted.BorderColor = System.Drawing.Color.Blue
        Me.qlDeleted.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDeleted.BorderWidth = 1.3!
        Me.qlDeleted.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qlDeleted.ForeColor = System.Drawing.Color.Red
        Me.qlDeleted.Location = New System.Drawing.Point(298, 97)
        Me.qlDeleted.Name = "qlDeleted"
        Me.qlDeleted.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDeleted.Size = New System.Drawing.Size(275, 17)
        Me.qlDeleted.TabIndex = 0
        Me.qlDeleted.Text = "This BFTE Control has been deleted!"
        Me.qlDeleted.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.qlDeleted.Visible = False
        Me.qlDeleted.WillDrawBorder = True
        '
        'qlFY
        '
        Me.qlFY.BorderColor = System.Drawing.Color.Blue
        Me.qlFY.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlFY.BorderWidth = 1.3!
        Me.qlFY.Location = New System.Drawing.Point(4, 9)
        Me.qlFY.Name = "qlFY"
        Me.qlFY.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlFY.Size = New System.Drawing.Size(82, 13)
        Me.qlFY.TabIndex = 1
        Me.qlFY.Text = "Fiscal &Year:"
        Me.qlFY.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlFY.WillDrawBorder = True
        '
        'qtbFY
        '
        Me.qtbFY.AllowNegativeNumbers = False
        Me.qtbFY.AssociateLabel = Nothing
        Me.qtbFY.AssociateLabelAutoSize = False
        Me.qtbFY.AssociateLabelHighlightOnFocus = False
        Me.qtbFY.AssociateLabelPadding = 0
        Me.qtbFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbFY.AssociateLabelText = Nothing
        Me.qtbFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFY.ChangeBackColorOnFocus = True
        Me.qtbFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Word
        Me.qtbFY.Editable = True
        Me.qtbFY.EnforceLowerCase = False
        Me.qtbFY.EnforceNormalCase = False
        Me.qtbFY.EnforceUpperCase = False
        Me.qtbFY.HasAssociateLabel = False
        Me.qtbFY.Location = New System.Drawing.Point(88, 6)
        Me.qtbFY.MaxLength = 2
        Me.qtbFY.MoneyPrecision = 2
        Me.qtbFY.Name = "qtbFY"
        Me.qtbFY.Size = New System.Drawing.Size(20, 20)
        Me.qtbFY.TabIndex = 2
        '
        'TeltanorLabel8
        '
        Me.TeltanorLabel8.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel8.BorderWidth = 1.3!
        Me.TeltanorLabel8.Location = New System.Drawing.Point(4, 76)
        Me.TeltanorLabel8.Name = "TeltanorLabel8"
        Me.TeltanorLabel8.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel8.Size = New System.Drawing.Size(82, 13)
        Me.TeltanorLabel8.TabIndex = 22
        Me.TeltanorLabel8.Text = "&Acctclass:"
        Me.TeltanorLabel8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel8.WillDrawBorder = True
        '
        'qlAcPrompt
        '
        Me.qlAcPrompt.BorderColor = System.Drawing.Color.Blue
        Me.qlAcPrompt.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlAcPrompt.BorderWidth = 1.3!
        Me.qlAcPrompt.Location = New System.Drawing.Point(4, 120)
        Me.qlAcPrompt.Name = "qlAcPrompt"
        Me.qlAcPrompt.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlAcPrompt.Size = New System.Drawing.Size(82, 13)
        Me.qlAcPrompt.TabIndex = 25
        Me.qlAcPrompt.Text = "Fund/Program:"
        Me.qlAcPrompt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlAcPrompt.WillDrawBorder = True
        '
        'qlAcHeading
        '
        Me.qlAcHeading.AutoSize = True
        Me.qlAcHeading.BorderColor = System.Drawing.Color.Blue
        Me.qlAcHeading.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlAcHeading.BorderWidth = 1.3!
        Me.qlAcHeading.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qlAcHeading.Location = New System.Drawing.Point(88, 98)
        Me.qlAcHeading.Name = "qlAcHeading"
        Me.qlAcHeading.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlAcHeading.Size = New System.Drawing.Size(216, 17)
        Me.qlAcHeading.TabIndex = 24
        Me.qlAcHeading.Text = "System Parms Field Heading"
        Me.qlAcHeading.WillDrawBorder = True
        '
        'qchkAllowFTEOverages
        '
        Me.qchkAllowFTEOverages.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkAllowFTEOverages.Editable = True
        Me.qchkAllowFTEOverages.Location = New System.Drawing.Point(392, 117)
        Me.qchkAllowFTEOverages.Name = "qchkAllowFTEOverages"
        Me.qchkAllowFTEOverages.Size = New System.Drawing.Size(132, 20)
        Me.qchkAllowFTEOverages.TabIndex = 29
        Me.qchkAllowFTEOverages.Tag = ""
        Me.qchkAllowFTEOverages.Text = "Allow FTE o&verages?"
        Me.qchkAllowFTEOverages.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkAllowFTEOverages.UseVisualStyleBackColor = True
        '
        'qtbID
        '
        Me.qtbID.AllowNegativeNumbers = False
        Me.qtbID.AssociateLabel = Nothing
        Me.qtbID.AssociateLabelAutoSize = False
        Me.qtbID.AssociateLabelHighlightOnFocus = False
        Me.qtbID.AssociateLabelPadding = 0
        Me.qtbID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbID.AssociateLabelText = Nothing
        Me.qtbID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbID.ChangeBackColorOnFocus = True
        Me.qtbID.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Word
        Me.qtbID.Editable = False
        Me.qtbID.EnforceLowerCase = False
        Me.qtbID.EnforceNormalCase = False
        Me.qtbID.EnforceUpperCase = False
        Me.qtbID.HasAssociateLabel = False
        Me.qtbID.Location = New System.Drawing.Point(135, 6)
        Me.qtbID.MaxLength = 8
        Me.qtbID.MoneyPrecision = 2
        Me.qtbID.Name = "qtbID"
        Me.qtbID.ReadOnly = True
        Me.qtbID.Size = New System.Drawing.Size(60, 20)
        Me.qtbID.TabIndex = 4
        Me.qtbID.Tag = ""
        '
        'TeltanorLabel5
        '
        Me.TeltanorLabel5.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel5.BorderWidth = 1.3!
        Me.TeltanorLabel5.Location = New System.Drawing.Point(110, 9)
        Me.TeltanorLabel5.Name = "TeltanorLabel5"
        Me.TeltanorLabel5.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel5.Size = New System.Drawing.Size(23, 13)
        Me.TeltanorLabel5.TabIndex = 3
        Me.TeltanorLabel5.Text = "&ID:"
        Me.TeltanorLabel5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel5.WillDrawBorder = True
        '
        'TeltanorLabel11
        '
        Me.TeltanorLabel11.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel11.BorderWidth = 1.3!
        Me.TeltanorLabel11.Location = New System.Drawing.Point(360, 9)
        Me.TeltanorLabel11.Name = "TeltanorLabel11"
        Me.TeltanorLabel11.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel11.Size = New System.Drawing.Size(50, 13)
        Me.TeltanorLabel11.TabIndex = 12
        Me.TeltanorLabel11.Tag = ""
        Me.TeltanorLabel11.Text = "Resync:"
        Me.TeltanorLabel11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel11.WillDrawBorder = True
        '
        'TeltanorLabel2
        '
        Me.TeltanorLabel2.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel2.BorderWidth = 1.3!
        Me.TeltanorLabel2.Location = New System.Drawing.Point(436, 9)
        Me.TeltanorLabel2.Name = "TeltanorLabel2"
        Me.TeltanorLabel2.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel2.Size = New System.Drawing.Size(42, 13)
        Me.TeltanorLabel2.TabIndex = 14
        Me.TeltanorLabel2.Tag = ""
        Me.TeltanorLabel2.Text = "Status:"
        Me.TeltanorLabel2.WillDrawBorder = True
        '
        'TeltanorLabel12
        '
        Me.TeltanorLabel12.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel12.BorderWidth = 1.3!
        Me.TeltanorLabel12.Location = New System.Drawing.Point(275, 120)
        Me.TeltanorLabel12.Name = "TeltanorLabel12"
        Me.TeltanorLabel12.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel12.Size = New System.Drawing.Size(70, 13)
        Me.TeltanorLabel12.TabIndex = 27
        Me.TeltanorLabel12.Text = "&Control type:"
        Me.TeltanorLabel12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel12.WillDrawBorder = True
        '
        'TeltanorLabel1
        '
        Me.TeltanorLabel1.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel1.BorderWidth = 1.3!
        Me.TeltanorLabel1.Location = New System.Drawing.Point(201, 9)
        Me.TeltanorLabel1.Name = "TeltanorLabel1"
        Me.TeltanorLabel1.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel1.Size = New System.Drawing.Size(30, 13)
        Me.TeltanorLabel1.TabIndex = 5
        Me.TeltanorLabel1.Text = "Rfu:"
        Me.TeltanorLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel1.WillDrawBorder = True
        '
        'qlScheduleNotOnFile
        '
        Me.qlScheduleNotOnFile.AutoSize = True
        Me.qlScheduleNotOnFile.BackColor = System.Drawing.Color.NavajoWhite
        Me.qlScheduleNotOnFile.BorderColor = System.Drawing.Color.Blue
        Me.qlScheduleNotOnFile.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlScheduleNotOnFile.BorderWidth = 1.3!
        Me.qlScheduleNotOnFile.Location = New System.Drawing.Point(448, 11)
        Me.qlScheduleNotOnFile.Name = "qlScheduleNotOnFile"
        Me.qlScheduleNotOnFile.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlScheduleNotOnFile.Size = New System.Drawing.Size(0, 13)
        Me.qlScheduleNotOnFile.TabIndex = 31
        Me.qlScheduleNotOnFile.WillDrawBorder = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpTransactions)
        Me.TabControl1.Controls.Add(Me.tpFTESummary)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(987, 333)
        Me.TabControl1.TabIndex = 30
        '
        'tpTransactions
        '
        Me.tpTransactions.Controls.Add(Me.SplitContainer1)
        Me.tpTransactions.Controls.Add(Me.qtbProjectedTotal)
        Me.tpTransactions.Controls.Add(Me.qtbHistoryTotal)
        Me.tpTransactions.Controls.Add(Me.TeltanorLabel15)
        Me.tpTransactions.Controls.Add(Me.TeltanorLabel14)
        Me.tpTransactions.Location = New System.Drawing.Point(4, 22)
        Me.tpTransactions.Name = "tpTransactions"
        Me.tpTransactions.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTransactions.Size = New System.Drawing.Size(979, 307)
        Me.tpTransactions.TabIndex = 0
        Me.tpTransactions.Text = "Transactions"
        Me.tpTransactions.UseVisualStyleBackColor = True
        '
        'tpFTESummary
        '
        Me.tpFTESummary.BackColor = System.Drawing.SystemColors.Control
        Me.tpFTESummary.Controls.Add(Me.Panel2)
        Me.tpFTESummary.Controls.Add(Me.SplitContainer2)
        Me.tpFTESummary.Location = New System.Drawing.Point(4, 22)
        Me.tpFTESummary.Name = "tpFTESummary"
        Me.tpFTESummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tpFTESummary.Size = New System.Drawing.Size(979, 307)
        Me.tpFTESummary.TabIndex = 1
        Me.tpFTESummary.Text = "FTE Summary"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TeltanorLabel7)
        Me.Panel2.Controls.Add(Me.TeltanorLabel9)
        Me.Panel2.Controls.Add(Me.UcColumns1)
        Me.Panel2.Controls.Add(Me.qdpFTEDateFrom)
        Me.Panel2.Controls.Add(Me.qdpFTEDateTo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(973, 39)
        Me.Panel2.TabIndex = 0
        '
        'TeltanorLabel7
        '
        Me.TeltanorLabel7.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel7.BorderWidth = 1.3!
        Me.TeltanorLabel7.Location = New System.Drawing.Point(3, 16)
        Me.TeltanorLabel7.Name = "TeltanorLabel7"
        Me.TeltanorLabel7.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel7.Size = New System.Drawing.Size(91, 19)
        Me.TeltanorLabel7.TabIndex = 3
        Me.TeltanorLabel7.Text = "FTE date range:"
        Me.TeltanorLabel7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel7.WillDrawBorder = True
        '
        'TeltanorLabel9
        '
        Me.TeltanorLabel9.AutoSize = True
        Me.TeltanorLabel9.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel9.BorderWidth = 1.3!
        Me.TeltanorLabel9.Location = New System.Drawing.Point(188, 17)
        Me.TeltanorLabel9.Name = "TeltanorLabel9"
        Me.TeltanorLabel9.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel9.Size = New System.Drawing.Size(10, 13)
        Me.TeltanorLabel9.TabIndex = 4
        Me.TeltanorLabel9.Text = "-"
        Me.TeltanorLabel9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel9.WillDrawBorder = True
        '
        'qdpFTEDateFrom
        '
        Me.qdpFTEDateFrom.AssociateLabel = Nothing
        Me.qdpFTEDateFrom.AssociateLabelAutoSize = False
        Me.qdpFTEDateFrom.AssociateLabelHighlightOnFocus = False
        Me.qdpFTEDateFrom.AssociateLabelPadding = 0
        Me.qdpFTEDateFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qdpFTEDateFrom.AssociateLabelText = Nothing
        Me.qdpFTEDateFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpFTEDateFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdpFTEDateFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.KLPrefix
        Me.qdpFTEDateFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.AmericanDate
        Me.qdpFTEDateFrom.Editable = True
        Me.qdpFTEDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpFTEDateFrom.HasAssociateLabel = False
        Me.qdpFTEDateFrom.Location = New System.Drawing.Point(95, 13)
        Me.qdpFTEDateFrom.Name = "qdpFTEDateFrom"
        Me.qdpFTEDateFrom.Size = New System.Drawing.Size(93, 20)
        Me.qdpFTEDateFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.ApplicationInput
        Me.qdpFTEDateFrom.TabIndex = 0
        Me.qdpFTEDateFrom.TabStop = False
        Me.qdpFTEDateFrom.Value = New Date(2011, 2, 10, 0, 0, 0, 0)
        '
        'qdpFTEDateTo
        '
        Me.qdpFTEDateTo.AssociateLabel = Nothing
        Me.qdpFTEDateTo.AssociateLabelAutoSize = False
        Me.qdpFTEDateTo.AssociateLabelHighlightOnFocus = False
        Me.qdpFTEDateTo.AssociateLabelPadding = 0
        Me.qdpFTEDateTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qdpFTEDateTo.AssociateLabelText = Nothing
        Me.qdpFTEDateTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpFTEDateTo.CustomFormat = "MM/dd/yyyy"
        Me.qdpFTEDateTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.KLPrefix
        Me.qdpFTEDateTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.AmericanDate
        Me.qdpFTEDateTo.Editable = True
        Me.qdpFTEDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpFTEDateTo.HasAssociateLabel = False
        Me.qdpFTEDateTo.Location = New System.Drawing.Point(204, 13)
        Me.qdpFTEDateTo.Name = "qdpFTEDateTo"
        Me.qdpFTEDateTo.Size = New System.Drawing.Size(93, 20)
        Me.qdpFTEDateTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.ApplicationInput
        Me.qdpFTEDateTo.TabIndex = 1
        Me.qdpFTEDateTo.TabStop = False
        Me.qdpFTEDateTo.Value = New Date(2011, 2, 10, 0, 0, 0, 0)
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Location = New System.Drawing.Point(1, 43)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.qgFTESummary)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.qgFTESummaryAD)
        Me.SplitContainer2.Size = New System.Drawing.Size(977, 263)
        Me.SplitContainer2.SplitterDistance = 142
        Me.SplitContainer2.TabIndex = 1
        '
        'qgFTESummary
        '
        Me.qgFTESummary.AllowAddNew = False
        Me.qgFTESummary.AllowUserToAddRows = False
        Me.qgFTESummary.AllowUserToDeleteRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgFTESummary.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.qgFTESummary.AutoTabInReadOnlyCell = False
        Me.qgFTESummary.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.qgFTESummary.ChangeCellOnRightClick = False
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgFTESummary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.qgFTESummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgFTESummary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSUM_EffectiveDate, Me.colSUM_Budgeted, Me.colSUM_Description, Me.colSUM_F, Me.colSUM_AuditID, Me.colSUM_AuditDate, Me.colSUM_AuditTime})
        Me.qgFTESummary.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TransactionGrid
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgFTESummary.DefaultCellStyle = DataGridViewCellStyle20
        Me.qgFTESummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.qgFTESummary.Editable = False
        Me.qgFTESummary.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgFTESummary.FileSaveLocation = Nothing
        Me.qgFTESummary.GlobalGLDSYSDistrict = Nothing
        Me.qgFTESummary.GridBold = False
        Me.qgFTESummary.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgFTESummary.GrowingCombo = False
        Me.qgFTESummary.HeaderBold = False
        Me.qgFTESummary.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgFTESummary.ImportBypassRowsWithDuplicateData = False
        Me.qgFTESummary.ImportColumns = 0
        Me.qgFTESummary.ImportMaximumRows = 10000
        Me.qgFTESummary.ImportProcessEveryAcctLine = False
        Me.qgFTESummary.InterceptTabs = True
        Me.qgFTESummary.JustCalculateNoOfPages = False
        Me.qgFTESummary.Location = New System.Drawing.Point(0, 0)
        Me.qgFTESummary.MultiSelect = False
        Me.qgFTESummary.Name = "qgFTESummary"
        Me.qgFTESummary.Persistence = False
        Me.qgFTESummary.PresetNewAccountClassColumnWithWildCards = False
        Me.qgFTESummary.ProcessBackTabKeyPressed = False
        Me.qgFTESummary.ReadOnly = True
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgFTESummary.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.qgFTESummary.RowHeight = 22
        Me.qgFTESummary.Size = New System.Drawing.Size(973, 138)
        Me.qgFTESummary.SmartCombo = False
        Me.qgFTESummary.StandardTab = True
        Me.qgFTESummary.TabIndex = 0
        Me.qgFTESummary.WordWrap = True
        '
        'colSUM_EffectiveDate
        '
        Me.colSUM_EffectiveDate.HeaderText = "Effective"
        Me.colSUM_EffectiveDate.Name = "colSUM_EffectiveDate"
        Me.colSUM_EffectiveDate.ReadOnly = True
        '
        'colSUM_Budgeted
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N4"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.colSUM_Budgeted.DefaultCellStyle = DataGridViewCellStyle22
        Me.colSUM_Budgeted.HeaderText = "Budgeted"
        Me.colSUM_Budgeted.Name = "colSUM_Budgeted"
        Me.colSUM_Budgeted.ReadOnly = True
        '
        'colSUM_Description
        '
        Me.colSUM_Description.HeaderText = "Description"
        Me.colSUM_Description.Name = "colSUM_Description"
        Me.colSUM_Description.ReadOnly = True
        Me.colSUM_Description.Width = 250
        '
        'colSUM_F
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colSUM_F.DefaultCellStyle = DataGridViewCellStyle7
        Me.colSUM_F.HeaderText = "F"
        Me.colSUM_F.Name = "colSUM_F"
        Me.colSUM_F.ReadOnly = True
        Me.colSUM_F.Width = 25
        '
        'colSUM_AuditID
        '
        Me.colSUM_AuditID.HeaderText = "Audit ID"
        Me.colSUM_AuditID.Name = "colSUM_AuditID"
        Me.colSUM_AuditID.ReadOnly = True
        Me.colSUM_AuditID.Width = 72
        '
        'colSUM_AuditDate
        '
        Me.colSUM_AuditDate.HeaderText = "Audit Date"
        Me.colSUM_AuditDate.Name = "colSUM_AuditDate"
        Me.colSUM_AuditDate.ReadOnly = True
        Me.colSUM_AuditDate.Width = 80
        '
        'colSUM_AuditTime
        '
        Me.colSUM_AuditTime.HeaderText = "Audit Time"
        Me.colSUM_AuditTime.Name = "colSUM_AuditTime"
        Me.colSUM_AuditTime.ReadOnly = True
        Me.colSUM_AuditTime.Width = 80
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.optActuals)
        Me.Panel1.Controls.Add(Me.optDeltas)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(73, 122)
        Me.Panel1.TabIndex = 0
        '
        'optActuals
        '
        Me.optActuals.AutoSize = True
        Me.optActuals.Checked = True
        Me.optActuals.Location = New System.Drawing.Point(6, 25)
        Me.optActuals.Name = "optActuals"
        Me.optActuals.Size = New System.Drawing.Size(60, 17)
        Me.optActuals.TabIndex = 0
        Me.optActuals.TabStop = True
        Me.optActuals.Text = "Actuals"
        Me.optActuals.UseVisualStyleBackColor = True
        '
        'optDeltas
        '
        Me.optDeltas.AutoSize = True
        Me.optDeltas.Location = New System.Drawing.Point(6, 46)
        Me.optDeltas.Name = "optDeltas"
        Me.optDeltas.Size = New System.Drawing.Size(55, 17)
        Me.optDeltas.TabIndex = 1
        Me.optDeltas.Text = "Deltas"
        Me.optDeltas.UseVisualStyleBackColor = True
        '
        'qgFTESummaryAD
        '
        Me.qgFTESummaryAD.AllowAddNew = False
        Me.qgFTESummaryAD.AllowUserToAddRows = False
        Me.qgFTESummaryAD.AllowUserToDeleteRows = False
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgFTESummaryAD.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle33
        Me.qgFTESummaryAD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.qgFTESummaryAD.AutoTabInReadOnlyCell = False
        Me.qgFTESummaryAD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.qgFTESummaryAD.ChangeCellOnRightClick = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgFTESummaryAD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.qgFTESummaryAD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgFTESummaryAD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSAD_Budgeted, Me.colSAD_Position_X, Me.colSAD_Released, Me.colSAD_Assigned_X, Me.colSAD_Assigned_X2, Me.colSAD_Available, Me.colSAD_Date})
        Me.qgFTESummaryAD.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TransactionGrid
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgFTESummaryAD.DefaultCellStyle = DataGridViewCellStyle6
        Me.qgFTESummaryAD.Editable = False
        Me.qgFTESummaryAD.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.qgFTESummaryAD.FileSaveLocation = Nothing
        Me.qgFTESummaryAD.GlobalGLDSYSDistrict = Nothing
        Me.qgFTESummaryAD.GridBold = False
        Me.qgFTESummaryAD.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgFTESummaryAD.GrowingCombo = False
        Me.qgFTESummaryAD.HeaderBold = False
        Me.qgFTESummaryAD.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgFTESummaryAD.ImportBypassRowsWithDuplicateData = False
        Me.qgFTESummaryAD.ImportColumns = 0
        Me.qgFTESummaryAD.ImportMaximumRows = 10000
        Me.qgFTESummaryAD.ImportProcessEveryAcctLine = False
        Me.qgFTESummaryAD.InterceptTabs = True
        Me.qgFTESummaryAD.JustCalculateNoOfPages = False
        Me.qgFTESummaryAD.Location = New System.Drawing.Point(73, 0)
        Me.qgFTESummaryAD.MultiSelect = False
        Me.qgFTESummaryAD.Name = "qgFTESummaryAD"
        Me.qgFTESummaryAD.Persistence = False
        Me.qgFTESummaryAD.PresetNewAccountClassColumnWithWildCards = False
        Me.qgFTESummaryAD.ProcessBackTabKeyPressed = False
        Me.qgFTESummaryAD.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgFTESummaryAD.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.qgFTESummaryAD.RowHeight = 22
        Me.qgFTESummaryAD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.qgFTESummaryAD.Size = New System.Drawing.Size(901, 113)
        Me.qgFTESummaryAD.SmartCombo = False
        Me.qgFTESummaryAD.StandardTab = True
        Me.qgFTESummaryAD.TabIndex = 1
        Me.qgFTESummaryAD.WordWrap = True
        '
        'colSAD_Budgeted
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSAD_Budgeted.DefaultCellStyle = DataGridViewCellStyle23
        Me.colSAD_Budgeted.HeaderText = "Budgeted"
        Me.colSAD_Budgeted.Name = "colSAD_Budgeted"
        Me.colSAD_Budgeted.ReadOnly = True
        Me.colSAD_Budgeted.Width = 110
        '
        'colSAD_Position_X
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSAD_Position_X.DefaultCellStyle = DataGridViewCellStyle24
        Me.colSAD_Position_X.HeaderText = "Position/X"
        Me.colSAD_Position_X.Name = "colSAD_Position_X"
        Me.colSAD_Position_X.ReadOnly = True
        Me.colSAD_Position_X.Width = 110
        '
        'colSAD_Released
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSAD_Released.DefaultCellStyle = DataGridViewCellStyle25
        Me.colSAD_Released.HeaderText = "Released"
        Me.colSAD_Released.Name = "colSAD_Released"
        Me.colSAD_Released.ReadOnly = True
        Me.colSAD_Released.Width = 110
        '
        'colSAD_Assigned_X
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSAD_Assigned_X.DefaultCellStyle = DataGridViewCellStyle26
        Me.colSAD_Assigned_X.HeaderText = "Assigned/X"
        Me.colSAD_Assigned_X.Name = "colSAD_Assigned_X"
        Me.colSAD_Assigned_X.ReadOnly = True
        Me.colSAD_Assigned_X.Width = 110
        '
        'colSAD_Assigned_X2
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSAD_Assigned_X2.DefaultCellStyle = DataGridViewCellStyle10
        Me.colSAD_Assigned_X2.HeaderText = "?"
        Me.colSAD_Assigned_X2.Name = "colSAD_Assigned_X2"
        Me.colSAD_Assigned_X2.ReadOnly = True
        Me.colSAD_Assigned_X2.Width = 110
        '
        'colSAD_Available
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSAD_Available.DefaultCellStyle = DataGridViewCellStyle11
        Me.colSAD_Available.HeaderText = "Available"
        Me.colSAD_Available.Name = "colSAD_Available"
        Me.colSAD_Available.ReadOnly = True
        Me.colSAD_Available.Width = 110
        '
        'colSAD_Date
        '
        Me.colSAD_Date.HeaderText = "Date"
        Me.colSAD_Date.Name = "colSAD_Date"
        Me.colSAD_Date.ReadOnly = True
        '
        'TeltanorLabel10
        '
        Me.TeltanorLabel10.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel10.BorderWidth = 1.3!
        Me.TeltanorLabel10.Location = New System.Drawing.Point(4, 32)
        Me.TeltanorLabel10.Name = "TeltanorLabel10"
        Me.TeltanorLabel10.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel10.Size = New System.Drawing.Size(82, 13)
        Me.TeltanorLabel10.TabIndex = 20
        Me.TeltanorLabel10.Text = "&Desc:"
        Me.TeltanorLabel10.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TeltanorLabel10.WillDrawBorder = True
        '
        'qtbDesc
        '
        Me.qtbDesc.AllowNegativeNumbers = False
        Me.qtbDesc.AssociateLabel = Nothing
        Me.qtbDesc.AssociateLabelAutoSize = False
        Me.qtbDesc.AssociateLabelHighlightOnFocus = False
        Me.qtbDesc.AssociateLabelPadding = 0
        Me.qtbDesc.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.KLCaptionNone
        Me.qtbDesc.AssociateLabelText = Nothing
        Me.qtbDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDesc.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDesc.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDesc.ChangeBackColorOnFocus = True
        Me.qtbDesc.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.Text
        Me.qtbDesc.Editable = True
        Me.qtbDesc.EnforceLowerCase = False
        Me.qtbDesc.EnforceNormalCase = False
        Me.qtbDesc.EnforceUpperCase = False
        Me.qtbDesc.Font = New System.Drawing.Font("Courier New", 10.0!)
        Me.qtbDesc.HasAssociateLabel = False
        Me.qtbDesc.Location = New System.Drawing.Point(88, 28)
        Me.qtbDesc.MaxLength = 50
        Me.qtbDesc.MoneyPrecision = 2
        Me.qtbDesc.Name = "qtbDesc"
        Me.qtbDesc.Size = New System.Drawing.Size(410, 23)
        Me.qtbDesc.TabIndex = 21
        '
        'qgSS
        '
        Me.qgSS.AllowAddNew = True
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qgSS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.qgSS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qgSS.AutoTabInReadOnlyCell = False
        Me.qgSS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.qgSS.ChangeCellOnRightClick = False
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgSS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.qgSS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.qgSS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSS_SalarySchedule, Me.colSS_SSName, Me.colSS_RangeBegin, Me.colSS_RangeEnd, Me.colSS_SeqNo})
        Me.qgSS.ColumnType = TELTANORSystem.GUI.Controls.TELTANORGridNET.GridColumnType.TransactionGrid
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgSS.DefaultCellStyle = DataGridViewCellStyle35
        Me.qgSS.Editable = False
        Me.qgSS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.qgSS.FileSaveLocation = Nothing
        Me.qgSS.GlobalGLDSYSDistrict = Nothing
        Me.qgSS.GridBold = False
        Me.qgSS.GridFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgSS.GrowingCombo = False
        Me.qgSS.HeaderBold = False
        Me.qgSS.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qgSS.ImportBypassRowsWithDuplicateData = False
        Me.qgSS.ImportColumns = 0
        Me.qgSS.ImportMaximumRows = 10000
        Me.qgSS.ImportProcessEveryAcctLine = False
        Me.qgSS.InterceptTabs = True
        Me.qgSS.JustCalculateNoOfPages = False
        Me.qgSS.Location = New System.Drawing.Point(10, 143)
        Me.qgSS.MultiSelect = False
        Me.qgSS.Name = "qgSS"
        Me.qgSS.Persistence = False
        Me.qgSS.PresetNewAccountClassColumnWithWildCards = False
        Me.qgSS.ProcessBackTabKeyPressed = False
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.qgSS.RowHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.qgSS.RowHeadersWidth = 55
        Me.qgSS.RowHeight = 22
        Me.qgSS.Size = New System.Drawing.Size(563, 89)
        Me.qgSS.SmartCombo = False
        Me.qgSS.TabIndex = 30
        Me.qgSS.WordWrap = True
        '
        'colSS_SalarySchedule
        '
        Me.colSS_SalarySchedule.HeaderText = "Salary Schedule"
        Me.colSS_SalarySchedule.Name = "colSS_SalarySchedule"
        Me.colSS_SalarySchedule.Width = 320
        '
        'colSS_SSName
        '
        Me.colSS_SSName.HeaderText = "SS Name"
        Me.colSS_SSName.Name = "colSS_SSName"
        Me.colSS_SSName.ReadOnly = True
        Me.colSS_SSName.Visible = False
        '
        'colSS_RangeBegin
        '
        Me.colSS_RangeBegin.HeaderText = "Range Begin"
        Me.colSS_RangeBegin.Name = "colSS_RangeBegin"
        Me.colSS_RangeBegin.Width = 80
        '
        'colSS_RangeEnd
        '
        Me.colSS_RangeEnd.HeaderText = "Range End"
        Me.colSS_RangeEnd.Name = "colSS_RangeEnd"
        Me.colSS_RangeEnd.Width = 80
        '
        'colSS_SeqNo
        '
        Me.colSS_SeqNo.HeaderText = "SeqNo"
        Me.colSS_SeqNo.Name = "colSS_SeqNo"
        Me.colSS_SeqNo.ReadOnly = True
        Me.colSS_SeqNo.Visible = False
        Me.colSS_SeqNo.Width = 50
        '
        'tvBC
        '
        Me.tvBC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvBC.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvBC.HideSelection = False
        Me.tvBC.Location = New System.Drawing.Point(548, 27)
        Me.tvBC.Name = "tvBC"
        Me.tvBC.Size = New System.Drawing.Size(409, 0)
        Me.tvBC.TabIndex = 18
        Me.tvBC.Visible = False
        '
        'TeltanorLabel3
        '
        Me.TeltanorLabel3.AutoSize = True
        Me.TeltanorLabel3.BorderColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.TeltanorLabel3.BorderWidth = 1.3!
        Me.TeltanorLabel3.Location = New System.Drawing.Point(703, 9)
        Me.TeltanorLabel3.Name = "TeltanorLabel3"
        Me.TeltanorLabel3.OnFocusForeColor = System.Drawing.Color.Blue
        Me.TeltanorLabel3.Size = New System.Drawing.Size(251, 13)
        Me.TeltanorLabel3.TabIndex = 16
        Me.TeltanorLabel3.Text = "Double-click or press <Enter> to inspect the control."
        Me.TeltanorLabel3.WillDrawBorder = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer3.Location = New System.Drawing.Point(9, 80)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer3.Panel1.Controls.Add(Me.qlFY)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbDesc)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TeltanorLabel1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.tvBC)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TeltanorLabel12)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qlDeleted)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TeltanorLabel2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qgSS)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TeltanorLabel11)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TeltanorLabel5)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qgBC)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbID)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qac1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TeltanorLabel10)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbResync)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qchkAllowFTEOverages)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbStatus)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbRFU6)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qlScheduleNotOnFile)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbRFU5)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qlAcPrompt)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbRFU4)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TeltanorLabel8)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbRFU3)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbFY)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbRFU2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TeltanorLabel13)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbControlType)
        Me.SplitContainer3.Panel1.Controls.Add(Me.TeltanorLabel3)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbRFU1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qtbFundProgram)
        Me.SplitContainer3.Panel1.Controls.Add(Me.qlAcHeading)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer3.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer3.Size = New System.Drawing.Size(995, 583)
        Me.SplitContainer3.SplitterDistance = 236
        Me.SplitContainer3.TabIndex = 38
        '
        'UcColumns1
        '
        Me.UcColumns1.Count = 6
        Me.UcColumns1.Location = New System.Drawing.Point(309, 10)
        Me.UcColumns1.MaximumSize = New System.Drawing.Size(311, 26)
        Me.UcColumns1.MinimumSize = New System.Drawing.Size(275, 26)
        Me.UcColumns1.Name = "UcColumns1"
        Me.UcColumns1.Size = New System.Drawing.Size(311, 26)
        Me.UcColumns1.TabIndex = 2
        '
        'colBCH_View
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.colBCH_View.DefaultCellStyle = DataGridViewCellStyle37
        Me.colBCH_View.HeaderText = "View"
        Me.colBCH_View.Name = "colBCH_View"
        Me.colBCH_View.ReadOnly = True
        Me.colBCH_View.Width = 39
        '
        'colBCH_Status
        '
        Me.colBCH_Status.HeaderText = "St"
        Me.colBCH_Status.Name = "colBCH_Status"
        Me.colBCH_Status.ReadOnly = True
        Me.colBCH_Status.ToolTipText = "Status"
        Me.colBCH_Status.Width = 21
        '
        'colBCH_FY
        '
        Me.colBCH_FY.HeaderText = "FY"
        Me.colBCH_FY.Name = "colBCH_FY"
        Me.colBCH_FY.ReadOnly = True
        Me.colBCH_FY.Width = 25
        '
        'colBCH_ID
        '
        Me.colBCH_ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colBCH_ID.HeaderText = "ID"
        Me.colBCH_ID.Name = "colBCH_ID"
        Me.colBCH_ID.ReadOnly = True
        Me.colBCH_ID.Width = 43
        '
        'colBCH_KeyField
        '
        Me.colBCH_KeyField.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colBCH_KeyField.HeaderText = "Key Field"
        Me.colBCH_KeyField.Name = "colBCH_KeyField"
        Me.colBCH_KeyField.ReadOnly = True
        Me.colBCH_KeyField.Width = 75
        '
        'colBCH_AcctClass
        '
        Me.colBCH_AcctClass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colBCH_AcctClass.HeaderText = "Account Class"
        Me.colBCH_AcctClass.Name = "colBCH_AcctClass"
        Me.colBCH_AcctClass.ReadOnly = True
        Me.colBCH_AcctClass.Visible = False
        '
        'colBCH_SSCode
        '
        Me.colBCH_SSCode.HeaderText = "SS"
        Me.colBCH_SSCode.Name = "colBCH_SSCode"
        Me.colBCH_SSCode.ReadOnly = True
        Me.colBCH_SSCode.ToolTipText = "Salary Schedule Code"
        Me.colBCH_SSCode.Width = 25
        '
        'colBCH_SSName
        '
        Me.colBCH_SSName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colBCH_SSName.HeaderText = "Ranges"
        Me.colBCH_SSName.Name = "colBCH_SSName"
        Me.colBCH_SSName.ReadOnly = True
        Me.colBCH_SSName.ToolTipText = "Salary Schedule Name"
        Me.colBCH_SSName.Width = 69
        '
        'frmPP0070BC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1016, 694)
        Me.Controls.Add(Me.SplitContainer3)
        Me.Controls.Add(tlStrpAc)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPP0070BC"
        Me.Text = "PP0070BC"
        tlStrpAc.ResumeLayout(False)
        tlStrpAc.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.qgEffective, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qgHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qgBC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_BCHGrid.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpTransactions.ResumeLayout(False)
        Me.tpTransactions.PerformLayout()
        Me.tpFTESummary.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.qgFTESummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.qgFTESummaryAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.qgSS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
