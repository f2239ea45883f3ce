' Shows a block of text in a tool window that is hidden instead of closed when the user dismisses
' it, so the same instance keeps its text between showings. Text passed in through RichText before
' the window loads is kept in _RichText and put back into the box on Load. The toolbar and the
' F11/F12 keys print or hide the window, and link text is turned into an address that the shell
' can open.
Option Explicit On
Option Strict On

Imports TELTANORSystem.TELTANORNetBase

Public Class frmJobScript

    Private _RichText As String

    ''' <summary>
    ''' The getter reads the live box contents, so user edits come back to the caller; the setter
    ''' also keeps a copy in _RichText for the Load handler to reapply.
    ''' </summary>
    Friend Property RichText As String
        Get
            Return RichTextBox1.Text
        End Get
        Set(value As String)
            _RichText = value
            RichTextBox1.Text = value
        End Set
    End Property

#Region " Form Events "

    Private Sub frmJobScript_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                         Handles Me.FormClosing
        ' Only a user close is turned into a hide; closes for other reasons, such as application
        ' exit or system shutdown, go ahead normally.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmJobScript_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles Me.KeyUp
        If e.KeyCode = Keys.F12 Then
            e.SuppressKeyPress = True
            Me.Hide()
        ElseIf e.KeyCode = Keys.F11 Then
            PrintForm()
        End If
    End Sub

#End Region

    Private Sub frmJobScript_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Text supplied before Load takes priority; when none was supplied, the designer text is
        ' kept and becomes the stored value.
        If _RichText Is Nothing Then _RichText = RichTextBox1.Text
        RichTextBox1.Text = _RichText
        SetupToolBar()
    End Sub

    Private Sub PrintForm()
        Call TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetupToolBar()
        tsbClose.ToolTipText = "Close [F12]"
        ' form toolstrip
        tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
    End Sub

    Private Sub RichTextBox1_LinkClicked(sender As Object, e As LinkClickedEventArgs)
        If Not String.IsNullOrEmpty(e.LinkText) Then
            Dim s As String = ""
            Try
                ' Text that already has a web or file scheme is opened unchanged.
                If e.LinkText.ToLower.StartsWith("http://") OrElse e.LinkText.ToLower.StartsWith("https://") _
                    OrElse e.LinkText.ToLower.StartsWith("file:///") Then

                    s = e.LinkText
                ElseIf e.LinkText.IndexOf(":"c) > 0 AndAlso e.LinkText.IndexOf("."c, 0, e.LinkText.IndexOf(":"c)) < 0 Then
                    ' Any other scheme, such as mailto:, is opened as it stands.
                    s = e.LinkText
                Else
                    s = "http://"
                    If Not e.LinkText.ToLower.StartsWith("www.") AndAlso Not e.LinkText.ToLower.StartsWith("www2.") Then
                        s &= "www."
                    End If
                    s &= e.LinkText
                End If
                ' Any failure to launch the address is swallowed below, so a bad link simply does
                ' nothing.
                Process.Start(s)

            Catch ex As Exception
                ' ignore
            End Try
        End If
    End Sub

    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        Me.Hide()
    End Sub
End Class
