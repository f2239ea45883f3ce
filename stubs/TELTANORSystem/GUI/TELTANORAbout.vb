' Stand-in for the absent TELTANORSystem framework: the About dialog.
Imports TELTANORSystem.TELTANORNetBase

Namespace GUI.GlobalDialogs

    Public Class TELTANORAbout
        Public Shared Sub LaunchAbout()
            Dim program As Reflection.AssemblyName = TELTANORClass._MainForm.GetType.Assembly.GetName
            Using f As New Form With {.Text = "About " & TELTANORGlobal.ApplicationFriendlyName, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                                      .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(300, 110), .ShowInTaskbar = False}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(112, 70)}
                f.Controls.Add(New Label With {.Text = TELTANORGlobal.ApplicationFriendlyName & " (" & program.Name & ")" & vbCrLf & "Version " & program.Version.ToString, .Location = New Point(12, 12), .Size = New Size(276, 50)})
                f.Controls.Add(ok)
                f.AcceptButton = ok
                f.ShowDialog()
            End Using
        End Sub
    End Class

End Namespace
