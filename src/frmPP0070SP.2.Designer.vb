Partial Class frmPP0070SP
    Inherits System.Windows.Forms.Form

    Friend WithEvents tlStrpAc As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrintScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrintScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents qtbFY As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlSample As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents UcFieldMnemonics1 As ucFieldMnemonics
    Friend WithEvents qchkFlagRfu12 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu11 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu10 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu9 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu8 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu7 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu6 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu5 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu4 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu3 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu2 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkFlagRfu1 As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qtbNextID As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents TeltanorLabel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qchkQuestionPreset As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkLockPos As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkRequireDesc As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkManufactureFte As TELTANORSystem.GUI.Controls.TELTANORCheckBox
    Friend WithEvents qchkUseFteAdj As TELTANORSystem.GUI.Controls.TELTANORCheckBox
End Class
