''' <summary>
''' Collects the report options from its controls, builds them into a fixed-layout text record and
''' wraps that record in a request header. The shared Send method reads the record through the form
''' instance held by EntryPoint, so that instance must be loaded and filled in before Send is
''' called. On Load, every input is cleared and the account class masks are set up for the user's
''' district and year values. GetRequiredFields lets callers find the group-box controls tagged "R"
''' so they can be validated.
''' </summary>
Public Class ucPP0704

    Public Shared ReadOnly Property MySize() As System.Drawing.Size
        Get
            Return New System.Drawing.Size(561, 501)
        End Get
    End Property

    Public Sub ClearField()
        qtxtReportTitle.Clear()
        qtbFY.Clear()
        qdpFrom.ClearDate()
        qdpTo.ClearDate()
        ' Index 0 assumes each combo box already holds at least one item.
        qcbSortOption.SelectedIndex = 0
        qcbDescriptionSelect.SelectedIndex = 0
        qtbDescription.Clear()
        UcAccountClassMasks1.ClearField()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        '01 & 02 & 03
        Dim newmsgSend As String
        Dim DINO As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim YEAR As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim SITE As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite.PadLeft(4, "0"c)
        '04 
        Dim Prog As String = "PP0704ST.!PJSCH.!PACT         "
        '05
        Dim Logins As String = "USERNAMEPASSWORDACCOUNT1PP"
        '06
        Dim Datas As String = EntryPoint._PP0704form.PP0704.GetData
        '07
        Dim datalenght As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Datas.Length, 4, "0"c, False)
        ' The header order is the program field, eight spaces, then DINO, SITE and YEAR (not their
        ' declaration order), the fixed login field, the four-character data length and finally
        ' the data itself.
        newmsgSend = Prog & Space(8) & DINO & SITE & YEAR & Logins & datalenght & Datas
        msgSend = newmsgSend
    End Sub
    Private Function GetData() As String
        Dim mysb As New System.Text.StringBuilder(2000)
        With mysb
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(qtxtReportTitle.Text), 30, " "c, True))
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(qtbFY.Text), 2, " "c, True))
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(getMMDDYYYYFromDate(qdpFrom.DateOnScreen), 10, " "c, True))
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(getMMDDYYYYFromDate(qdpTo.DateOnScreen), 10, " "c, True))

            ' The fields before the masks total 182 characters: 30+2+10+10, one space, the sort
            ' character, 40 spaces, the selector character, 30 for the description and 57 spaces.
            .Append(Space(1))
            ' Only the first character of the chosen option text is sent.
            .Append(qcbSortOption.Text.Substring(0, 1))
            .Append(Space(40))
            .Append(qcbDescriptionSelect.Text.Substring(0, 1))
            .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(qtbDescription.Text, 30, " "c, True))

            .Append(Space(57))
            .Append(UcAccountClassMasks1.GetValuesAsString)
        End With
        Return mysb.ToString
    End Function
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbFY.KeyPress
        If Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
            e.Handled = True
        End If

        ' This runs after the digit check, so Backspace (code 8) is let through even though it
        ' falls outside 0-9.
        If Asc(e.KeyChar) = Keys.Back Then
            e.Handled = False
        End If
    End Sub
    Private Sub ucPP0704_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearField()
        UcAccountClassMasks1.SetupAcctClasses(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)
    End Sub

    Friend Function GetRequiredFields() As System.Windows.Forms.Control()
        Dim edit() As System.Windows.Forms.Control = Nothing
        Dim counter As Integer = 0
        ' Only direct children of grpGroupBox are scanned; controls nested deeper are not checked.
        For Each c As Control In Me.grpGroupBox.Controls
            If (Not c.Tag Is Nothing) AndAlso (c.GetType IsNot GetType(TELTANORSystem.GUI.Controls.TELTANORLabel)) AndAlso (c.Visible()) AndAlso _
              (c.Tag.GetType Is GetType(String)) AndAlso (Trim(CStr(c.Tag)) = "R") Then
                ' The array grows by one for each match and keeps the earlier entries.
                ReDim Preserve edit(counter)
                edit(counter) = c
                counter = counter + 1
            End If
        Next
        ' Returns Nothing, not an empty array, when no control matches.
        Return edit
    End Function


    'make sure all text in text box is selected when the text box gets the focus
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbDescription.Enter, qtbFY.Enter, qtxtReportTitle.Enter
        Dim box As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
        If box IsNot Nothing Then
            box.SelectAll()

        End If

    End Sub

End Class
