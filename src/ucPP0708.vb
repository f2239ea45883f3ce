' Holds the inputs for report PP0708 and turns them into one fixed-width request message. On load
' it clears the fields, sets up account classes for the user's DiNo and year, and seeds the
' default column codes. Send builds a header from the user's padded DiNo, site and year, then adds
' a 4-character length and the string that GetData builds from the shared form's control.
' GetRequiredFields collects the controls in the group box that are tagged "R".
Imports TELTANORSystem.TELTANORNetBase

Public Class ucPP0708

    Public Shared ReadOnly Property MySize() As Size
        Get
            MySize = New Size(561, 533)
        End Get
    End Property


    Public Sub ClearField()
        qtxtReportTitle.Clear()
        qtbFY.Clear()

        qdpFrom.ClearDate()
        qdpTo.ClearDate()

        ' The sort option goes back to its first entry, and GetData reads the first character of
        ' its text.
        qcbSortOption.SelectedIndex = 0

        qchkOverdrawn.Checked = False

        Me.UcColumns1.ClearField()
        Me.UcAccountClassMasks1.ClearField()

    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        Dim strDINO As String
        Dim strYear As String
        Dim strSite As String

        ' PadLeft only lengthens, so a year of "7" becomes "07", but a longer value is not cut.
        strDINO = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        strYear = TELTANORClass.UserYear.PadLeft(2, "0"c)
        strSite = TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim sendMsg As String
        sendMsg = "PP0708ST.!PJSCH.!PACT         "
        ' The header has 8 spaces, then DiNo (2), site (4) and year (2), in this order.
        sendMsg = sendMsg & Space(8) & strDINO & strSite & strYear
        sendMsg = sendMsg & "USERNAMEPASSWORDACCOUNT1PP"

        Dim strDataString As String
        ' Send is Shared, so it reads the data from the control on EntryPoint's PP0708 form, not
        ' from any instance that calls it.
        strDataString = EntryPoint._PP0708form.PP0708.GetData
        Dim intMsgLen As String
        ' The data's length is written as a 4-character field padded with '0' and placed just
        ' before the data.
        intMsgLen = GetFixedLengthString(strDataString.Length, 4, "0"c, False)
        msgSend = sendMsg & intMsgLen & strDataString

    End Sub
    '
    Private Function GetData() As String
        ' Each field's position depends on the widths before it: title 30, year 2, two dates of
        ' 10, one flag, one sort code, 71 spaces, column values, 47 spaces, then masks.
        Dim bld As New System.Text.StringBuilder(2000)
        With bld
            .Append(GetFixedLengthString(Trim(qtxtReportTitle.Text), 30, " "c, True))
            .Append(GetFixedLengthString(Trim(qtbFY.Text), 2, " "c, True))
            .Append(GetFixedLengthString(getMMDDYYYYFromDate(qdpFrom.DateOnScreen), 10, " "c, True))
            .Append(GetFixedLengthString(getMMDDYYYYFromDate(qdpTo.DateOnScreen), 10, " "c, True))
            .Append(BooleanToHPYesNo(qchkOverdrawn.Checked))
            ' Only the first character of the sort text is sent, and an empty text makes Substring
            ' throw.
            .Append(qcbSortOption.Text.Substring(0, 1))
            .Append(Space(71))
            .Append(UcColumns1.GetValuesAsString)
            .Append(Space(47))
            .Append(UcAccountClassMasks1.GetValuesAsString)

        End With
        Return bld.ToString
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbFY.KeyPress
        ' Only digits (ASCII 48 to 57) get through; the next line re-allows backspace (8), which
        ' this check rejects first.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub ucPP0708_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearField()
        UcAccountClassMasks1.SetupAcctClasses(TELTANORClass.UserDiNo, TELTANORClass.UserYear)

        ' These are five 2-character column codes in order.
        Dim strings(4) As String
        strings(0) = "BU"
        strings(1) = "PX"
        strings(2) = "R " 'pad with a space cause the letter must be in first char position
        strings(3) = "AX"
        strings(4) = "FA"
        UcColumns1.SetValues(strings)

    End Sub

    ''' <summary>
    ''' Gets the controls on the ucPP0708 screen that are tagged as required ("R");
    ''' only gets controls in grpgroupbox
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetRequiredFields() As Control()
        ' The result stays Nothing when no control matches, and it grows by one element per match.
        Dim listControls() As Control = Nothing
        Dim intIndex As Integer = 0

        Dim ctrl As Control
        For Each ctrl In Me.grpGroupBox.Controls

            If Not ctrl.Tag Is Nothing Then
                ' Labels are skipped even when they carry the "R" tag.
                If Not ctrl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) Then
                    If ctrl.Visible Then
                        If ctrl.Tag.GetType Is GetType(String) Then
                            ' Only String tags count, and spaces around "R" are trimmed before
                            ' comparing.
                            If Trim(CStr(ctrl.Tag)) = "R" Then
                                ReDim Preserve listControls(intIndex)
                                listControls(intIndex) = ctrl
                                intIndex += 1
                            End If
                        End If

                    End If
                End If
            End If

        Next

        Return listControls
    End Function
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtReportTitle.Enter, qtbFY.Enter
        ' TryCast leaves senders that are not TELTANORTextBox untouched.
        Dim tb As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If tb IsNot Nothing Then tb.SelectAll()
    End Sub

    Private Sub UcAccountClassMasks1_Load(sender As Object, e As EventArgs) Handles UcAccountClassMasks1.Load

    End Sub
End Class
