<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucPP0700
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        grpGroupBox = New GroupBox()
        qlReportTitle = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qtbFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        qtbReportTitle = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        qlFY = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qlEffDate = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qdpEffDate = New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker()
        UcAccountClassMasks1 = New ucAccountClassMasks()
        qlSortOption = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qcbSortOption = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        grpGroupBox.SuspendLayout()
        SuspendLayout()
        ' 
        ' grpGroupBox
        ' 
        grpGroupBox.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grpGroupBox.Controls.Add(qlReportTitle)
        grpGroupBox.Controls.Add(qtbFY)
        grpGroupBox.Controls.Add(qtbReportTitle)
        grpGroupBox.Controls.Add(qlFY)
        grpGroupBox.Controls.Add(qlEffDate)
        grpGroupBox.Controls.Add(qdpEffDate)
        grpGroupBox.Controls.Add(UcAccountClassMasks1)
        grpGroupBox.Controls.Add(qlSortOption)
        grpGroupBox.Controls.Add(qcbSortOption)
        grpGroupBox.Location = New Point(14, 14)
        grpGroupBox.Name = "grpGroupBox"
        grpGroupBox.Size = New Size(533, 436)
        grpGroupBox.TabIndex = 0
        grpGroupBox.TabStop = False
        ' 
        ' qlReportTitle
        ' 
        qlReportTitle.BorderColor = Color.Blue
        qlReportTitle.BorderDashStyle = Drawing2D.DashStyle.Dash
        qlReportTitle.BorderWidth = 1.3F
        qlReportTitle.Location = New Point(36, 23)
        qlReportTitle.Name = "qlReportTitle"
        qlReportTitle.OnFocusForeColor = Color.Blue
        qlReportTitle.Size = New Size(97, 13)
        qlReportTitle.TabIndex = 0
        qlReportTitle.Text = "Report Title:"
        qlReportTitle.TextAlign = ContentAlignment.TopRight
        qlReportTitle.WillDrawBorder = True
        ' 
        ' qtbFY
        ' 
        qtbFY.AllowNegativeNumbers = False
        qtbFY.AssociateLabel = Nothing
        qtbFY.AssociateLabelAutoSize = False
        qtbFY.AssociateLabelHighlightOnFocus = False
        qtbFY.AssociateLabelPadding = 0
        qtbFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        qtbFY.AssociateLabelText = Nothing
        qtbFY.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(255))
        qtbFY.BackColorOnFocus = Color.FromArgb(CByte(240), CByte(248), CByte(255))
        qtbFY.BackColorOnUnEditable = Color.FromArgb(CByte(255), CByte(250), CByte(205))
        qtbFY.ChangeBackColorOnFocus = True
        qtbFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TextAndNumbers
        qtbFY.Editable = True
        qtbFY.EnforceLowerCase = False
        qtbFY.EnforceNormalCase = False
        qtbFY.EnforceUpperCase = False
        qtbFY.HasAssociateLabel = False
        qtbFY.Location = New Point(135, 55)
        qtbFY.MaxLength = 2
        qtbFY.MoneyPrecision = 2
        qtbFY.Name = "qtbFY"
        qtbFY.Size = New Size(20, 20)
        qtbFY.TabIndex = 3
        qtbFY.Tag = "R"
        ' 
        ' qtbReportTitle
        ' 
        qtbReportTitle.AllowNegativeNumbers = False
        qtbReportTitle.AssociateLabel = Nothing
        qtbReportTitle.AssociateLabelAutoSize = False
        qtbReportTitle.AssociateLabelHighlightOnFocus = False
        qtbReportTitle.AssociateLabelPadding = 0
        qtbReportTitle.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        qtbReportTitle.AssociateLabelText = Nothing
        qtbReportTitle.BackColor = Color.FromArgb(CByte(255), CByte(255), CByte(255))
        qtbReportTitle.BackColorOnFocus = Color.FromArgb(CByte(240), CByte(248), CByte(255))
        qtbReportTitle.BackColorOnUnEditable = Color.FromArgb(CByte(255), CByte(250), CByte(205))
        qtbReportTitle.ChangeBackColorOnFocus = True
        qtbReportTitle.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.TextAndNumbers
        qtbReportTitle.Editable = True
        qtbReportTitle.EnforceLowerCase = False
        qtbReportTitle.EnforceNormalCase = False
        qtbReportTitle.EnforceUpperCase = False
        qtbReportTitle.HasAssociateLabel = False
        qtbReportTitle.Location = New Point(135, 20)
        qtbReportTitle.MaxLength = 30
        qtbReportTitle.MoneyPrecision = 2
        qtbReportTitle.Name = "qtbReportTitle"
        qtbReportTitle.Size = New Size(240, 20)
        qtbReportTitle.TabIndex = 1
        qtbReportTitle.Text = "ABCDEFGHJKABCDEFGHJKABCDEFGHJK"
        ' 
        ' qlFY
        ' 
        qlFY.BorderColor = Color.Blue
        qlFY.BorderDashStyle = Drawing2D.DashStyle.Dash
        qlFY.BorderWidth = 1.3F
        qlFY.Location = New Point(36, 58)
        qlFY.Name = "qlFY"
        qlFY.OnFocusForeColor = Color.Blue
        qlFY.Size = New Size(97, 13)
        qlFY.TabIndex = 2
        qlFY.Text = "Fiscal Year:"
        qlFY.TextAlign = ContentAlignment.TopRight
        qlFY.WillDrawBorder = True
        ' 
        ' qlEffDate
        ' 
        qlEffDate.BorderColor = Color.Blue
        qlEffDate.BorderDashStyle = Drawing2D.DashStyle.Dash
        qlEffDate.BorderWidth = 1.3F
        qlEffDate.Location = New Point(36, 93)
        qlEffDate.Name = "qlEffDate"
        qlEffDate.OnFocusForeColor = Color.Blue
        qlEffDate.Size = New Size(97, 13)
        qlEffDate.TabIndex = 5
        qlEffDate.Text = "Show FTE as of:"
        qlEffDate.TextAlign = ContentAlignment.TopRight
        qlEffDate.WillDrawBorder = True
        ' 
        ' qdpEffDate
        ' 
        qdpEffDate.AssociateLabel = Nothing
        qdpEffDate.AssociateLabelAutoSize = False
        qdpEffDate.AssociateLabelHighlightOnFocus = False
        qdpEffDate.AssociateLabelPadding = 0
        qdpEffDate.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        qdpEffDate.AssociateLabelText = Nothing
        qdpEffDate.BackColorOnUnEditable = Color.LemonChiffon
        qdpEffDate.CustomFormat = "MM/dd/yyyy"
        qdpEffDate.DateOnError = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateOnErrorSpecs.UseNothing
        qdpEffDate.DateTimeFormat = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDateTimeFormat.MMYY
        qdpEffDate.Editable = True
        qdpEffDate.Format = DateTimePickerFormat.Custom
        qdpEffDate.HasAssociateLabel = False
        qdpEffDate.Location = New Point(135, 90)
        qdpEffDate.Name = "qdpEffDate"
        qdpEffDate.Size = New Size(90, 20)
        qdpEffDate.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.qdpDefaulToNow
        qdpEffDate.TabIndex = 4
        qdpEffDate.TabStop = False
        qdpEffDate.Value = New Date(2010, 8, 9, 0, 0, 0, 0)
        ' 
        ' UcAccountClassMasks1
        ' 
        UcAccountClassMasks1.ColumnCount = ucAccountClassMasks.eColumnCount.one
        UcAccountClassMasks1.Location = New Point(135, 159)
        UcAccountClassMasks1.Margin = New Padding(3, 10, 3, 3)
        UcAccountClassMasks1.Name = "UcAccountClassMasks1"
        UcAccountClassMasks1.Size = New Size(385, 262)
        UcAccountClassMasks1.TabIndex = 27
        ' 
        ' qlSortOption
        ' 
        qlSortOption.BorderColor = Color.Blue
        qlSortOption.BorderDashStyle = Drawing2D.DashStyle.Dash
        qlSortOption.BorderWidth = 1.3F
        qlSortOption.Location = New Point(36, 128)
        qlSortOption.Name = "qlSortOption"
        qlSortOption.OnFocusForeColor = Color.Blue
        qlSortOption.Size = New Size(97, 13)
        qlSortOption.TabIndex = 6
        qlSortOption.Text = "Sort Option:"
        qlSortOption.TextAlign = ContentAlignment.TopRight
        qlSortOption.WillDrawBorder = True
        ' 
        ' qcbSortOption
        ' 
        qcbSortOption.AssociateLabel = Nothing
        qcbSortOption.AssociateLabelAutoSize = False
        qcbSortOption.AssociateLabelHighlightOnFocus = False
        qcbSortOption.AssociateLabelPadding = 0
        qcbSortOption.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.Right
        qcbSortOption.AssociateLabelText = Nothing
        qcbSortOption.BackColor = Color.White
        qcbSortOption.BackColorOnUnEditable = Color.LemonChiffon
        qcbSortOption.DropDownStyle = ComboBoxStyle.DropDownList
        qcbSortOption.Editable = True
        qcbSortOption.FormattingEnabled = True
        qcbSortOption.GrowOnGotFocus = False
        qcbSortOption.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.NoGrow
        qcbSortOption.HasAssociateLabel = False
        qcbSortOption.IsMasterFile = False
        qcbSortOption.Items.AddRange(New Object() {"1 - Control ID", "2 - Acct", "3 - Sched/Acct"})
        qcbSortOption.Location = New Point(135, 125)
        qcbSortOption.Name = "qcbSortOption"
        qcbSortOption.Size = New Size(130, 21)
        qcbSortOption.TabIndex = 7
        qcbSortOption.Tag = "R"
        ' 
        ' ucPP0700
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(grpGroupBox)
        Name = "ucPP0700"
        Size = New Size(561, 464)
        grpGroupBox.ResumeLayout(False)
        grpGroupBox.PerformLayout()
        ResumeLayout(False)
    End Sub
    Friend WithEvents grpGroupBox As GroupBox
    Friend WithEvents qlReportTitle As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlFY As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlEffDate As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qdpEffDate As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker
    Friend WithEvents qlSortOption As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbSortOption As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qtbFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents UcAccountClassMasks1 As ucAccountClassMasks
End Class
