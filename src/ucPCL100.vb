' Collects a report name, a PO number range, a payable number range and a sort option, and turns
' them into one fixed-width request message. Load calls ClearField, so the panel always opens
' blank with no sort chosen. Send puts a header built from the signed-on district, site and year
' in front of the 63-character body that GetData builds field by field. The form can use
' GetRequiredFields to find the visible controls it must check. The four number boxes take only
' digits and backspace from the keyboard.
Imports TELTANORSystem.TELTANORNetBase
Imports System.Text
Public Class ucPCL100
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(561, 230)
        End Get
    End Property

    Public Sub ClearField()
        Me.qtxtReportName.Clear()
        Me.qtxtRefFrom.Clear()
        Me.qtxtRefTo.Clear()
        Me.qtxtPayFrom.Clear()
        Me.qtxtPayTo.Clear()
        ' No sort option until the user picks one; the form's check asks for it.
        Me.qcboSortBy.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Unlike the PP07xx panels Send is not Shared: it sends this panel's own entries.
    ''' </summary>
    Public Sub Send(ByRef msgSend As String)
        ' PadLeft only lengthens, so a value longer than its width passes through whole and moves
        ' every later part of the message.
        Dim DiStr As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim YrStr As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim SiteStr As String = TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim Dibase As String = "PCL100ST.!PJSCH.!PACT         "
        Dim UsrPass As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim data As String = GetData()
        ' This is the body length as a 4-character count; it is 63 when every field keeps its
        ' width.
        Dim len As String = CoreRoutines.GetFixedLengthString(data.Length, 4, "0"c, False)
        ' The order of the pieces is the message layout. For example, district 5, site 12 and year
        ' 24 give "05", "0012" and "24" after the 8 spaces.
        msgSend = Dibase & Space(8) & DiStr & SiteStr & YrStr & UsrPass & len & data
    End Sub

    ''' <summary>
    ''' Report name 30, PO from/to 8 each, payable from/to 8 each (numbers zero-filled, blank stays
    ''' blank), sort option 1: 63 characters.
    ''' </summary>
    Private Function GetData() As String
        Dim sb As New StringBuilder(63)
        With sb
            .Append(CoreRoutines.GetFixedLengthString(Trim(Me.qtxtReportName.Text), 30, " "c, True))
            .Append(NumberField(Me.qtxtRefFrom.Text))
            .Append(NumberField(Me.qtxtRefTo.Text))
            .Append(NumberField(Me.qtxtPayFrom.Text))
            .Append(NumberField(Me.qtxtPayTo.Text))
            ' After ClearField the combo text is empty, so the appended space gives a blank sort
            ' character and keeps the body at 63.
            .Append(Mid(Me.qcboSortBy.Text & " ", 1, 1))
        End With
        Return sb.ToString
    End Function

    Private Shared Function NumberField(ByVal s As String) As String
        ' A blank bound becomes 8 spaces, not zeros, so "no limit" stays distinct from 0.
        If Trim(s) = "" Then Return Space(8)
        Return CoreRoutines.GetFixedLengthString(Trim(s), 8, "0"c, False)
    End Function

    ''' <summary>
    ''' Only direct children of grpGroupBox are scanned. The result is Nothing, not an empty array,
    ''' when no visible control is tagged "R".
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim ctlRequiredFields As Control() = Nothing
        Dim RequiredFieldContainer As Integer = 0
        For Each c As Control In Me.grpGroupBox.Controls
            ' The TypeOf test keeps Trim away from non-string tags.
            If TypeOf c.Tag Is String AndAlso Trim(c.Tag) = "R" AndAlso c.Visible Then
                ReDim Preserve ctlRequiredFields(RequiredFieldContainer)
                ctlRequiredFields(RequiredFieldContainer) = c
                RequiredFieldContainer += 1
            End If
        Next
        Return ctlRequiredFields
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtxtRefFrom.KeyPress, qtxtRefTo.KeyPress, qtxtPayFrom.KeyPress, qtxtPayTo.KeyPress
        ' Only character codes 48–57 (the digits) and 8 (backspace) get through; "A" (65), for
        ' example, is swallowed.
        If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) And Asc(e.KeyChar) <> 8 Then e.Handled = True
    End Sub

    Private Sub ucPCL100_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ClearField()
    End Sub

    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles qtxtReportName.Enter, qtxtRefFrom.Enter, qtxtRefTo.Enter, qtxtPayFrom.Enter, qtxtPayTo.Enter
        ' TryCast leaves any other sender untouched instead of throwing.
        Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If qtb IsNot Nothing Then qtb.SelectAll()
    End Sub
End Class
