' Stand-in for the absent TELTANORSystem framework: list item of its combo boxes.
Namespace GUI.Controls.SharedClasses

    Public Class TELTANORListItem
        Public Property Text As String
        Public Property ListItemTag As Object

        Public Sub New(ByVal text As String, ByVal tag As Object)
            Me.Text = text : ListItemTag = tag
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace
