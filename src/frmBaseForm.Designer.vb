<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaseForm
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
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
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBaseForm))
    Me.tmMain = New System.Windows.Forms.Timer(Me.components)
    Me.ssStatus = New System.Windows.Forms.StatusStrip()
    Me.tslStatus = New System.Windows.Forms.ToolStripStatusLabel()
    Me.tsbAudit = New System.Windows.Forms.ToolStripSplitButton()
    Me.ssStatus.SuspendLayout()
    Me.SuspendLayout()
    '
    'ssStatus
    '
    Me.ssStatus.Dock = System.Windows.Forms.DockStyle.Top
    Me.ssStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslStatus, Me.tsbAudit})
    Me.ssStatus.Location = New System.Drawing.Point(0, 0)
    Me.ssStatus.Name = "ssStatus"
    Me.ssStatus.Size = New System.Drawing.Size(577, 22)
    Me.ssStatus.TabIndex = 100
    Me.ssStatus.Text = "StatusStrip1"
    '
    'tslStatus
    '
    Me.tslStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tslStatus.Name = "tslStatus"
    Me.tslStatus.Size = New System.Drawing.Size(436, 17)
    Me.tslStatus.Spring = True
    Me.tslStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'tsbAudit
    '
    Me.tsbAudit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.tsbAudit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tsbAudit.ForeColor = System.Drawing.Color.Blue
    Me.tsbAudit.Image = CType(resources.GetObject("tsbAudit.Image"), System.Drawing.Image)
    Me.tsbAudit.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbAudit.Name = "tsbAudit"
    Me.tsbAudit.Size = New System.Drawing.Size(95, 20)
    Me.tsbAudit.Text = "Audit Info"
    '
    'frmBaseForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(577, 332)
    Me.Controls.Add(Me.ssStatus)
    Me.Name = "frmBaseForm"
    Me.Text = "frmBaseForm"
    Me.ssStatus.ResumeLayout(false)
    Me.ssStatus.PerformLayout
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
  Protected WithEvents tmMain As System.Windows.Forms.Timer
  Protected Friend WithEvents ssStatus As System.Windows.Forms.StatusStrip
  Protected Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel
  Protected Friend WithEvents tsbAudit As System.Windows.Forms.ToolStripSplitButton
End Class
