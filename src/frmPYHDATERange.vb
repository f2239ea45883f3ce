Public Class frmPYHDATERange

    Public Sub New(ByVal startDate As String, ByVal endDate As String)
        InitializeComponent()
        Me.txtStartDate.Text = startDate
        Me.txtEndDate.Text = endDate
    End Sub

    ''' <summary>OK keeps the range in the PYHDATE settings saved at exit.</summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SettingsPYHDATEStartDate = Trim(Me.txtStartDate.Text)
        SettingsPYHDATEEndDate = Trim(Me.txtEndDate.Text)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
