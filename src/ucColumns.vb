' A user control holding five or six short text boxes that edit a list of column codes. The Count
' property decides whether the sixth box is shown and how wide the control is, and every read or
' write path checks the same count. SetValues and the selector's ReturnData fill the boxes from an
' array, while GetValues, GetValuesAsString and SetupData read them back trimmed and widened to
' two characters. The button opens a selector dialog whose SetupData and ReturnData events, caught
' through the WithEvents field, carry the values out and back while ShowDialog runs.
Option Strict On
Option Explicit On

Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports System.Windows.Forms

Public Class ucColumns
    ''' <summary>
    ''' Declared WithEvents so the SetupData and ReturnData handlers attach as soon as a new form is
    ''' assigned to it.
    ''' </summary>
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' The Count setter keeps this at 5 or 6, and the array sizes below depend on that.
    ''' </summary>
    Private _Count As Integer = 5

    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.DefaultValue(5)>
    <System.ComponentModel.Category("Custom")>
    Public Property Count As Integer
        Get
            Return Me._Count
        End Get

        Set(ByVal value As Integer)
            ' Values outside 5 to 6 are ignored without error, which keeps the old count and
            ' layout. Setting 6 shows the sixth box and widens the control from 275 to 311.
            If value >= 5 And value <= 6 Then
                Me._Count = value
                If value = 5 Then
                    Me.qtbColumn6.Visible = False
                    Me.Width = 275
                Else
                    Me.qtbColumn6.Visible = True
                    Me.Width = 311
                End If
            End If
        End Set
    End Property

    Public Sub ClearField()
        Me.qtbColumn1.Clear()
        Me.qtbColumn2.Clear()
        Me.qtbColumn3.Clear()
        Me.qtbColumn4.Clear()
        Me.qtbColumn5.Clear()
        Me.qtbColumn6.Clear()
    End Sub

    ''' <summary>
    ''' Clearing first means boxes beyond the array's length end up empty. A null array leaves every
    ''' box empty, and entries past the sixth are dropped.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        Me.ClearField()

        If Not values Is Nothing Then
            If values.Length > 0 Then Me.qtbColumn1.Text = values(0)
            If values.Length > 1 Then Me.qtbColumn2.Text = values(1)
            If values.Length > 2 Then Me.qtbColumn3.Text = values(2)
            If values.Length > 3 Then Me.qtbColumn4.Text = values(3)
            If values.Length > 4 Then Me.qtbColumn5.Text = values(4)
            If values.Length > 5 Then Me.qtbColumn6.Text = values(5)
        End If
    End Sub

    Public Function GetValues(Optional ByVal padvalues As Boolean = True) As String()
        Dim s() As String

        ' ReDim takes the upper bound, so 4 gives five slots and 5 gives six.
        If Me._Count = 5 Then
            ReDim s(4)
        Else
            ReDim s(5)
        End If

        s(0) = Trim(Me.qtbColumn1.Text)
        s(1) = Trim(Me.qtbColumn2.Text)
        s(2) = Trim(Me.qtbColumn3.Text)
        s(3) = Trim(Me.qtbColumn4.Text)
        s(4) = Trim(Me.qtbColumn5.Text)

        If Me._Count = 6 Then s(5) = Trim(Me.qtbColumn6.Text)

        ' PadRight only widens a string, so "R" becomes "R " while a longer entry is left as it
        ' is.
        If padvalues Then
            For ctr As Integer = 0 To s.Length - 1
                s(ctr) = s(ctr).PadRight(2)
            Next
        End If

        Return s
    End Function

    Public Function GetValuesAsString() As String
        Dim s() As String

        If Me._Count = 5 Then
            ReDim s(4)
        Else
            ReDim s(5)
        End If

        s(0) = Trim(Me.qtbColumn1.Text)
        s(1) = Trim(Me.qtbColumn2.Text)
        s(2) = Trim(Me.qtbColumn3.Text)
        s(3) = Trim(Me.qtbColumn4.Text)
        s(4) = Trim(Me.qtbColumn5.Text)

        If Me._Count = 6 Then s(5) = Trim(Me.qtbColumn6.Text)

        For ctr As Integer = 0 To s.Length - 1
            s(ctr) = s(ctr).PadRight(2)
        Next

        ' With BU, PX, R, AX, FA and a count of 5, the join gives "BUPXR AXFA".
        Return Join(s, "").PadRight(10)

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only digits (codes 48 to 57) and backspace (code 8) get through. Any other key is marked
        ' handled, so the box ignores it.
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbColumn1.Enter, qtbColumn2.Enter, _
            qtbColumn3.Enter, qtbColumn4.Enter, qtbColumn5.Enter, qtbColumn6.Enter
        Dim tbx As TELTANORSystem.GUI.Controls.TELTANORTextBox

        tbx = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        ' Selecting the whole text lets typing replace a code instead of adding to it.
        If Not tbx Is Nothing Then tbx.SelectAll()
    End Sub

    Private Sub btnColumnSelections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColumnSelections.Click
        Dim arr() As String

        If Me._Count = 5 Then
            ReDim arr(4)
        Else
            ReDim arr(5)
        End If

        ' Empty boxes stay empty rather than being padded, and filled ones are normalized before
        ' the dialog reads them.
        If Trim(Me.qtbColumn1.Text) = "" Then
            arr(0) = ""
        Else
            arr(0) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn1.Text), 2, " "c, True)
        End If

        If Trim(Me.qtbColumn2.Text) = "" Then
            arr(1) = ""
        Else
            arr(1) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn2.Text), 2, " "c, True)
        End If

        If Trim(Me.qtbColumn3.Text) = "" Then
            arr(2) = ""
        Else
            arr(2) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn3.Text), 2, " "c, True)
        End If

        If Trim(Me.qtbColumn4.Text) = "" Then
            arr(3) = ""
        Else
            arr(3) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn4.Text), 2, " "c, True)
        End If

        If Trim(Me.qtbColumn5.Text) = "" Then
            arr(4) = ""
        Else
            arr(4) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn5.Text), 2, " "c, True)
        End If

        If Me._Count = 6 Then
            If Trim(Me.qtbColumn6.Text) = "" Then
                arr(5) = ""
            Else
                arr(5) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn6.Text), 2, " "c, True)
            End If

        End If

        Me.qtbColumn1.Text = arr(0)
        Me.qtbColumn2.Text = arr(1)
        Me.qtbColumn3.Text = arr(2)
        Me.qtbColumn4.Text = arr(3)
        Me.qtbColumn5.Text = arr(4)

        If Me._Count = 6 Then Me.qtbColumn6.Text = arr(5)

        ' The field must be assigned before ShowDialog, because that assignment hooks the events.
        ' The dialog is disposed once it closes.
        Me._SelectorForm = New frmMasterFileSelect("useevents", "columns", False, True)
        Me._SelectorForm.ShowDialog()
        Me._SelectorForm.Dispose()
    End Sub

    Private Sub _SelectorForm_ReturnData(ByVal s() As String) Handles _SelectorForm.ReturnData
        ' Each box is written only when the array reaches that index, so a shorter result leaves
        ' the later boxes unchanged.
        If s.Length > 0 Then Me.qtbColumn1.Text = s(0)
        If s.Length > 1 Then Me.qtbColumn2.Text = s(1)
        If s.Length > 2 Then Me.qtbColumn3.Text = s(2)
        If s.Length > 3 Then Me.qtbColumn4.Text = s(3)
        If s.Length > 4 Then Me.qtbColumn5.Text = s(4)
        If s.Length > 5 Then Me.qtbColumn6.Text = s(5)
    End Sub

    ''' <summary>
    ''' Both parameters are ByRef, so the dialog receives the array and the count built here.
    ''' itemCount comes from Count, which gives five or six slots.
    ''' </summary>
    Private Sub _SelectorForm_SetupData(ByRef s() As String, ByRef itemCount As Integer) Handles _SelectorForm.SetupData
        itemCount = Me.Count

        ReDim s(itemCount - 1)

        s(0) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn1.Text), 2, " "c, True)
        s(1) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn2.Text), 2, " "c, True)
        s(2) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn3.Text), 2, " "c, True)
        s(3) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn4.Text), 2, " "c, True)
        s(4) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn5.Text), 2, " "c, True)

        If itemCount > 5 Then
            s(5) = CoreRoutines.GetFixedLengthString(Trim(Me.qtbColumn6.Text), 2, " "c, True)
        End If
    End Sub

    Private Sub ucColumn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.btnColumnSelections.Image = TELTANORGlobal.GetTELTANORIcon("icoPROPS16").ToBitmap
        Me.btnColumnSelections.Text = ""

        Me.ClearField()
        Me.qtbColumn1.Text = "BU"
        Me.qtbColumn2.Text = "PX"
        Me.qtbColumn3.Text = "R"
        Me.qtbColumn4.Text = "AX"

        ' The FA code goes to the last visible box, so with a count of 6 the fifth box starts
        ' empty.
        If Me.Count = 5 Then
            Me.qtbColumn5.Text = "FA"
            Me.qtbColumn6.Text = ""
        ElseIf Me.Count = 6 Then
            Me.qtbColumn5.Text = ""
            Me.qtbColumn6.Text = "FA"
        End If
    End Sub
End Class
