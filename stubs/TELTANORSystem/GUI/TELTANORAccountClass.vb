' Stand-in for the absent TELTANORSystem framework: the account-class entry box (fields separated by the district's delimiters).
Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace GUI.Controls

    Public Class TELTANORAccountClass
        Inherits ComboBox
        Private _len(-1) As Integer, _delim(-1) As Char, _numeric(-1) As Boolean
        Private ReadOnly _label As New Label With {.AutoSize = True}
        Private _editable As Boolean = True, _unEditable As Color, _saved As Color, _formatting As Boolean, _lastText As String = ""
        Public Property CurrGLDSYSDistrict As Global.TELTANORSystem.Databases.GLDSYS.DISTRICT
        Public Property AllowQuestionMark As Boolean = True : Public Property AllowLookUp As Boolean : Public Property DataName As String
        Public Property AllowDropList As Boolean : Public Property AllowPseudo As Boolean : Public Property AllowQuestionMarksHistory As Boolean
        Public Property AssociateLabelAutoSize As Boolean : Public Property AssociateLabelHighlightOnFocus As Boolean : Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANORCaptionlabelPosition : Public Property AssociateLabelText As String : Public Property BackColorOnFocus As Color
        Public Property ChangeBackColorOnFocus As Boolean : Public Property FldPresetAllFields As String : Public Property GrowOnGotFocus As Boolean
        Public Property GrowToFit As TELTANORControlGrowToFitSpecs : Public Property HasAssociateLabel As Boolean : Public Property IsMasterFile As Boolean
        Public Property PromptChar As Char : Public Property PseudoMode As Boolean : Public Property SelLength As Integer : Public Property SelStart As Integer

        Public ReadOnly Property AssociateLabel As Label
            Get
                Return _label
            End Get
        End Property

        Public Property AcctTitle As String
            Get
                Return _label.Text
            End Get
            Set(ByVal value As String)
                _label.Text = value
            End Set
        End Property

        Public Property FldCount As Integer
            Get
                Return _len.Length
            End Get
            Set(ByVal value As Integer)
                ReDim Preserve _len(value - 1) : ReDim Preserve _delim(value - 1) : ReDim Preserve _numeric(value - 1)
            End Set
        End Property

        Public Property FldLen(ByVal i As Integer) As Integer
            Get
                Return _len(i)
            End Get
            Set(ByVal value As Integer)
                _len(i) = value
            End Set
        End Property

        Public Property FldDelimiter(ByVal i As Integer) As Char
            Get
                Return _delim(i)
            End Get
            Set(ByVal value As Char)
                _delim(i) = value
            End Set
        End Property

        Public Property FldNumeric(ByVal i As Integer) As Boolean
            Get
                Return _numeric(i)
            End Get
            Set(ByVal value As Boolean)
                _numeric(i) = value
            End Set
        End Property

        Public ReadOnly Property CurrAccountClassLength As Integer
            Get
                Dim n As Integer
                For Each l As Integer In _len
                    n += l
                Next
                Return n
            End Get
        End Property

        Public Property ClipText As String
            Get
                Return Strip(Text)
            End Get
            Set(ByVal value As String)
                ShowText(FormatClip(Strip(value)))
            End Set
        End Property

        Public Property FormattedText As String
            Get
                Return FormatClip(ClipText)
            End Get
            Set(ByVal value As String)
                ClipText = value
            End Set
        End Property

        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value : PaintEditable(Me, value, _unEditable, _saved)
            End Set
        End Property

        Public Property BackColorOnUnEditable As Color
            Get
                Return _unEditable
            End Get
            Set(ByVal value As Color)
                _unEditable = value : PaintEditable(Me, _editable, value, _saved)
            End Set
        End Property

        Public Sub Setup()
            MaxLength = If(_len.Length = 0, 0, FormatClip(New String("?"c, CurrAccountClassLength)).Length)
            ShowText(FormatClip(ClipText))
        End Sub

        Private Function IsDelim(ByVal c As Char) As Boolean
            Return c <> ChrW(0) AndAlso c <> "?"c AndAlso Not Char.IsLetterOrDigit(c) AndAlso Array.IndexOf(_delim, c) >= 0
        End Function

        Private Function Strip(ByVal s As String) As String
            If s Is Nothing Then Return ""
            Dim sb As New StringBuilder
            For Each c As Char In s
                If Not IsDelim(c) Then sb.Append(c)
            Next
            Return sb.ToString()
        End Function

        Private Function FormatClip(ByVal clip As String) As String
            Dim sb As New StringBuilder, p As Integer
            For i As Integer = 0 To _len.Length - 1
                If p >= clip.Length Then Exit For
                Dim n As Integer = Math.Min(Math.Max(_len(i), 0), clip.Length - p)
                sb.Append(clip, p, n) : p += n
                If i < _len.Length - 1 AndAlso p < clip.Length AndAlso IsDelim(_delim(i)) Then sb.Append(_delim(i))
            Next
            If p < clip.Length Then sb.Append(clip, p, clip.Length - p)
            Return sb.ToString()
        End Function

        Private Sub ShowText(ByVal s As String)
            _formatting = True
            Try
                Text = s
            Finally
                _formatting = False
            End Try
            _lastText = Text
        End Sub

        Private Function FieldAt(ByVal clipIndex As Integer) As Integer
            For i As Integer = 0 To _len.Length - 1
                clipIndex -= _len(i)
                If clipIndex < 0 Then Return i
            Next
            Return -1
        End Function

        Private Function ClipIndexAt(ByVal s As String, ByVal pos As Integer) As Integer
            Dim k As Integer
            For j As Integer = 0 To Math.Min(pos, s.Length) - 1
                If Not IsDelim(s(j)) Then k += 1
            Next
            Return k
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not _formatting Then
                If Not _editable Then
                    ShowText(_lastText) : Return
                End If
                Dim k As Integer = If(IsHandleCreated, ClipIndexAt(Text, SelectionStart), -1), f As String = FormatClip(Strip(Text))
                If f <> Text Then
                    ShowText(f)
                    Dim pos As Integer
                    Do While k > 0 AndAlso pos < f.Length
                        If Not IsDelim(f(pos)) Then k -= 1
                        pos += 1
                    Loop
                    If k >= 0 Then SelectionStart = pos
                    Return
                End If
                _lastText = Text
            End If
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            If Not _editable Then e.Handled = True : Return
            Dim c As Char = Char.ToUpperInvariant(e.KeyChar)
            If IsDelim(c) Then Return
            Dim fld As Integer = FieldAt(ClipIndexAt(Text, SelectionStart))
            If Not (Char.IsLetterOrDigit(c) OrElse (c = "?"c AndAlso AllowQuestionMark)) OrElse (Char.IsLetter(c) AndAlso fld >= 0 AndAlso _numeric(fld)) Then
                e.Handled = True
            Else
                e.KeyChar = c
                ' A full box (the question marks show how much it holds) is typed over.
                If SelectionLength = 0 AndAlso MaxLength > 0 AndAlso Text.Length >= MaxLength Then
                    Dim p As Integer = SelectionStart
                    Do While p < Text.Length AndAlso IsDelim(Text(p))
                        p += 1
                    Loop
                    If p < Text.Length Then SelectionStart = p : SelectionLength = 1
                End If
            End If
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not _editable Then e.SuppressKeyPress = True
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            If Not BlocksMouse(m, _editable, Me) Then MyBase.WndProc(m)
        End Sub
    End Class

End Namespace
