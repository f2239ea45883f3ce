Public Class frmPYHDATERange

    Public Sub New(ByVal startDate As String, ByVal endDate As String)
        InitializeComponent()
        Me.txtStartDate.Text = startDate
        Me.txtEndDate.Text = endDate
    End Sub

    ''' <summary>
    ''' Blank or valid dates, start not after end, are kept in the PYHDATE settings saved at exit.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim s As String = Trim(Me.txtStartDate.Text)
        Dim t As String = Trim(Me.txtEndDate.Text)

        If (s <> "" AndAlso Not IsDate(s)) OrElse (t <> "" AndAlso Not IsDate(t)) Then
            MsgBox("Entry is not a date", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If s <> "" AndAlso t <> "" AndAlso CDate(t) < CDate(s) Then
            MsgBox("'From' date must be before 'To' date", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        SettingsPYHDATEStartDate = s
        SettingsPYHDATEEndDate = t
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
