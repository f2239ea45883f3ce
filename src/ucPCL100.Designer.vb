<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucPCL100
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
        qlReportName = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qlRefFrom = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qlPayFrom = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qlSortBy = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qlRefTo = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qlPayTo = New TELTANORSystem.GUI.Controls.TELTANORLabel()
        qtxtReportName = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        qtxtRefFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        qtxtRefTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        qtxtPayFrom = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        qtxtPayTo = New TELTANORSystem.GUI.Controls.TELTANORTextBox()
        qcboSortBy = New TELTANORSystem.GUI.Controls.TELTANORComboBox()
        grpGroupBox.SuspendLayout()
        SuspendLayout()
        ' 
        ' grpGroupBox
        ' 
        grpGroupBox.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        grpGroupBox.Controls.Add(qlReportName)
        grpGroupBox.Controls.Add(qlRefFrom)
        grpGroupBox.Controls.Add(qlPayFrom)
        grpGroupBox.Controls.Add(qlSortBy)
        grpGroupBox.Controls.Add(qlRefTo)
        grpGroupBox.Controls.Add(qlPayTo)
        grpGroupBox.Controls.Add(qtxtReportName)
        grpGroupBox.Controls.Add(qtxtRefFrom)
        grpGroupBox.Controls.Add(qtxtRefTo)
        grpGroupBox.Controls.Add(qtxtPayFrom)
        grpGroupBox.Controls.Add(qtxtPayTo)
        grpGroupBox.Controls.Add(qcboSortBy)
        grpGroupBox.Location = New Point(14, 14)
        grpGroupBox.Name = "grpGroupBox"
        grpGroupBox.Size = New Size(533, 202)
        grpGroupBox.TabIndex = 0
        grpGroupBox.TabStop = False
        ' 
        ' qlReportName
        ' 
        qlReportName.Location = New Point(36, 26)
        qlReportName.Name = "qlReportName"
        qlReportName.Size = New Size(97, 13)
        qlReportName.TabIndex = 0
        qlReportName.Text = "Report Name:"
        qlReportName.TextAlign = ContentAlignment.TopRight
        ' 
        ' qlRefFrom
        ' 
        qlRefFrom.Location = New Point(36, 61)
        qlRefFrom.Name = "qlRefFrom"
        qlRefFrom.Size = New Size(97, 13)
        qlRefFrom.TabIndex = 2
        qlRefFrom.Text = "PO From:"
        qlRefFrom.TextAlign = ContentAlignment.TopRight
        ' 
        ' qlPayFrom
        ' 
        qlPayFrom.Location = New Point(36, 96)
        qlPayFrom.Name = "qlPayFrom"
        qlPayFrom.Size = New Size(97, 13)
        qlPayFrom.TabIndex = 4
        qlPayFrom.Text = "Payable From:"
        qlPayFrom.TextAlign = ContentAlignment.TopRight
        ' 
        ' qlSortBy
        ' 
        qlSortBy.Location = New Point(36, 131)
        qlSortBy.Name = "qlSortBy"
        qlSortBy.Size = New Size(97, 13)
        qlSortBy.TabIndex = 6
        qlSortBy.Text = "Sort Option:"
        qlSortBy.TextAlign = ContentAlignment.TopRight
        ' 
        ' qlRefTo
        ' 
        qlRefTo.Location = New Point(212, 61)
        qlRefTo.Name = "qlRefTo"
        qlRefTo.Size = New Size(24, 13)
        qlRefTo.TabIndex = 4
        qlRefTo.Text = "To"
        ' 
        ' qlPayTo
        ' 
        qlPayTo.Location = New Point(212, 96)
        qlPayTo.Name = "qlPayTo"
        qlPayTo.Size = New Size(24, 13)
        qlPayTo.TabIndex = 8
        qlPayTo.Text = "To"
        ' 
        ' qtxtReportName
        ' 
        qtxtReportName.Editable = True
        qtxtReportName.Location = New Point(135, 20)
        qtxtReportName.MaxLength = 30
        qtxtReportName.Name = "qtxtReportName"
        qtxtReportName.Size = New Size(240, 20)
        qtxtReportName.TabIndex = 1
        ' 
        ' qtxtRefFrom
        ' 
        qtxtRefFrom.Editable = True
        qtxtRefFrom.Location = New Point(135, 55)
        qtxtRefFrom.MaxLength = 8
        qtxtRefFrom.Name = "qtxtRefFrom"
        qtxtRefFrom.Size = New Size(70, 20)
        qtxtRefFrom.TabIndex = 3
        ' 
        ' qtxtRefTo
        ' 
        qtxtRefTo.Editable = True
        qtxtRefTo.Location = New Point(240, 55)
        qtxtRefTo.MaxLength = 8
        qtxtRefTo.Name = "qtxtRefTo"
        qtxtRefTo.Size = New Size(70, 20)
        qtxtRefTo.TabIndex = 5
        ' 
        ' qtxtPayFrom
        ' 
        qtxtPayFrom.Editable = True
        qtxtPayFrom.Location = New Point(135, 90)
        qtxtPayFrom.MaxLength = 8
        qtxtPayFrom.Name = "qtxtPayFrom"
        qtxtPayFrom.Size = New Size(70, 20)
        qtxtPayFrom.TabIndex = 7
        ' 
        ' qtxtPayTo
        ' 
        qtxtPayTo.Editable = True
        qtxtPayTo.Location = New Point(240, 90)
        qtxtPayTo.MaxLength = 8
        qtxtPayTo.Name = "qtxtPayTo"
        qtxtPayTo.Size = New Size(70, 20)
        qtxtPayTo.TabIndex = 9
        ' 
        ' qcboSortBy
        ' 
        qcboSortBy.DropDownStyle = ComboBoxStyle.DropDownList
        qcboSortBy.Editable = True
        qcboSortBy.FormattingEnabled = True
        qcboSortBy.Items.AddRange(New Object() {"1 - PO Number", "2 - Payable Number"})
        qcboSortBy.Location = New Point(135, 125)
        qcboSortBy.Name = "qcboSortBy"
        qcboSortBy.Size = New Size(150, 21)
        qcboSortBy.TabIndex = 11
        qcboSortBy.Tag = "R"
        ' 
        ' ucPCL100
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(grpGroupBox)
        Name = "ucPCL100"
        Size = New Size(561, 230)
        grpGroupBox.ResumeLayout(False)
        grpGroupBox.PerformLayout()
        ResumeLayout(False)
    End Sub
    Friend WithEvents grpGroupBox As GroupBox
    Friend WithEvents qlReportName As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlRefFrom As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlPayFrom As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlSortBy As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlRefTo As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlPayTo As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qtxtReportName As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtRefFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtRefTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtPayFrom As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtxtPayTo As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qcboSortBy As TELTANORSystem.GUI.Controls.TELTANORComboBox
End Class
