' Stand-in for the absent TELTANORSystem framework: string and form utilities.
Namespace TELTANORNetBase

    Public Module CoreRoutines

        ''' <summary>Exactly length chars: left-aligned and cut on the right, or right-aligned and cut
        ''' on the left; by default right-aligned when the pad char is "0".</summary>
        Public Function GetFixedLengthString(ByVal s As String, ByVal length As Integer, Optional ByVal padChar As Char = " "c, Optional ByVal padRight As Boolean? = Nothing) As String
            s = If(s, "").Trim
            If If(padRight, padChar <> "0"c) Then Return s.PadRight(length, padChar).Substring(0, length)
            s = s.PadLeft(length, padChar)
            Return s.Substring(s.Length - length)
        End Function

        Public Function GetFixedLengthString(ByVal n As Integer, ByVal length As Integer, ByVal padChar As Char, ByVal padRight As Boolean) As String
            Return GetFixedLengthString(n.ToString, length, padChar, padRight)
        End Function

        Public Function getFullYear(ByVal year As String) As String
            Dim y As Integer = CInt(Trim(year))
            Return CStr(If(y < 100, 2000 + y, y))
        End Function

        Public Function BlankStringValue(ByVal s As String) As Boolean
            Return Trim(s) = ""
        End Function

        Public Sub SetupFormCaption(ByVal f As Form, ByVal title As String, ByVal subTitle As String, ByVal product As String)
            Dim caption As String = title & " - " & subTitle
            If f.Text <> caption Then f.Text = caption
        End Sub

        ''' <summary>Keeps a form at least the minimum size and on the screen that holds it.</summary>
        Public Sub ValidateFormSizing(ByVal f As Form, ByVal minWidth As Integer, ByVal minHeight As Integer, ByVal a As Integer, ByVal b As Integer, ByVal c As Integer, ByVal d As Integer, ByVal e As Integer, ByVal g As Integer)
            Dim area As Rectangle = Screen.FromControl(f).WorkingArea
            f.Size = New Size(Math.Min(Math.Max(f.Width, minWidth), area.Width), Math.Min(Math.Max(f.Height, minHeight), area.Height))
            f.Location = New Point(Math.Max(area.Left, Math.Min(f.Left, area.Right - f.Width)), Math.Max(area.Top, Math.Min(f.Top, area.Bottom - f.Height)))
        End Sub

    End Module

End Namespace
