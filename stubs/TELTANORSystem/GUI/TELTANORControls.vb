' Stand-in for the absent TELTANORSystem framework: label, text box, check box, combo box and date picker controls.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Namespace GUI.Controls

    Friend Module EditLock
        Friend Sub PaintEditable(ByVal c As Control, ByVal editable As Boolean, ByVal unEditable As Color, ByRef saved As Color)
            If editable Then
                If Not saved.IsEmpty Then RequiredFieldsHighlighter.SetColor(c, saved) : saved = Color.Empty
            ElseIf Not unEditable.IsEmpty Then
                If saved.IsEmpty Then saved = RequiredFieldsHighlighter.PlainColor(c)
                RequiredFieldsHighlighter.SetColor(c, unEditable)
            End If
        End Sub
        Friend Function BlocksMouse(ByRef m As Message, ByVal editable As Boolean, ByVal c As Control) As Boolean
            If editable OrElse Not (m.Msg = &H201 OrElse m.Msg = &H203 OrElse m.Msg = &H20A) Then Return False
            If m.Msg = &H201 Then c.Focus()
            Return True
        End Function
    End Module

    Public Class TELTANORLabel
        Inherits Label
        Public Property BorderColor As Color : Public Property BorderDashStyle As Drawing2D.DashStyle : Public Property BorderWidth As Single
        Public Property OnFocusForeColor As Color : Public Property WillDrawBorder As Boolean
    End Class

    Public Class TELTANORTextBox
        Inherits TextBox
        Private _editable As Boolean = True, _unEditable As Color, _saved As Color
        Public Property AllowNegativeNumbers As Boolean : Public Property AssociateLabel As Label : Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean : Public Property AssociateLabelPadding As Integer : Public Property AssociateLabelPosition As TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String : Public Property BackColorOnFocus As Color : Public Property ChangeBackColorOnFocus As Boolean
        Public Property ContentSpec As TELTANORTextSpec : Public Property EnforceLowerCase As Boolean : Public Property EnforceNormalCase As Boolean
        Public Property EnforceUpperCase As Boolean : Public Property HasAssociateLabel As Boolean : Public Property MoneyPrecision As Integer

        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value : [ReadOnly] = Not value
                PaintEditable(Me, value, _unEditable, _saved)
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
    End Class

    Public Class TELTANORCheckBox
        Inherits CheckBox
        Public Property Editable As Boolean = True

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            If Editable OrElse Not AutoCheck Then MyBase.OnClick(e) : Return
            AutoCheck = False
            Try
                MyBase.OnClick(e)
            Finally
                AutoCheck = True
            End Try
        End Sub
    End Class

    Public Class TELTANORComboBox
        Inherits ComboBox
        Private _editable As Boolean = True, _unEditable As Color, _saved As Color
        Public Property AssociateLabel As Label : Public Property AssociateLabelAutoSize As Boolean : Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer : Public Property AssociateLabelPosition As TELTANORCaptionlabelPosition : Public Property AssociateLabelText As String
        Public Property GrowOnGotFocus As Boolean : Public Property GrowToFit As TELTANORControlGrowToFitSpecs : Public Property HasAssociateLabel As Boolean
        Public Property IsMasterFile As Boolean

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

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public Sub AddItem(ByVal text As String, ByVal tag As Object)
            Items.Add(New SharedClasses.TELTANORListItem(text, tag))
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            If Not BlocksMouse(m, _editable, Me) Then MyBase.WndProc(m)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not _editable Then e.SuppressKeyPress = True
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not _editable Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    Public Class TELTANORDateTimePicker
        Inherits DateTimePicker
        Public Shared ReadOnly ZERO_DATE As Date = #12/31/1899#
        Private _editable As Boolean = True, _unEditable As Color, _saved As Color
        Private _cleared As Boolean, _format As DateTimePickerFormat, _customFormat As String, _typed As String = ""
        Public Property AssociateLabel As Label : Public Property AssociateLabelAutoSize As Boolean : Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer : Public Property AssociateLabelPosition As TELTANORCaptionlabelPosition : Public Property AssociateLabelText As String
        Public Property DateOnError As TELTANORDateOnErrorSpecs : Public Property DateTimeFormat As TELTANORDateTimeFormat : Public Property HasAssociateLabel As Boolean
        Public Property Style As TELTANORDatePickerStyle

        Public ReadOnly Property DateOnScreen As Date
            Get
                Return If(_cleared, ZERO_DATE, MyBase.Value.Date)
            End Get
        End Property

        Public ReadOnly Property MaskedTB As Control
            Get
                Return Me
            End Get
        End Property

        Public Shadows Property Value As Date
            Get
                Return MyBase.Value
            End Get
            Set(ByVal value As Date)
                If value <= ZERO_DATE Then ClearDate() : Return
                MyBase.Value = value : ShowDate()
            End Set
        End Property

        Public Sub ClearDate()
            _typed = "" : ShowInstead(" ")
        End Sub

        ''' <summary>Shows a text in place of the date (Mono repaints no format change by itself); DateOnScreen is then the zero date.</summary>
        Private Sub ShowInstead(ByVal text As String)
            If Not _cleared Then _format = Format : _customFormat = CustomFormat
            _cleared = True
            Format = DateTimePickerFormat.Custom : CustomFormat = text : Invalidate()
        End Sub

        Private Sub ShowDate()
            _typed = ""
            If Not _cleared Then Return
            _cleared = False
            CustomFormat = _customFormat : Format = _format : Invalidate()
        End Sub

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

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            ShowDate() : MyBase.OnValueChanged(e)
        End Sub

        Protected Overrides Sub OnCloseUp(ByVal e As EventArgs)
            ShowDate() : MyBase.OnCloseUp(e)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            If Not BlocksMouse(m, _editable, Me) Then MyBase.WndProc(m)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not _editable Then e.SuppressKeyPress = True
        End Sub

        ''' <summary>Digits are typed as MMddyyyy (a "/" after one digit pads it) and shown as typed; the eighth makes the date.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not _editable OrElse Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "/"c OrElse e.KeyChar = ChrW(Keys.Back)) Then MyBase.OnKeyPress(e) : Return
            e.Handled = True
            If e.KeyChar = ChrW(Keys.Back) Then
                Dim digits As String = If(_cleared, _typed, MyBase.Value.ToString("MMddyyyy"))
                _typed = If(digits = "", "", digits.Substring(0, digits.Length - 1))
            ElseIf e.KeyChar = "/"c Then
                If Not _cleared Then Return
                If _typed.Length = 1 OrElse _typed.Length = 3 Then _typed = _typed.Insert(_typed.Length - 1, "0")
            ElseIf _typed.Length < 8 Then
                _typed &= e.KeyChar
            End If
            Dim typedDate As Date
            If Date.TryParseExact(_typed, "MMddyyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, typedDate) AndAlso typedDate > ZERO_DATE AndAlso typedDate <= MaxDate Then Value = typedDate : Return
            Dim shown As String = _typed
            If shown.Length > 4 Then shown = shown.Insert(4, "/")
            If shown.Length > 2 Then shown = shown.Insert(2, "/")
            ShowInstead(If(shown = "", " ", "'" & shown & "'"))
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If _typed <> "" Then ClearDate()
            MyBase.OnLeave(e)
        End Sub
    End Class

End Namespace
