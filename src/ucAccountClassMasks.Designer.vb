<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAccountClassMasks
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.qlDesc = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qac1 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qac2 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qac3 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qac4 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qac5 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qac6 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qac7 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qac8 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qac9 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.qac10 = New TELTANORSystem.GUI.Controls.TELTANORAccountClass()
        Me.SuspendLayout()
        '
        'qlDesc
        '
        Me.qlDesc.AutoSize = True
        Me.qlDesc.BorderColor = System.Drawing.Color.Blue
        Me.qlDesc.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDesc.BorderWidth = 1.3!
        Me.qlDesc.Location = New System.Drawing.Point(0, 0)
        Me.qlDesc.Name = "qlDesc"
        Me.qlDesc.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDesc.Size = New System.Drawing.Size(107, 13)
        Me.qlDesc.TabIndex = 1
        Me.qlDesc.Text = "Account Class Mask:"
        Me.qlDesc.WillDrawBorder = True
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
        Me.qac1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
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
        Me.qac1.Location = New System.Drawing.Point(0, 42)
        Me.qac1.Name = "qac1"
        Me.qac1.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac1.PseudoMode = False
        Me.qac1.SelLength = 0
        Me.qac1.SelStart = 0
        Me.qac1.Size = New System.Drawing.Size(385, 22)
        Me.qac1.TabIndex = 2
        '
        'qac2
        '
        Me.qac2.AcctTitle = "Set Fields"
        Me.qac2.AllowDropList = False
        Me.qac2.AllowLookUp = False
        Me.qac2.AllowPseudo = False
        Me.qac2.AllowQuestionMark = True
        Me.qac2.AllowQuestionMarksHistory = False
        Me.qac2.AssociateLabelAutoSize = False
        Me.qac2.AssociateLabelHighlightOnFocus = True
        Me.qac2.AssociateLabelPadding = 5
        Me.qac2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.qac2.AssociateLabelText = "Set Fields"
        Me.qac2.BackColor = System.Drawing.Color.White
        Me.qac2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac2.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac2.ChangeBackColorOnFocus = True
        Me.qac2.ClipText = ""
        Me.qac2.DataName = "Account"
        Me.qac2.Editable = True
        Me.qac2.FldCount = 0
        Me.qac2.FldPresetAllFields = ""
        Me.qac2.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qac2.FormattedText = ""
        Me.qac2.FormattingEnabled = True
        Me.qac2.GrowOnGotFocus = False
        Me.qac2.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac2.HasAssociateLabel = False
        Me.qac2.IsMasterFile = False
        Me.qac2.Location = New System.Drawing.Point(0, 64)
        Me.qac2.Name = "qac2"
        Me.qac2.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac2.PseudoMode = False
        Me.qac2.SelLength = 0
        Me.qac2.SelStart = 0
        Me.qac2.Size = New System.Drawing.Size(385, 22)
        Me.qac2.TabIndex = 3
        '
        'qac3
        '
        Me.qac3.AcctTitle = "Set Fields"
        Me.qac3.AllowDropList = False
        Me.qac3.AllowLookUp = False
        Me.qac3.AllowPseudo = False
        Me.qac3.AllowQuestionMark = True
        Me.qac3.AllowQuestionMarksHistory = False
        Me.qac3.AssociateLabelAutoSize = False
        Me.qac3.AssociateLabelHighlightOnFocus = True
        Me.qac3.AssociateLabelPadding = 5
        Me.qac3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.qac3.AssociateLabelText = "Set Fields"
        Me.qac3.BackColor = System.Drawing.Color.White
        Me.qac3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac3.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac3.ChangeBackColorOnFocus = True
        Me.qac3.ClipText = ""
        Me.qac3.DataName = "Account"
        Me.qac3.Editable = True
        Me.qac3.FldCount = 0
        Me.qac3.FldPresetAllFields = ""
        Me.qac3.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qac3.FormattedText = ""
        Me.qac3.FormattingEnabled = True
        Me.qac3.GrowOnGotFocus = False
        Me.qac3.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac3.HasAssociateLabel = False
        Me.qac3.IsMasterFile = False
        Me.qac3.Location = New System.Drawing.Point(0, 86)
        Me.qac3.Name = "qac3"
        Me.qac3.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac3.PseudoMode = False
        Me.qac3.SelLength = 0
        Me.qac3.SelStart = 0
        Me.qac3.Size = New System.Drawing.Size(385, 22)
        Me.qac3.TabIndex = 4
        '
        'qac4
        '
        Me.qac4.AcctTitle = "Set Fields"
        Me.qac4.AllowDropList = False
        Me.qac4.AllowLookUp = False
        Me.qac4.AllowPseudo = False
        Me.qac4.AllowQuestionMark = True
        Me.qac4.AllowQuestionMarksHistory = False
        Me.qac4.AssociateLabelAutoSize = False
        Me.qac4.AssociateLabelHighlightOnFocus = True
        Me.qac4.AssociateLabelPadding = 5
        Me.qac4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.qac4.AssociateLabelText = "Set Fields"
        Me.qac4.BackColor = System.Drawing.Color.White
        Me.qac4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac4.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac4.ChangeBackColorOnFocus = True
        Me.qac4.ClipText = ""
        Me.qac4.DataName = "Account"
        Me.qac4.Editable = True
        Me.qac4.FldCount = 0
        Me.qac4.FldPresetAllFields = ""
        Me.qac4.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qac4.FormattedText = ""
        Me.qac4.FormattingEnabled = True
        Me.qac4.GrowOnGotFocus = False
        Me.qac4.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac4.HasAssociateLabel = False
        Me.qac4.IsMasterFile = False
        Me.qac4.Location = New System.Drawing.Point(0, 108)
        Me.qac4.Name = "qac4"
        Me.qac4.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac4.PseudoMode = False
        Me.qac4.SelLength = 0
        Me.qac4.SelStart = 0
        Me.qac4.Size = New System.Drawing.Size(385, 22)
        Me.qac4.TabIndex = 5
        '
        'qac5
        '
        Me.qac5.AcctTitle = "Set Fields"
        Me.qac5.AllowDropList = False
        Me.qac5.AllowLookUp = False
        Me.qac5.AllowPseudo = False
        Me.qac5.AllowQuestionMark = True
        Me.qac5.AllowQuestionMarksHistory = False
        Me.qac5.AssociateLabelAutoSize = False
        Me.qac5.AssociateLabelHighlightOnFocus = True
        Me.qac5.AssociateLabelPadding = 5
        Me.qac5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.qac5.AssociateLabelText = "Set Fields"
        Me.qac5.BackColor = System.Drawing.Color.White
        Me.qac5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac5.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac5.ChangeBackColorOnFocus = True
        Me.qac5.ClipText = ""
        Me.qac5.DataName = "Account"
        Me.qac5.Editable = True
        Me.qac5.FldCount = 0
        Me.qac5.FldPresetAllFields = ""
        Me.qac5.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qac5.FormattedText = ""
        Me.qac5.FormattingEnabled = True
        Me.qac5.GrowOnGotFocus = False
        Me.qac5.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac5.HasAssociateLabel = False
        Me.qac5.IsMasterFile = False
        Me.qac5.Location = New System.Drawing.Point(0, 130)
        Me.qac5.Name = "qac5"
        Me.qac5.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac5.PseudoMode = False
        Me.qac5.SelLength = 0
        Me.qac5.SelStart = 0
        Me.qac5.Size = New System.Drawing.Size(385, 22)
        Me.qac5.TabIndex = 6
        '
        'qac6
        '
        Me.qac6.AcctTitle = "Set Fields"
        Me.qac6.AllowDropList = False
        Me.qac6.AllowLookUp = False
        Me.qac6.AllowPseudo = False
        Me.qac6.AllowQuestionMark = True
        Me.qac6.AllowQuestionMarksHistory = False
        Me.qac6.AssociateLabelAutoSize = False
        Me.qac6.AssociateLabelHighlightOnFocus = True
        Me.qac6.AssociateLabelPadding = 5
        Me.qac6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.qac6.AssociateLabelText = "Set Fields"
        Me.qac6.BackColor = System.Drawing.Color.White
        Me.qac6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac6.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac6.ChangeBackColorOnFocus = True
        Me.qac6.ClipText = ""
        Me.qac6.DataName = "Account"
        Me.qac6.Editable = True
        Me.qac6.FldCount = 0
        Me.qac6.FldPresetAllFields = ""
        Me.qac6.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qac6.FormattedText = ""
        Me.qac6.FormattingEnabled = True
        Me.qac6.GrowOnGotFocus = False
        Me.qac6.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac6.HasAssociateLabel = False
        Me.qac6.IsMasterFile = False
        Me.qac6.Location = New System.Drawing.Point(0, 152)
        Me.qac6.Name = "qac6"
        Me.qac6.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac6.PseudoMode = False
        Me.qac6.SelLength = 0
        Me.qac6.SelStart = 0
        Me.qac6.Size = New System.Drawing.Size(385, 22)
        Me.qac6.TabIndex = 7
        '
        'qac7
        '
        Me.qac7.AcctTitle = "Set Fields"
        Me.qac7.AllowDropList = False
        Me.qac7.AllowLookUp = False
        Me.qac7.AllowPseudo = False
        Me.qac7.AllowQuestionMark = True
        Me.qac7.AllowQuestionMarksHistory = False
        Me.qac7.AssociateLabelAutoSize = False
        Me.qac7.AssociateLabelHighlightOnFocus = True
        Me.qac7.AssociateLabelPadding = 5
        Me.qac7.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.qac7.AssociateLabelText = "Set Fields"
        Me.qac7.BackColor = System.Drawing.Color.White
        Me.qac7.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac7.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac7.ChangeBackColorOnFocus = True
        Me.qac7.ClipText = ""
        Me.qac7.DataName = "Account"
        Me.qac7.Editable = True
        Me.qac7.FldCount = 0
        Me.qac7.FldPresetAllFields = ""
        Me.qac7.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qac7.FormattedText = ""
        Me.qac7.FormattingEnabled = True
        Me.qac7.GrowOnGotFocus = False
        Me.qac7.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac7.HasAssociateLabel = False
        Me.qac7.IsMasterFile = False
        Me.qac7.Location = New System.Drawing.Point(0, 174)
        Me.qac7.Name = "qac7"
        Me.qac7.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac7.PseudoMode = False
        Me.qac7.SelLength = 0
        Me.qac7.SelStart = 0
        Me.qac7.Size = New System.Drawing.Size(385, 22)
        Me.qac7.TabIndex = 8
        '
        'qac8
        '
        Me.qac8.AcctTitle = "Set Fields"
        Me.qac8.AllowDropList = False
        Me.qac8.AllowLookUp = False
        Me.qac8.AllowPseudo = False
        Me.qac8.AllowQuestionMark = True
        Me.qac8.AllowQuestionMarksHistory = False
        Me.qac8.AssociateLabelAutoSize = False
        Me.qac8.AssociateLabelHighlightOnFocus = True
        Me.qac8.AssociateLabelPadding = 5
        Me.qac8.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.qac8.AssociateLabelText = "Set Fields"
        Me.qac8.BackColor = System.Drawing.Color.White
        Me.qac8.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac8.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac8.ChangeBackColorOnFocus = True
        Me.qac8.ClipText = ""
        Me.qac8.DataName = "Account"
        Me.qac8.Editable = True
        Me.qac8.FldCount = 0
        Me.qac8.FldPresetAllFields = ""
        Me.qac8.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qac8.FormattedText = ""
        Me.qac8.FormattingEnabled = True
        Me.qac8.GrowOnGotFocus = False
        Me.qac8.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac8.HasAssociateLabel = False
        Me.qac8.IsMasterFile = False
        Me.qac8.Location = New System.Drawing.Point(0, 196)
        Me.qac8.Name = "qac8"
        Me.qac8.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac8.PseudoMode = False
        Me.qac8.SelLength = 0
        Me.qac8.SelStart = 0
        Me.qac8.Size = New System.Drawing.Size(385, 22)
        Me.qac8.TabIndex = 9
        '
        'qac9
        '
        Me.qac9.AcctTitle = "Set Fields"
        Me.qac9.AllowDropList = False
        Me.qac9.AllowLookUp = False
        Me.qac9.AllowPseudo = False
        Me.qac9.AllowQuestionMark = True
        Me.qac9.AllowQuestionMarksHistory = False
        Me.qac9.AssociateLabelAutoSize = False
        Me.qac9.AssociateLabelHighlightOnFocus = True
        Me.qac9.AssociateLabelPadding = 5
        Me.qac9.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.qac9.AssociateLabelText = "Set Fields"
        Me.qac9.BackColor = System.Drawing.Color.White
        Me.qac9.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac9.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac9.ChangeBackColorOnFocus = True
        Me.qac9.ClipText = ""
        Me.qac9.DataName = "Account"
        Me.qac9.Editable = True
        Me.qac9.FldCount = 0
        Me.qac9.FldPresetAllFields = ""
        Me.qac9.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qac9.FormattedText = ""
        Me.qac9.FormattingEnabled = True
        Me.qac9.GrowOnGotFocus = False
        Me.qac9.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac9.HasAssociateLabel = False
        Me.qac9.IsMasterFile = False
        Me.qac9.Location = New System.Drawing.Point(0, 218)
        Me.qac9.Name = "qac9"
        Me.qac9.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac9.PseudoMode = False
        Me.qac9.SelLength = 0
        Me.qac9.SelStart = 0
        Me.qac9.Size = New System.Drawing.Size(385, 22)
        Me.qac9.TabIndex = 10
        '
        'qac10
        '
        Me.qac10.AcctTitle = "Set Fields"
        Me.qac10.AllowDropList = False
        Me.qac10.AllowLookUp = False
        Me.qac10.AllowPseudo = False
        Me.qac10.AllowQuestionMark = True
        Me.qac10.AllowQuestionMarksHistory = False
        Me.qac10.AssociateLabelAutoSize = False
        Me.qac10.AssociateLabelHighlightOnFocus = True
        Me.qac10.AssociateLabelPadding = 5
        Me.qac10.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        Me.qac10.AssociateLabelText = "Set Fields"
        Me.qac10.BackColor = System.Drawing.Color.White
        Me.qac10.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qac10.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qac10.ChangeBackColorOnFocus = True
        Me.qac10.ClipText = ""
        Me.qac10.DataName = "Account"
        Me.qac10.Editable = True
        Me.qac10.FldCount = 0
        Me.qac10.FldPresetAllFields = ""
        Me.qac10.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.qac10.FormattedText = ""
        Me.qac10.FormattingEnabled = True
        Me.qac10.GrowOnGotFocus = False
        Me.qac10.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qac10.HasAssociateLabel = False
        Me.qac10.IsMasterFile = False
        Me.qac10.Location = New System.Drawing.Point(0, 240)
        Me.qac10.Name = "qac10"
        Me.qac10.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        Me.qac10.PseudoMode = False
        Me.qac10.SelLength = 0
        Me.qac10.SelStart = 0
        Me.qac10.Size = New System.Drawing.Size(385, 22)
        Me.qac10.TabIndex = 11
        '
        'ucAccountClassMasks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.qlDesc)
        Me.Controls.Add(Me.qac1)
        Me.Controls.Add(Me.qac2)
        Me.Controls.Add(Me.qac3)
        Me.Controls.Add(Me.qac4)
        Me.Controls.Add(Me.qac5)
        Me.Controls.Add(Me.qac6)
        Me.Controls.Add(Me.qac7)
        Me.Controls.Add(Me.qac8)
        Me.Controls.Add(Me.qac9)
        Me.Controls.Add(Me.qac10)
        Me.Name = "ucAccountClassMasks"
        Me.Size = New System.Drawing.Size(385, 262)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents qlDesc As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qac1 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qac2 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qac3 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qac4 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qac5 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qac6 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qac7 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qac8 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qac9 As TELTANORSystem.GUI.Controls.TELTANORAccountClass
    Friend WithEvents qac10 As TELTANORSystem.GUI.Controls.TELTANORAccountClass

End Class
