<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucColumns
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
        Me.btnColumnSelections = New System.Windows.Forms.Button()
        Me.qtbColumn5 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbColumn4 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbColumn3 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbColumn2 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.qtbColumn1 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.qtbColumn6 = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        Me.SuspendLayout()
        '
        'btnColumnSelections
        '
        Me.btnColumnSelections.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnColumnSelections.Location = New System.Drawing.Point(0, 0)
        Me.btnColumnSelections.Name = "btnColumnSelections"
        Me.btnColumnSelections.Size = New System.Drawing.Size(26, 26)
        Me.btnColumnSelections.TabIndex = 1
        Me.btnColumnSelections.UseVisualStyleBackColor = True
        '
        'qtbColumn5
        '
        Me.qtbColumn5.AllowNegativeNumbers = False
        Me.qtbColumn5.AssociateLabel = Nothing
        Me.qtbColumn5.AssociateLabelAutoSize = False
        Me.qtbColumn5.AssociateLabelHighlightOnFocus = False
        Me.qtbColumn5.AssociateLabelPadding = 0
        Me.qtbColumn5.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbColumn5.AssociateLabelText = Nothing
        Me.qtbColumn5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn5.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn5.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbColumn5.ChangeBackColorOnFocus = True
        Me.qtbColumn5.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbColumn5.Editable = True
        Me.qtbColumn5.EnforceLowerCase = False
        Me.qtbColumn5.EnforceNormalCase = False
        Me.qtbColumn5.EnforceUpperCase = True
        Me.qtbColumn5.HasAssociateLabel = False
        Me.qtbColumn5.Location = New System.Drawing.Point(240, 3)
        Me.qtbColumn5.Margin = New System.Windows.Forms.Padding(5)
        Me.qtbColumn5.MaxLength = 2
        Me.qtbColumn5.MoneyPrecision = 2
        Me.qtbColumn5.Name = "qtbColumn5"
        Me.qtbColumn5.Size = New System.Drawing.Size(30, 20)
        Me.qtbColumn5.TabIndex = 6
        '
        'qtbColumn4
        '
        Me.qtbColumn4.AllowNegativeNumbers = False
        Me.qtbColumn4.AssociateLabel = Nothing
        Me.qtbColumn4.AssociateLabelAutoSize = False
        Me.qtbColumn4.AssociateLabelHighlightOnFocus = False
        Me.qtbColumn4.AssociateLabelPadding = 0
        Me.qtbColumn4.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbColumn4.AssociateLabelText = Nothing
        Me.qtbColumn4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn4.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn4.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbColumn4.ChangeBackColorOnFocus = True
        Me.qtbColumn4.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbColumn4.Editable = True
        Me.qtbColumn4.EnforceLowerCase = False
        Me.qtbColumn4.EnforceNormalCase = False
        Me.qtbColumn4.EnforceUpperCase = True
        Me.qtbColumn4.HasAssociateLabel = False
        Me.qtbColumn4.Location = New System.Drawing.Point(200, 3)
        Me.qtbColumn4.Margin = New System.Windows.Forms.Padding(5)
        Me.qtbColumn4.MaxLength = 2
        Me.qtbColumn4.MoneyPrecision = 2
        Me.qtbColumn4.Name = "qtbColumn4"
        Me.qtbColumn4.Size = New System.Drawing.Size(30, 20)
        Me.qtbColumn4.TabIndex = 5
        '
        'qtbColumn3
        '
        Me.qtbColumn3.AllowNegativeNumbers = False
        Me.qtbColumn3.AssociateLabel = Nothing
        Me.qtbColumn3.AssociateLabelAutoSize = False
        Me.qtbColumn3.AssociateLabelHighlightOnFocus = False
        Me.qtbColumn3.AssociateLabelPadding = 0
        Me.qtbColumn3.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbColumn3.AssociateLabelText = Nothing
        Me.qtbColumn3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn3.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn3.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbColumn3.ChangeBackColorOnFocus = True
        Me.qtbColumn3.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbColumn3.Editable = True
        Me.qtbColumn3.EnforceLowerCase = False
        Me.qtbColumn3.EnforceNormalCase = False
        Me.qtbColumn3.EnforceUpperCase = True
        Me.qtbColumn3.HasAssociateLabel = False
        Me.qtbColumn3.Location = New System.Drawing.Point(160, 3)
        Me.qtbColumn3.Margin = New System.Windows.Forms.Padding(5)
        Me.qtbColumn3.MaxLength = 2
        Me.qtbColumn3.MoneyPrecision = 2
        Me.qtbColumn3.Name = "qtbColumn3"
        Me.qtbColumn3.Size = New System.Drawing.Size(30, 20)
        Me.qtbColumn3.TabIndex = 4
        '
        'qtbColumn2
        '
        Me.qtbColumn2.AllowNegativeNumbers = False
        Me.qtbColumn2.AssociateLabel = Nothing
        Me.qtbColumn2.AssociateLabelAutoSize = False
        Me.qtbColumn2.AssociateLabelHighlightOnFocus = False
        Me.qtbColumn2.AssociateLabelPadding = 0
        Me.qtbColumn2.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbColumn2.AssociateLabelText = Nothing
        Me.qtbColumn2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn2.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn2.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbColumn2.ChangeBackColorOnFocus = True
        Me.qtbColumn2.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbColumn2.Editable = True
        Me.qtbColumn2.EnforceLowerCase = False
        Me.qtbColumn2.EnforceNormalCase = False
        Me.qtbColumn2.EnforceUpperCase = True
        Me.qtbColumn2.HasAssociateLabel = False
        Me.qtbColumn2.Location = New System.Drawing.Point(120, 3)
        Me.qtbColumn2.Margin = New System.Windows.Forms.Padding(5)
        Me.qtbColumn2.MaxLength = 2
        Me.qtbColumn2.MoneyPrecision = 2
        Me.qtbColumn2.Name = "qtbColumn2"
        Me.qtbColumn2.Size = New System.Drawing.Size(30, 20)
        Me.qtbColumn2.TabIndex = 3
        '
        'qtbColumn1
        '
        Me.qtbColumn1.AllowNegativeNumbers = False
        Me.qtbColumn1.AssociateLabel = Nothing
        Me.qtbColumn1.AssociateLabelAutoSize = False
        Me.qtbColumn1.AssociateLabelHighlightOnFocus = False
        Me.qtbColumn1.AssociateLabelPadding = 0
        Me.qtbColumn1.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbColumn1.AssociateLabelText = Nothing
        Me.qtbColumn1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn1.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn1.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbColumn1.ChangeBackColorOnFocus = True
        Me.qtbColumn1.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbColumn1.Editable = True
        Me.qtbColumn1.EnforceLowerCase = False
        Me.qtbColumn1.EnforceNormalCase = False
        Me.qtbColumn1.EnforceUpperCase = True
        Me.qtbColumn1.HasAssociateLabel = False
        Me.qtbColumn1.Location = New System.Drawing.Point(80, 3)
        Me.qtbColumn1.Margin = New System.Windows.Forms.Padding(5)
        Me.qtbColumn1.MaxLength = 2
        Me.qtbColumn1.MoneyPrecision = 2
        Me.qtbColumn1.Name = "qtbColumn1"
        Me.qtbColumn1.Size = New System.Drawing.Size(30, 20)
        Me.qtbColumn1.TabIndex = 2
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(15, 6)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(63, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Columns:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtbColumn6
        '
        Me.qtbColumn6.AllowNegativeNumbers = False
        Me.qtbColumn6.AssociateLabel = Nothing
        Me.qtbColumn6.AssociateLabelAutoSize = False
        Me.qtbColumn6.AssociateLabelHighlightOnFocus = False
        Me.qtbColumn6.AssociateLabelPadding = 0
        Me.qtbColumn6.AssociateLabelPosition = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORCaptionlabelPosition.None
        Me.qtbColumn6.AssociateLabelText = Nothing
        Me.qtbColumn6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn6.BackColorOnFocus = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.qtbColumn6.BackColorOnUnEditable = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.qtbColumn6.ChangeBackColorOnFocus = True
        Me.qtbColumn6.ContentSpec = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextSpec.All
        Me.qtbColumn6.Editable = True
        Me.qtbColumn6.EnforceLowerCase = False
        Me.qtbColumn6.EnforceNormalCase = False
        Me.qtbColumn6.EnforceUpperCase = True
        Me.qtbColumn6.HasAssociateLabel = False
        Me.qtbColumn6.Location = New System.Drawing.Point(280, 3)
        Me.qtbColumn6.Margin = New System.Windows.Forms.Padding(5)
        Me.qtbColumn6.MaxLength = 2
        Me.qtbColumn6.MoneyPrecision = 2
        Me.qtbColumn6.Name = "qtbColumn6"
        Me.qtbColumn6.Size = New System.Drawing.Size(30, 20)
        Me.qtbColumn6.TabIndex = 7
        '
        'ucColumns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnColumnSelections)
        Me.Controls.Add(Me.qtbColumn6)
        Me.Controls.Add(Me.qtbColumn5)
        Me.Controls.Add(Me.qtbColumn4)
        Me.Controls.Add(Me.qtbColumn3)
        Me.Controls.Add(Me.qtbColumn2)
        Me.Controls.Add(Me.qtbColumn1)
        Me.Controls.Add(Me.lblName)
        Me.MaximumSize = New System.Drawing.Size(311, 26)
        Me.MinimumSize = New System.Drawing.Size(275, 26)
        Me.Name = "ucColumns"
        Me.Size = New System.Drawing.Size(311, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnColumnSelections As Button
    Friend WithEvents qtbColumn5 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbColumn4 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbColumn3 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbColumn2 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbColumn1 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents lblName As Label
    Friend WithEvents qtbColumn6 As TELTANORSystem.GUI.Controls.TELTANORTextBox
End Class
