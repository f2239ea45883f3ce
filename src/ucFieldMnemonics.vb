Option Strict On
Option Explicit On

Imports TELTANORSystem.GUI.Controls

Public Class ucFieldMnemonics

    ''' <summary>
    ''' Raised when the user leaves a box whose text changed, with the values as GetValues(False).
    ''' </summary>
    Public Event Changed(ByVal values() As String)
    ''' <summary>
    ''' Raised with the box check's status text: "" when the box is blank or holds a defined
    ''' mnemonic.
    ''' </summary>
    Public Event Message(ByVal value As String)

    ''' <summary>
    ''' Width of one mnemonic slot in the record (BfspAcField) and in GetValuesAsString.
    ''' </summary>
    Private Const MNEMONIC_LEN As Integer = 8
    Private _Count As Integer = 8
    Private _Boxes As New List(Of TELTANORTextBox)
    Private _Dirty As Boolean
    Private _ParentIsClosing As Boolean

    Public Sub New()
        InitializeComponent()
        ' The default Count's boxes exist from the start; setting Count rebuilds them.
        Me.CreateBoxes()
    End Sub

    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.DefaultValue(8)>
    <System.ComponentModel.Category("Custom")>
    Public Property Count As Integer
        Get
            Return Me._Count
        End Get
        Set(ByVal value As Integer)
            If value > 0 Then
                Me._Count = value
                Me.CreateBoxes()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Custom")>
    Public Property Title As String
        Get
            Return Me.lblTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblTitle.Text = value
            Me.LayoutBoxes()
        End Set
    End Property

    ''' <summary>
    ''' While True the boxes are not checked and no event is raised.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ParentIsClosing As Boolean
        Get
            Return Me._ParentIsClosing
        End Get
        Set(ByVal value As Boolean)
            Me._ParentIsClosing = value
        End Set
    End Property

    Public Sub ClearField()
        For Each tb As TELTANORTextBox In Me._Boxes
            tb.Clear()
        Next
        Me._Dirty = False
    End Sub

    ''' <summary>
    ''' Boxes past the end of values (all boxes when it is Nothing) end up empty; extra values are
    ''' ignored.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        Me.ClearField()
        If values Is Nothing Then Exit Sub
        For i As Integer = 0 To Math.Min(values.Length, Me._Count) - 1
            Me._Boxes(i).Text = Trim(values(i)).ToUpper
        Next
        Me._Dirty = False
    End Sub

    ''' <summary>
    ''' One value per box; with pad each is upper-cased and padded to the slot width.
    ''' </summary>
    Public Function GetValues(Optional ByVal pad As Boolean = True) As String()
        Dim s(Me._Count - 1) As String
        For i As Integer = 0 To Me._Count - 1
            s(i) = Trim(Me._Boxes(i).Text).ToUpper
            If pad Then s(i) = s(i).PadRight(MNEMONIC_LEN)
        Next
        Return s
    End Function

    ''' <summary>
    ''' The values padded to the slot width and joined: always Count * 8 characters.
    ''' </summary>
    Public Function GetValuesAsString() As String
        Return Join(Me.GetValues(True), "")
    End Function

    ''' <summary>
    ''' True when every non-blank value is a mnemonic of the field master. bad is resized to hold
    ''' the undefined ones (empty when all are valid).
    ''' </summary>
    Public Function AllValid(ByRef bad() As String) As Boolean
        Dim undefined As New List(Of String)
        For Each s As String In Me.GetValues(False)
            If s <> "" AndAlso Not IsDefined(s) Then undefined.Add(s)
        Next
        bad = undefined.ToArray
        Return undefined.Count = 0
    End Function

    Private Shared Function IsDefined(ByVal mnemonic As String) As Boolean
        If modDistricts._dtM_Field_Master Is Nothing Then Return False
        For Each dr As DataRow In modDistricts._dtM_Field_Master.Rows
            If String.Equals(Trim(dr("FieldMnemonic").ToString), mnemonic, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Private Sub CreateBoxes()
        Dim values() As String = Nothing
        If Me._Boxes.Count > 0 Then values = Me.GetValues(False)
        For Each tb As TELTANORTextBox In Me._Boxes
            Me.Controls.Remove(tb)
            tb.Dispose()
        Next
        Me._Boxes.Clear()

        For i As Integer = 0 To Me._Count - 1
            Dim tb As New TELTANORTextBox()
            tb.Name = "qtbMnemonic" & (i + 1).ToString
            tb.EnforceUpperCase = True
            tb.CharacterCasing = CharacterCasing.Upper
            tb.MaxLength = MNEMONIC_LEN
            tb.TabIndex = i + 1
            AddHandler tb.Enter, AddressOf Me.TextBox_Enter
            AddHandler tb.TextChanged, AddressOf Me.TextBox_TextChanged
            AddHandler tb.Validated, AddressOf Me.TextBox_Validated
            Me._Boxes.Add(tb)
            Me.Controls.Add(tb)
        Next
        Me.LayoutBoxes()
        Me.SetValues(values)
    End Sub

    ''' <summary>
    ''' The boxes share the width right of the title.
    ''' </summary>
    Private Sub LayoutBoxes()
        If Me._Boxes.Count = 0 Then Exit Sub
        Dim left As Integer = Me.lblTitle.Right + 4
        Dim stepWidth As Integer = Math.Max(24, (Me.ClientSize.Width - left) \ Me._Boxes.Count)
        For i As Integer = 0 To Me._Boxes.Count - 1
            Me._Boxes(i).SetBounds(left + i * stepWidth, 3, stepWidth - 4, 20)
        Next
    End Sub

    Private Sub ucFieldMnemonics_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.LayoutBoxes()
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, TELTANORTextBox).SelectAll()
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me._Dirty = True
    End Sub

    Private Sub TextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me._ParentIsClosing OrElse Not Me._Dirty Then Exit Sub
        Me._Dirty = False

        Dim value As String = Trim(CType(sender, TELTANORTextBox).Text).ToUpper
        If value <> "" AndAlso Not IsDefined(value) Then
            RaiseEvent Message("Not a defined field mnemonic: " & value)
        Else
            RaiseEvent Message("")
        End If
        RaiseEvent Changed(Me.GetValues(False))
    End Sub

End Class
