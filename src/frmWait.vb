Public Class frmWait

    ''' <summary>
    ''' Shared, so a message set through the type name reaches the default instance and any other
    ''' instance (WaitFormManager shows its own).
    ''' </summary>
    Private Shared _WaitMessage As String = ""

    Public Shared WriteOnly Property WaitMessage As String
        Set(ByVal value As String)
            _WaitMessage = value
            For Each f As Form In Application.OpenForms
                If TypeOf f Is frmWait Then CType(f, frmWait).lblMessage.Text = value
            Next
        End Set
    End Property

    Private Sub frmWait_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            lblMessage.Text = _WaitMessage
            lblMessage.Refresh()
        End If
    End Sub
End Class
