<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPP0708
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
        Me.grpGroupBox = New System.Windows.Forms.GroupBox()
        Me.qlReportTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtxtReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.UcColumns1 = New MibeNor.ucColumns()
        Me.qlFY = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qchkOverdrawn = New TELTANORSystem.GUI.Controls.TELTANORCheckBox()
        Me.UcAccountClassMasks1 = New MibeNor.ucAccountClassMasks()
        Me.qdpFrom = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qdpTo = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        Me.qlFrom = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlTo = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qlSortOption = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbSortOption = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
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
        Me.grpGroupBox.Controls.Add(Me.UcColumns1)
        Me.grpGroupBox.Controls.Add(Me.qlFY)
        Me.grpGroupBox.Controls.Add(Me.qtbFY)
        Me.grpGroupBox.Controls.Add(Me.qchkOverdrawn)
        Me.grpGroupBox.Controls.Add(Me.UcAccountClassMasks1)
        Me.grpGroupBox.Controls.Add(Me.qdpFrom)
        Me.grpGroupBox.Controls.Add(Me.qdpTo)
        Me.grpGroupBox.Controls.Add(Me.qlFrom)
        Me.grpGroupBox.Controls.Add(Me.qlTo)
        Me.grpGroupBox.Controls.Add(Me.qlSortOption)
        Me.grpGroupBox.Controls.Add(Me.qcbSortOption)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(533, 505)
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
        Me.qtxtReportTitle.AssociateLabelPosition = Nothing
        Me.qtxtReportTitle.AssociateLabelText = Nothing
        Me.qtxtReportTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportTitle.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtxtReportTitle.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtxtReportTitle.ChangeBackColorOnFocus = True
        Me.qtxtReportTitle.ContentSpec = Nothing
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
        'UcColumns1
        '
        Me.UcColumns1.Location = New System.Drawing.Point(55, 192)
        Me.UcColumns1.MaximumSize = New System.Drawing.Size(275, 26)
        Me.UcColumns1.MinimumSize = New System.Drawing.Size(275, 26)
        Me.UcColumns1.Name = "UcColumns1"
        Me.UcColumns1.Size = New System.Drawing.Size(275, 26)
        Me.UcColumns1.TabIndex = 25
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
        Me.qtbFY.AssociateLabelPosition = Nothing
        Me.qtbFY.AssociateLabelText = Nothing
        Me.qtbFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFY.ChangeBackColorOnFocus = True
        Me.qtbFY.ContentSpec = Nothing
        Me.qtbFY.Editable = True
        Me.qtbFY.EnforceLowerCase = False
        Me.qtbFY.EnforceNormalCase = False
        Me.qtbFY.EnforceUpperCase = False
        Me.qtbFY.HasAssociateLabel = False
        Me.qtbFY.Location = New System.Drawing.Point(135, 55)
        Me.qtbFY.MaxLength = 2
        Me.qtbFY.MoneyPrecision = 2
        Me.qtbFY.Name = "qtbFY"
        Me.qtbFY.Size = New System.Drawing.Size(25, 20)
        Me.qtbFY.TabIndex = 4
        Me.qtbFY.Tag = "R"
        '
        'qchkOverdrawn
        '
        Me.qchkOverdrawn.AutoSize = True
        Me.qchkOverdrawn.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.qchkOverdrawn.Editable = True
        Me.qchkOverdrawn.Location = New System.Drawing.Point(44, 128)
        Me.qchkOverdrawn.Margin = New System.Windows.Forms.Padding(3, 15, 3, 10)
        Me.qchkOverdrawn.Name = "qchkOverdrawn"
        Me.qchkOverdrawn.Size = New System.Drawing.Size(105, 17)
        Me.qchkOverdrawn.TabIndex = 24
        Me.qchkOverdrawn.Text = "Overdrawn Only:"
        Me.qchkOverdrawn.UseVisualStyleBackColor = True
        '
        'UcAccountClassMasks1
        '
        Me.UcAccountClassMasks1.ColumnCount = MibeNor.ucAccountClassMasks.eColumnCount.one
        Me.UcAccountClassMasks1.Location = New System.Drawing.Point(135, 231)
        Me.UcAccountClassMasks1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me.UcAccountClassMasks1.Name = "UcAccountClassMasks1"
        Me.UcAccountClassMasks1.Size = New System.Drawing.Size(385, 262)
        Me.UcAccountClassMasks1.TabIndex = 27
        '
        'qdpFrom
        '
        Me.qdpFrom.AssociateLabel = Nothing
        Me.qdpFrom.AssociateLabelAutoSize = False
        Me.qdpFrom.AssociateLabelHighlightOnFocus = False
        Me.qdpFrom.AssociateLabelPadding = 0
        Me.qdpFrom.AssociateLabelPosition = Nothing
        Me.qdpFrom.AssociateLabelText = Nothing
        Me.qdpFrom.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpFrom.CustomFormat = "MM/dd/yyyy"
        Me.qdpFrom.DateOnError = Nothing
        Me.qdpFrom.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnly
        Me.qdpFrom.Editable = True
        Me.qdpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpFrom.HasAssociateLabel = False
        Me.qdpFrom.Location = New System.Drawing.Point(135, 90)
        Me.qdpFrom.Name = "qdpFrom"
        Me.qdpFrom.Size = New System.Drawing.Size(90, 20)
        Me.qdpFrom.Style = Nothing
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
        Me.qdpTo.AssociateLabelPosition = Nothing
        Me.qdpTo.AssociateLabelText = Nothing
        Me.qdpTo.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qdpTo.CustomFormat = "MM/dd/yyyy"
        Me.qdpTo.DateOnError = Nothing
        Me.qdpTo.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.DateOnly
        Me.qdpTo.Editable = True
        Me.qdpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.qdpTo.HasAssociateLabel = False
        Me.qdpTo.Location = New System.Drawing.Point(246, 90)
        Me.qdpTo.Name = "qdpTo"
        Me.qdpTo.Size = New System.Drawing.Size(90, 20)
        Me.qdpTo.Style = Nothing
        Me.qdpTo.TabIndex = 6
        Me.qdpTo.TabStop = False
        Me.qdpTo.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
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
        Me.qlSortOption.Location = New System.Drawing.Point(5, 163)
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
        Me.qcbSortOption.AssociateLabelPosition = Nothing
        Me.qcbSortOption.AssociateLabelText = Nothing
        Me.qcbSortOption.BackColor = System.Drawing.Color.White
        Me.qcbSortOption.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbSortOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbSortOption.Editable = True
        Me.qcbSortOption.FormattingEnabled = True
        Me.qcbSortOption.GrowOnGotFocus = False
        Me.qcbSortOption.GrowToFit = Nothing
        Me.qcbSortOption.HasAssociateLabel = False
        Me.qcbSortOption.IsMasterFile = False
        Me.qcbSortOption.Items.AddRange(New Object() {"1 - Control ID", "2 - Acct", "3 - Sched/Acct"})
        Me.qcbSortOption.Location = New System.Drawing.Point(135, 160)
        Me.qcbSortOption.Name = "qcbSortOption"
        Me.qcbSortOption.Size = New System.Drawing.Size(130, 21)
        Me.qcbSortOption.TabIndex = 10
        Me.qcbSortOption.Tag = "R"
        '
        'ucPP0708
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucPP0708"
        Me.Size = New System.Drawing.Size(561, 533)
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
    Friend WithEvents qchkOverdrawn As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents UcColumns1 As MibeNor.ucColumns
    Friend WithEvents UcAccountClassMasks1 As MibeNor.ucAccountClassMasks

End Class
