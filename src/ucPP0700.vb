' Builds a fixed-layout request string for the PP0700 report from this control's inputs, and keeps
' those inputs tidy. ClearField and the Load handler reset the fields before the account-class
' masks are set up for the user's district and year. Send prefixes a header to the text from
' GetData, which lays out fixed-width fields in a set order. GetRequiredFields finds controls
' tagged "R" so callers can check them.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Logging
Imports System.Text
Public Class ucPP0700
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(561, 464)
        End Get
    End Property

    Public Sub ClearField()
        Me.qtbReportTitle.Clear()
        Me.qtbFY.Clear()
        Me.qdpEffDate.ClearDate()
        Me.qcbSortOption.SelectedIndex = 0
        Me.UcAccountClassMasks1.ClearField()
    End Sub

    ''' <summary>
    ''' The payload comes from the shared _PP0700form.PP0700 instance, not from an argument. PadLeft
    ''' only pads, so a value longer than its width widens the header and shifts every later field.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim DiStr As String = UserDiNo.PadLeft(2, "0")
        Dim YrStr As String = UserYear.PadLeft(2, "0")
        Dim SiteStr As String = UserSite.PadLeft(4, "0")

        Dim Dibase As String = "PP0700ST.!PJSCH.!PACT         "
        Dim UsrPass As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim data As String = _PP0700form.PP0700.GetData()
        ' The payload length is sent as a 4-character field filled with "0".
        Dim len As String = CoreRoutines.GetFixedLengthString(data.Length, 4, "0"c, False)
        msgSend = Dibase & Space(8) & DiStr & SiteStr & YrStr & UsrPass & len & data
    End Sub

    Private Function GetData() As String
        Dim sb As New System.Text.StringBuilder(2000)
        With sb
            ' report title. 30 characters.
            .Append(CoreRoutines.GetFixedLengthString(Me.qtbReportTitle.Text, 30, " "c, True))
            ' fiscal year.   2 characters.
            'Ticket #QSSNET439  Allow user to change the FY on the budgeted FTE report
            .Append(CoreRoutines.GetFixedLengthString(_PP0700form.PP0700.qtbFY.Text, 2, " "c, True))
            ' effective date  8 characters.
            .Append(getMMDDYYYYFromDate(qdpEffDate.DateOnScreen))
            ' phone extension 2 spaces.
            .Append(Space(2))
            ' Acct title      11 spaces.
            .Append(Space(11))
            ' Sort option 1 or 2 or 3.
            .Append(Me.qcbSortOption.Text.Substring(0, 1))
            .Append(Space(128))
            .Append(Me.UcAccountClassMasks1.GetValuesAsString)
        End With
        Return sb.ToString

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbFY.KeyPress

        ' Both tests run in order, so this one blocks every non-digit, backspace included, and the
        ' next test then allows backspace again.
        If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = Asc(vbBack) Then
            e.Handled = False
        End If

    End Sub

    Private Sub ucPP0700_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ClearField()
        UcAccountClassMasks1.SetupAcctClasses(UserDiNo, UserYear)
    End Sub

    Friend Function GetRequiredFields() As Control()
        ' This stays Nothing when no field qualifies, so callers must handle a null result. Each
        ' match grows the array by one.
        Dim ctlRequiredFields As Control() = Nothing
        Dim RequiredFieldContainer As Integer = 0
        Dim c As Control
        ' Only direct children of grpGroupBox are checked. Labels, hidden controls and untagged
        ' controls are skipped.
        For Each c In Me.grpGroupBox.Controls
            If c.Tag Is Nothing Then

            ElseIf c.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then

            ElseIf Not c.Visible Then

            ElseIf c.Tag.GetType Is GetType(String) AndAlso Trim(c.Tag) = "R" Then
                ' The size of an array can always be changed.
                ReDim Preserve ctlRequiredFields(RequiredFieldContainer)

                ctlRequiredFields(RequiredFieldContainer) = c
                'record that we've found one
                RequiredFieldContainer += 1
            End If

        Next
        Return ctlRequiredFields
    End Function

    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles qtbFY.Enter, qtbReportTitle.Enter
        Dim qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox
        qtb = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        ' Selecting all on entry makes typed text replace the old value.
        If qtb IsNot Nothing Then qtb.SelectAll()
    End Sub
End Class
