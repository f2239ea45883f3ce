' Builds a fixed-layout request message from a small input panel holding a year field, a resync
' flag, a save-file choice and a save ID. Send takes the user's padded identifiers from
' TELTANORClass and gets the panel's data through the instance held by EntryPoint. It then puts
' the data's length in front of it. Load resets the fields, and the key, enter and validating
' handlers keep the year box numeric and select its text on entry.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports System.ComponentModel

Public Class ucPP0730

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(308, 183)
        End Get
    End Property

    Public Sub ClearField()
        qtbFY.Clear()
        ' Index 0 gives each combo a non-empty Text, which GetData needs because Substring(0, 1)
        ' throws on an empty string.
        qcblResyncFlag.SelectedIndex = 0
        qcbUseSaveFile.SelectedIndex = 0
        qtbSaveID.Clear()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        Dim DiNo As String = TELTANORClass.UserDiNo.PadLeft(2, CChar("0"))
        Dim Year As String = TELTANORClass.UserYear.PadLeft(2, CChar("0"))
        Dim Site As String = TELTANORClass.UserSite.PadLeft(4, CChar("0"))
        Dim App As String = "PP0730ST.!PJSCH.!PACT         "
        Dim SignOn As String = "USERNAMEPASSWORDACCOUNT1PP"
        ' Send is Shared, so it reads the panel through EntryPoint rather than from an instance of
        ' its own.
        Dim Data As String = EntryPoint._PP0730form.PP0730.GetData()
        Dim DataLen As String = CoreRoutines.GetFixedLengthString(Data.Length, 4, CChar("0"), False)
        ' Site comes before Year in the message, unlike the order they are declared in. DataLen
        ' counts only Data, not the header in front of it.
        msgSend = App & Space(8) & DiNo & Site & Year & SignOn & DataLen & Data
    End Sub

    Private Function GetData() As String
        ' Return a fixed length string
        Dim sbTemp As New System.Text.StringBuilder(2000)
        With sbTemp
            .Append(CoreRoutines.GetFixedLengthString(Trim(qtbFY.Text), 2, CChar("0"), False))
            .Append(qcblResyncFlag.Text.Substring(0, 1))
            Dim temp As String = qcbUseSaveFile.Text.Substring(0, 1)
            ' Only a choice starting with "R" sends "1"; every other choice sends "0".
            If temp = "R" Then
                .Append("1")
            Else
                .Append("0")
            End If
            .Append(CoreRoutines.GetFixedLengthString(Trim(qtbSaveID.Text), 6, " "c, True))
        End With
        Return sbTemp.ToString()
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbFY.KeyPress
        ' Non-digits are blocked first and backspace (code 8) is then allowed again, so these two
        ' checks must stay in this order.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub ucPP0730_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClearField()
    End Sub

    Friend Function GetRequiredFields() As Control()

        ' The array stays Nothing when no control qualifies, so callers get Nothing rather than an
        ' empty array.
        Dim ctls() As Control = Nothing
        Dim nIndex As Integer = 0
        For Each ctl As Control In grpGroupBox.Controls
            If ctl.Tag IsNot Nothing AndAlso
                ctl.GetType IsNot GetType(TELTANORLabel) AndAlso
                ctl.Visible AndAlso
                ctl.Tag.GetType Is GetType(String) AndAlso
                Trim(CStr(ctl.Tag)) = "R" Then
                ' The array grows by one for each match, and labels, hidden controls and controls
                ' without a string tag are skipped.
                ReDim Preserve ctls(nIndex)
                ctls(nIndex) = ctl
                nIndex += 1
            End If
        Next
        Return ctls
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbFY.Enter, qtbSaveID.Enter
        Dim theTextBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If theTextBox IsNot Nothing Then theTextBox.SelectAll()
    End Sub

    Private Sub NumericTELTANORTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbFY.Validating
        Dim theNumericTextBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If theNumericTextBox IsNot Nothing Then Call FormatNumericTextBox(theNumericTextBox, 0)
    End Sub

End Class
