<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPP0730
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
        Me.qlFY = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbFY = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qlResyncFlag = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcblResyncFlag = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlUseSaveFile = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qcbUseSaveFile = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        Me.qlSaveID = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        Me.qtbSaveID = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.grpGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGroupBox
        '
        Me.grpGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGroupBox.Controls.Add(Me.qlFY)
        Me.grpGroupBox.Controls.Add(Me.qtbFY)
        Me.grpGroupBox.Controls.Add(Me.qlResyncFlag)
        Me.grpGroupBox.Controls.Add(Me.qcblResyncFlag)
        Me.grpGroupBox.Controls.Add(Me.qlUseSaveFile)
        Me.grpGroupBox.Controls.Add(Me.qcbUseSaveFile)
        Me.grpGroupBox.Controls.Add(Me.qlSaveID)
        Me.grpGroupBox.Controls.Add(Me.qtbSaveID)
        Me.grpGroupBox.Location = New System.Drawing.Point(14, 14)
        Me.grpGroupBox.Name = "grpGroupBox"
        Me.grpGroupBox.Size = New System.Drawing.Size(280, 155)
        Me.grpGroupBox.TabIndex = 0
        Me.grpGroupBox.TabStop = False
        '
        'qlFY
        '
        Me.qlFY.BorderColor = System.Drawing.Color.Blue
        Me.qlFY.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlFY.BorderWidth = 1.3!
        Me.qlFY.Location = New System.Drawing.Point(3, 22)
        Me.qlFY.Name = "qlFY"
        Me.qlFY.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlFY.Size = New System.Drawing.Size(100, 13)
        Me.qlFY.TabIndex = 1
        Me.qlFY.Text = "Fiscal year:"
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
        Me.qtbFY.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.alpLeftOf
        Me.qtbFY.AssociateLabelText = Nothing
        Me.qtbFY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbFY.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbFY.ChangeBackColorOnFocus = True
        Me.qtbFY.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsInteger
        Me.qtbFY.Editable = True
        Me.qtbFY.EnforceLowerCase = False
        Me.qtbFY.EnforceNormalCase = False
        Me.qtbFY.EnforceUpperCase = False
        Me.qtbFY.HasAssociateLabel = False
        Me.qtbFY.Location = New System.Drawing.Point(103, 19)
        Me.qtbFY.MaxLength = 2
        Me.qtbFY.MoneyPrecision = 2
        Me.qtbFY.Name = "qtbFY"
        Me.qtbFY.Size = New System.Drawing.Size(25, 20)
        Me.qtbFY.TabIndex = 2
        '
        'qlResyncFlag
        '
        Me.qlResyncFlag.BorderColor = System.Drawing.Color.Blue
        Me.qlResyncFlag.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlResyncFlag.BorderWidth = 1.3!
        Me.qlResyncFlag.Location = New System.Drawing.Point(3, 56)
        Me.qlResyncFlag.Name = "qlResyncFlag"
        Me.qlResyncFlag.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlResyncFlag.Size = New System.Drawing.Size(100, 13)
        Me.qlResyncFlag.TabIndex = 3
        Me.qlResyncFlag.Text = "Resync Flag:"
        Me.qlResyncFlag.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlResyncFlag.WillDrawBorder = True
        '
        'qcblResyncFlag
        '
        Me.qcblResyncFlag.AssociateLabel = Nothing
        Me.qcblResyncFlag.AssociateLabelAutoSize = False
        Me.qcblResyncFlag.AssociateLabelHighlightOnFocus = False
        Me.qcblResyncFlag.AssociateLabelPadding = 0
        Me.qcblResyncFlag.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.alpLeftOf
        Me.qcblResyncFlag.AssociateLabelText = Nothing
        Me.qcblResyncFlag.BackColor = System.Drawing.Color.White
        Me.qcblResyncFlag.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcblResyncFlag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcblResyncFlag.Editable = True
        Me.qcblResyncFlag.FormattingEnabled = True
        Me.qcblResyncFlag.GrowOnGotFocus = False
        Me.qcblResyncFlag.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.cgfgtNone
        Me.qcblResyncFlag.HasAssociateLabel = False
        Me.qcblResyncFlag.IsMasterFile = False
        Me.qcblResyncFlag.Items.AddRange(New Object() {"N - all records", "Y - flagged records only"})
        Me.qcblResyncFlag.Location = New System.Drawing.Point(103, 53)
        Me.qcblResyncFlag.Name = "qcblResyncFlag"
        Me.qcblResyncFlag.Size = New System.Drawing.Size(151, 21)
        Me.qcblResyncFlag.TabIndex = 4
        '
        'qlUseSaveFile
        '
        Me.qlUseSaveFile.BorderColor = System.Drawing.Color.Blue
        Me.qlUseSaveFile.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlUseSaveFile.BorderWidth = 1.3!
        Me.qlUseSaveFile.Location = New System.Drawing.Point(3, 91)
        Me.qlUseSaveFile.Name = "qlUseSaveFile"
        Me.qlUseSaveFile.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlUseSaveFile.Size = New System.Drawing.Size(100, 13)
        Me.qlUseSaveFile.TabIndex = 5
        Me.qlUseSaveFile.Text = "Use save file:"
        Me.qlUseSaveFile.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlUseSaveFile.Visible = False
        Me.qlUseSaveFile.WillDrawBorder = True
        '
        'qcbUseSaveFile
        '
        Me.qcbUseSaveFile.AssociateLabel = Nothing
        Me.qcbUseSaveFile.AssociateLabelAutoSize = False
        Me.qcbUseSaveFile.AssociateLabelHighlightOnFocus = False
        Me.qcbUseSaveFile.AssociateLabelPadding = 0
        Me.qcbUseSaveFile.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.alpLeftOf
        Me.qcbUseSaveFile.AssociateLabelText = Nothing
        Me.qcbUseSaveFile.BackColor = System.Drawing.Color.White
        Me.qcbUseSaveFile.BackColorOnUnEditable = System.Drawing.Color.LemonChiffon
        Me.qcbUseSaveFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.qcbUseSaveFile.Editable = True
        Me.qcbUseSaveFile.FormattingEnabled = True
        Me.qcbUseSaveFile.GrowOnGotFocus = False
        Me.qcbUseSaveFile.GrowToFit = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORControlGrowToFitSpecs.cgfgtNone
        Me.qcbUseSaveFile.HasAssociateLabel = False
        Me.qcbUseSaveFile.IsMasterFile = False
        Me.qcbUseSaveFile.Items.AddRange(New Object() {"    - no restore", "R - restore", "S - save"})
        Me.qcbUseSaveFile.Location = New System.Drawing.Point(103, 88)
        Me.qcbUseSaveFile.Name = "qcbUseSaveFile"
        Me.qcbUseSaveFile.Size = New System.Drawing.Size(151, 21)
        Me.qcbUseSaveFile.TabIndex = 6
        Me.qcbUseSaveFile.Visible = False
        '
        'qlSaveID
        '
        Me.qlSaveID.BorderColor = System.Drawing.Color.Blue
        Me.qlSaveID.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.qlSaveID.BorderWidth = 1.3!
        Me.qlSaveID.Location = New System.Drawing.Point(3, 126)
        Me.qlSaveID.Name = "qlSaveID"
        Me.qlSaveID.OnFocusForeColor = System.Drawing.Color.Blue
        Me.qlSaveID.Size = New System.Drawing.Size(100, 13)
        Me.qlSaveID.TabIndex = 7
        Me.qlSaveID.Text = "Save id:"
        Me.qlSaveID.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.qlSaveID.Visible = False
        Me.qlSaveID.WillDrawBorder = True
        '
        'qtbSaveID
        '
        Me.qtbSaveID.AllowNegativeNumbers = False
        Me.qtbSaveID.AssociateLabel = Nothing
        Me.qtbSaveID.AssociateLabelAutoSize = False
        Me.qtbSaveID.AssociateLabelHighlightOnFocus = False
        Me.qtbSaveID.AssociateLabelPadding = 0
        Me.qtbSaveID.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.alpLeftOf
        Me.qtbSaveID.AssociateLabelText = Nothing
        Me.qtbSaveID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSaveID.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbSaveID.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbSaveID.ChangeBackColorOnFocus = True
        Me.qtbSaveID.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.qtsText
        Me.qtbSaveID.Editable = True
        Me.qtbSaveID.EnforceLowerCase = False
        Me.qtbSaveID.EnforceNormalCase = False
        Me.qtbSaveID.EnforceUpperCase = True
        Me.qtbSaveID.HasAssociateLabel = False
        Me.qtbSaveID.Location = New System.Drawing.Point(103, 123)
        Me.qtbSaveID.MaxLength = 6
        Me.qtbSaveID.MoneyPrecision = 2
        Me.qtbSaveID.Name = "qtbSaveID"
        Me.qtbSaveID.Size = New System.Drawing.Size(80, 20)
        Me.qtbSaveID.TabIndex = 8
        Me.qtbSaveID.Visible = False
        '
        'ucPP0730
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpGroupBox)
        Me.Name = "ucPP0730"
        Me.Size = New System.Drawing.Size(308, 183)
        Me.grpGroupBox.ResumeLayout(False)
        Me.grpGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents qlFY As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qlResyncFlag As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcblResyncFlag As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlUseSaveFile As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcbUseSaveFile As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlSaveID As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtbSaveID As TELTANORSystem.GUI.Controls.TELTANORTextBox

End Class
