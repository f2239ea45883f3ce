<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ucPP0704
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
        Me.grpGroupBox = New System.Windows.Forms.GroupBox
        Me.qlReportTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtxtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qlFY = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qtbFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.qdpFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.qdpTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
        Me.UcAccountClassMasks1 = New MibeNor.ucAccountClassMasks
        Me.qlFrom = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlTo = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qlSortOption = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbSortOption = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qlDescriptionSelect = New TELTANORSystem.GUI.Controls.TELTANORLabel
        Me.qcbDescriptionSelect = New TELTANORSystem.GUI.Controls.TELTANORComboBox
        Me.qtbDescription = New TELTANORSystem.GUI.Controls.TELTANORTextBox
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qlReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qtxtReportTitle)
        Me.grpGroupBox.Controls.Add(Me.qlFY)
        Me.grpGroupBox.Controls.Add(Me.qtbFY)
        Me.grpGroupBox.Controls.Add(Me.qdpFrom)
        Me.grpGroupBox.Controls.Add(Me.qdpTo)
        Me.grpGroupBox.Controls.Add(Me.UcAccountClassMasks1)
        Me.grpGroupBox.Controls.Add(Me.qlFrom)
        Me.grpGroupBox.Controls.Add(Me.qlTo)
        Me.grpGroupBox.Controls.Add(Me.qlSortOption)
        Me.grpGroupBox.Controls.Add(Me.qcbSortOption)
        Me.grpGroupBox.Controls.Add(Me.qlDescriptionSelect)
        Me.grpGroupBox.Controls.Add(Me.qcbDescriptionSelect)
        Me.grpGroupBox.Controls.Add(Me.qtbDescription)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(533, 473)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qlReportTitle
        '
        Me.qlReportTitle.BorderColor = System.Drawing.Color.Blue
        Me.qlReportTitle.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlReportTitle.BorderWidth = 1.3!
        Me.qlReportTitle.Location = New System.Drawing.Point(5, 23)
        Me.qlReportTitle.Name = "qlReportTitle"
        Me.qlReportTitle.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlReportTitle.Size = New System.Drawing.Size(128, 13)
        Me.qlReportTitle.TabIndex = 1
        Me.qlReportTitle.Text = "Report Title:"
        Me.qlReportTitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlReportTitle.WillDrawBorder = True
        '
        'qtxtReportTitle
        '
        Me.qtxtReportTitle.AllowNegativeNumbers = False
        Me.qtxtReportTitle.AssociateLabel = Nothing
        Me.qtxtReportTitle.AssociateLabelAutoSize = False
        Me.qtxtReportTitle.AssociateLabelHighlightOnFocus = False
        Me.qtxtReportTitle.AssociateLabelPadding = 0
        Me.qtxtReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CpCenter
        Me.qtxtReportTitle.AssociateLabelText = Nothing
        Me.qtxtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtReportTitle.ChangeBackColorOnFocus = True
        Me.qtxtReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.cpAlphaNumericMix
        Me.qtxtReportTitle.Editable = True
        Me.qtxtReportTitle.EnforceLowerCase = False
        Me.qtxtReportTitle.EnforceNormalCase = False
        Me.qtxtReportTitle.EnforceUpperCase = False
        Me.qtxtReportTitle.HasAssociateLabel = False
        Me.qtxtReportTitle.Location = New System.Drawing.Point(135, 20)
        Me.qtxtReportTitle.MaxLength = 30
        Me.qtxtReportTitle.MoneyPrecision = 2
        Me.qtxtReportTitle.Name = "qtxtReportTitle"
        Me.qtxtReportTitle.Size = New System.Drawing.Size(240, 20)
        Me.qtxtReportTitle.TabIndex = 2
        '
        'qlFY
        '
        Me.qlFY.BorderColor = System.Drawing.Color.Blue
        Me.qlFY.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlFY.BorderWidth = 1.3!
        Me.qlFY.Location = New System.Drawing.Point(5, 58)
        Me.qlFY.Name = "qlFY"
        Me.qlFY.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlFY.Size = New System.Drawing.Size(128, 13)
        Me.qlFY.TabIndex = 3
        Me.qlFY.Text = "FY:"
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
        Me.qtbFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CpCenter
        Me.qtbFY.AssociateLabelText = Nothing
        Me.qtbFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFY.ChangeBackColorOnFocus = True
        Me.qtbFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.cpAlphaNumericMix
        Me.qtbFY.Editable = True
        Me.qtbFY.EnforceLowerCase = False
        Me.qtbFY.EnforceNormalCase = False
        Me.qtbFY.EnforceUpperCase = False
        Me.qtbFY.HasAssociateLabel = False
        Me.qtbFY.Location = New System.Drawing.Point(135, 55)
        Me.qtbFY.MaxLength = 30
        Me.qtbFY.MoneyPrecision = 2
        Me.qtbFY.Name = "qtbFY"
        Me.qtbFY.Size = New System.Drawing.Size(25, 20)
        Me.qtbFY.TabIndex = 4
        Me.qtbFY.Tag = "R"
        '
        'qdpFrom
        '
        Me.qdpFrom.AssociateLabel = Nothing
        Me.qdpFrom.AssociateLabelAutoSize = False
        Me.qdpFrom.AssociateLabelHighlightOnFocus = False
        Me.qdpFrom.AssociateLabelPadding = 0
        Me.qdpFrom.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CpCenter
        Me.qdpFrom.AssociateLabelText = Nothing
        Me.qdpFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdpFrom.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ecZeroDate
        Me.qdpFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.SrMMddyyyy
        Me.qdpFrom.Editable = True
        Me.qdpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpFrom.HasAssociateLabel = False
        Me.qdpFrom.Location = New System.Drawing.Point(135, 90)
        Me.qdpFrom.Name = "qdpFrom"
        Me.qdpFrom.Size = New System.Drawing.Size(90, 20)
        Me.qdpFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Numeric
        Me.qdpFrom.TabIndex = 5
        Me.qdpFrom.TabStop = False
        Me.qdpFrom.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'qdpTo
        '
        Me.qdpTo.AssociateLabel = Nothing
        Me.qdpTo.AssociateLabelAutoSize = False
        Me.qdpTo.AssociateLabelHighlightOnFocus = False
        Me.qdpTo.AssociateLabelPadding = 0
        Me.qdpTo.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CpCenter
        Me.qdpTo.AssociateLabelText = Nothing
        Me.qdpTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpTo.CustomFormat = "MM/dd/yyyy"
        Me.qdpTo.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.ecZeroDate
        Me.qdpTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.SrMMddyyyy
        Me.qdpTo.Editable = True
        Me.qdpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpTo.HasAssociateLabel = False
        Me.qdpTo.Location = New System.Drawing.Point(245, 90)
        Me.qdpTo.Name = "qdpTo"
        Me.qdpTo.Size = New System.Drawing.Size(90, 20)
        Me.qdpTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Numeric
        Me.qdpTo.TabIndex = 6
        Me.qdpTo.TabStop = False
        Me.qdpTo.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        '
        'UcAccountClassMasks1
        '
        Me.UcAccountClassMasks1.ColumnCount = MibeNor.ucAccountClassMasks.eColumnCount.one
        Me.UcAccountClassMasks1.Location = New System.Drawing.Point(135, 194)
        Me.UcAccountClassMasks1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.UcAccountClassMasks1.Name = "UcAccountClassMasks1"
        Me.UcAccountClassMasks1.Size = New System.Drawing.Size(385, 262)
        Me.UcAccountClassMasks1.TabIndex = 27
        '
        'qlFrom
        '
        Me.qlFrom.BorderColor = System.Drawing.Color.Blue
        Me.qlFrom.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlFrom.BorderWidth = 1.3!
        Me.qlFrom.Location = New System.Drawing.Point(5, 93)
        Me.qlFrom.Name = "qlFrom"
        Me.qlFrom.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlFrom.Size = New System.Drawing.Size(128, 13)
        Me.qlFrom.TabIndex = 7
        Me.qlFrom.Text = "Transaction Date From:"
        Me.qlFrom.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlFrom.WillDrawBorder = True
        '
        'qlTo
        '
        Me.qlTo.BorderColor = System.Drawing.Color.Blue
        Me.qlTo.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlTo.BorderWidth = 1.3!
        Me.qlTo.Location = New System.Drawing.Point(225, 93)
        Me.qlTo.Name = "qlTo"
        Me.qlTo.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlTo.Size = New System.Drawing.Size(20, 13)
        Me.qlTo.TabIndex = 8
        Me.qlTo.Text = "To"
        Me.qlTo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlTo.WillDrawBorder = True
        '
        'qlSortOption
        '
        Me.qlSortOption.BorderColor = System.Drawing.Color.Blue
        Me.qlSortOption.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSortOption.BorderWidth = 1.3!
        Me.qlSortOption.Location = New System.Drawing.Point(5, 128)
        Me.qlSortOption.Name = "qlSortOption"
        Me.qlSortOption.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSortOption.Size = New System.Drawing.Size(128, 13)
        Me.qlSortOption.TabIndex = 9
        Me.qlSortOption.Text = "Sort Option:"
        Me.qlSortOption.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlSortOption.WillDrawBorder = True
        '
        'qcbSortOption
        '
        Me.qcbSortOption.AssociateLabel = Nothing
        Me.qcbSortOption.AssociateLabelAutoSize = False
        Me.qcbSortOption.AssociateLabelHighlightOnFocus = False
        Me.qcbSortOption.AssociateLabelPadding = 0
        Me.qcbSortOption.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CpCenter
        Me.qcbSortOption.AssociateLabelText = Nothing
        Me.qcbSortOption.BackColor = System.Drawing.Color.White
        Me.qcbSortOption.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbSortOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbSortOption.Editable = True
        Me.qcbSortOption.FormattingEnabled = True
        Me.qcbSortOption.GrowOnGotFocus = False
        Me.qcbSortOption.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbSortOption.HasAssociateLabel = False
        Me.qcbSortOption.IsMasterFile = False
        Me.qcbSortOption.Items.AddRange(New Object() {"1 - Control ID", "2 - Acct", "3 - Sched/Acct"})
        Me.qcbSortOption.Location = New System.Drawing.Point(135, 125)
        Me.qcbSortOption.Name = "qcbSortOption"
        Me.qcbSortOption.Size = New System.Drawing.Size(130, 21)
        Me.qcbSortOption.TabIndex = 10
        Me.qcbSortOption.Tag = "R"
        '
        'qlDescriptionSelect
        '
        Me.qlDescriptionSelect.BorderColor = System.Drawing.Color.Blue
        Me.qlDescriptionSelect.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlDescriptionSelect.BorderWidth = 1.3!
        Me.qlDescriptionSelect.Location = New System.Drawing.Point(5, 163)
        Me.qlDescriptionSelect.Name = "qlDescriptionSelect"
        Me.qlDescriptionSelect.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlDescriptionSelect.Size = New System.Drawing.Size(128, 13)
        Me.qlDescriptionSelect.TabIndex = 11
        Me.qlDescriptionSelect.Text = "Description Select:"
        Me.qlDescriptionSelect.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlDescriptionSelect.WillDrawBorder = True
        '
        'qcbDescriptionSelect
        '
        Me.qcbDescriptionSelect.AssociateLabel = Nothing
        Me.qcbDescriptionSelect.AssociateLabelAutoSize = False
        Me.qcbDescriptionSelect.AssociateLabelHighlightOnFocus = False
        Me.qcbDescriptionSelect.AssociateLabelPadding = 0
        Me.qcbDescriptionSelect.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CpCenter
        Me.qcbDescriptionSelect.AssociateLabelText = Nothing
        Me.qcbDescriptionSelect.BackColor = System.Drawing.Color.White
        Me.qcbDescriptionSelect.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbDescriptionSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbDescriptionSelect.Editable = True
        Me.qcbDescriptionSelect.FormattingEnabled = True
        Me.qcbDescriptionSelect.GrowOnGotFocus = False
        Me.qcbDescriptionSelect.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.None
        Me.qcbDescriptionSelect.HasAssociateLabel = False
        Me.qcbDescriptionSelect.IsMasterFile = False
        Me.qcbDescriptionSelect.Items.AddRange(New Object() {" ", "= - Equal", "S - Subset", "@ - Generic", "M - Mask"})
        Me.qcbDescriptionSelect.Location = New System.Drawing.Point(135, 160)
        Me.qcbDescriptionSelect.Name = "qcbDescriptionSelect"
        Me.qcbDescriptionSelect.Size = New System.Drawing.Size(130, 21)
        Me.qcbDescriptionSelect.TabIndex = 12
        Me.qcbDescriptionSelect.Tag = "R"
        '
        'qtbDescription
        '
        Me.qtbDescription.AllowNegativeNumbers = False
        Me.qtbDescription.AssociateLabel = Nothing
        Me.qtbDescription.AssociateLabelAutoSize = False
        Me.qtbDescription.AssociateLabelHighlightOnFocus = False
        Me.qtbDescription.AssociateLabelPadding = 0
        Me.qtbDescription.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.CpCenter
        Me.qtbDescription.AssociateLabelText = Nothing
        Me.qtbDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDescription.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbDescription.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbDescription.ChangeBackColorOnFocus = True
        Me.qtbDescription.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.cpAlphaNumericMix
        Me.qtbDescription.Editable = True
        Me.qtbDescription.EnforceLowerCase = False
        Me.qtbDescription.EnforceNormalCase = False
        Me.qtbDescription.EnforceUpperCase = False
        Me.qtbDescription.HasAssociateLabel = False
        Me.qtbDescription.Location = New System.Drawing.Point(271, 160)
        Me.qtbDescription.MaxLength = 30
        Me.qtbDescription.MoneyPrecision = 2
        Me.qtbDescription.Name = "qtbDescription"
        Me.qtbDescription.Size = New System.Drawing.Size(240, 20)
        Me.qtbDescription.TabIndex = 13
        '
        'ucPP0704
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucPP0704"
        Me.Size = New System.Drawing.Size(561, 501)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qlReportTitle As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlFY As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qdpFrom As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qdpTo As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qlFrom As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlTo As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlSortOption As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbSortOption As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qtbDescription As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlDescriptionSelect As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbDescriptionSelect As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents UcAccountClassMasks1 As MibeNor.ucAccountClassMasks

End Class
