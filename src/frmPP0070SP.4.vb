' Moves BFTE system parameters for one fiscal year between the server record and the form
' controls. RetrieveBFTESysParms fetches the record and hands it to SetValues, which fills the
' controls and keeps the record as OriginalBFTESysParms. GetValues later builds a new record from
' the controls, copying the run timestamps from that saved original unless a reset box is ticked,
' so SetValues must run before GetValues. Field mnemonics are checked against the field master
' table, and a sample layout string is shown for them. Checkbox handlers toggle only editable
' boxes, and the Next ID box is held to eight characters.
Option Explicit On
Option Strict On

Imports System.Text
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmPP0070SP
    Inherits System.Windows.Forms.Form

#Region " Private Methods"
    ''' <summary>
    ''' Builds a fresh record from the controls. Audit fields are blanked and IsDirty is cleared, so
    ''' the result carries no edit history of its own.
    ''' </summary>
    Private Function GetValues() As M_BFTE_SYS_PARMS

        Dim sp As New M_BFTE_SYS_PARMS("")

        ReDim sp.BfspAcField(7)
        sp.BfspAcField = UcFieldMnemonics1.GetValues(True)
        sp.BfspAcHeading = qtbFieldHeading.Text.Trim
        sp.BfspAcPrompt = qtbFieldPrompt.Text.Trim
        sp.BfspAuditDate = ZeroDate
        sp.BfspAuditId = ""
        sp.BfspAuditTime = 0
        sp.BfspCtlReqRange = BooleanToHPYesNo(qchkCtlReqRange.Checked)
        sp.BfspCtlReqSchedule = BooleanToHPYesNo(qchkControlsRequireSchedule.Checked)
        sp.BfspDist = TELTANORClass.UserDiNo
        sp.BfspEnforceBfte = BooleanToHPYesNo(qchkEnforceBfte.Checked)

        ' Packs the twelve RFU checkboxes into one string, one yes/no character per box, in the
        ' order box 1 to box 12; SetValues reads it back by position with Mid.
        Dim sb As New StringBuilder(12)
        sb.Append(BooleanToHPYesNo(qchkFlagRfu1.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu2.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu3.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu4.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu5.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu6.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu7.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu8.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu9.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu10.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu11.Checked))
        sb.Append(BooleanToHPYesNo(qchkFlagRfu12.Checked))
        sp.BfspFlagRfu = sb.ToString

        ' A ticked reset box clears the date, id and time of that run; otherwise the values loaded
        ' from the server are carried over unchanged.
        If qchkResetPP0020.Checked Then
            sp.BfspLastPp0020Date = ZeroDate
            sp.BfspLastPp0020Id = ""
            sp.BfspLastPp0020Time = 0
        Else
            sp.BfspLastPp0020Date = OriginalBFTESysParms.BfspLastPp0020Date
            sp.BfspLastPp0020Id = OriginalBFTESysParms.BfspLastPp0020Id
            sp.BfspLastPp0020Time = OriginalBFTESysParms.BfspLastPp0020Time
        End If

        If qchkResetPP02PO.Checked Then
            sp.BfspLastPp02poDate = ZeroDate
            sp.BfspLastPp02poId = ""
            sp.BfspLastPp02poTime = 0
        Else
            sp.BfspLastPp02poDate = OriginalBFTESysParms.BfspLastPp02poDate
            sp.BfspLastPp02poId = OriginalBFTESysParms.BfspLastPp02poId
            sp.BfspLastPp02poTime = OriginalBFTESysParms.BfspLastPp02poTime
        End If

        ' The RFU run stamp has no reset box and is always copied from the loaded record.
        sp.BfspLastRfuDate = OriginalBFTESysParms.BfspLastRfuDate
        sp.BfspLastRfuId = OriginalBFTESysParms.BfspLastRfuId
        sp.BfspLastRfuTime = OriginalBFTESysParms.BfspLastRfuTime

        If qchkResetSync.Checked Then
            sp.BfspLastSynchDate = ZeroDate
            sp.BfspLastSynchId = ""
            sp.BfspLastSynchTime = 0
        Else
            sp.BfspLastSynchDate = OriginalBFTESysParms.BfspLastSynchDate
            sp.BfspLastSynchId = OriginalBFTESysParms.BfspLastSynchId
            sp.BfspLastSynchTime = OriginalBFTESysParms.BfspLastSynchTime
        End If

        sp.BfspLockPos = BooleanToHPYesNo(qchkLockPos.Checked)
        sp.BfspManufactureFte = BooleanToHPYesNo(qchkManufactureFte.Checked)
        ' Text that is blank or not numeric leaves BfspNextId at 0 because TryParse fails.
        Integer.TryParse(qtbNextID.Text, sp.BfspNextId)
        sp.BfspQuestionPreset = BooleanToHPYesNo(qchkQuestionPreset.Checked)
        sp.BfspRequireDesc = BooleanToHPYesNo(qchkRequireDesc.Checked)
        sp.BfspUseFteAdj = BooleanToHPYesNo(qchkUseFteAdj.Checked)
        sp.BfspYear = GetFixedLengthString(qtbFY.Text.Trim, 2, "0"c, False)

        sp.IsDirty = False
        Return sp
    End Function

    ''' <summary>
    ''' Stores the record first, because GetValues copies the unreset timestamps from
    ''' OriginalBFTESysParms rather than from any control.
    ''' </summary>
    Private Sub SetValues(ByVal sp As M_BFTE_SYS_PARMS)
        OriginalBFTESysParms = sp

        UcFieldMnemonics1.SetValues(sp.BfspAcField)
        ' Runs validation on the mnemonics just loaded, so the sample label or the error message
        ' matches the new record at once.
        IsValidFieldMnemonics(UcFieldMnemonics1.GetValues(True))
        qtbFieldHeading.Text = sp.BfspAcHeading
        qtbFieldPrompt.Text = sp.BfspAcPrompt
        qchkCtlReqRange.Checked = HPYesNoToBoolean(sp.BfspCtlReqRange)
        qchkControlsRequireSchedule.Checked = HPYesNoToBoolean(sp.BfspCtlReqSchedule)
        qchkEnforceBfte.Checked = HPYesNoToBoolean(sp.BfspEnforceBfte)

        ' Character n of the flag string drives box n; Mid returns an empty string for positions
        ' past the end of a shorter string.
        qchkFlagRfu1.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 1, 1))
        qchkFlagRfu2.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 2, 1))
        qchkFlagRfu3.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 3, 1))
        qchkFlagRfu4.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 4, 1))
        qchkFlagRfu5.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 5, 1))
        qchkFlagRfu6.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 6, 1))
        qchkFlagRfu7.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 7, 1))
        qchkFlagRfu8.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 8, 1))
        qchkFlagRfu9.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 9, 1))
        qchkFlagRfu10.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 10, 1))
        qchkFlagRfu11.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 11, 1))
        qchkFlagRfu12.Checked = HPYesNoToBoolean(Mid(sp.BfspFlagRfu, 12, 1))

        ' A zero date is shown as blank instead of as a formatted date.
        If Not isZeroDate(sp.BfspLastPp0020Date) Then
            qlLastPp0020Date.Text = sp.BfspLastPp0020Date.ToShortDateString
        Else
            qlLastPp0020Date.Text = ""
        End If
        qlLastPp0020Id.Text = sp.BfspLastPp0020Id
        qlLastPp0020Time.Text = HPTimeToStr(sp.BfspLastPp0020Time, True, True, "")

        If Not isZeroDate(sp.BfspLastPp02poDate) Then
            qlLastPp02poDate.Text = sp.BfspLastPp02poDate.ToShortDateString
        Else
            qlLastPp02poDate.Text = ""
        End If
        qlLastPp02poId.Text = sp.BfspLastPp02poId
        qlLastPp02poTime.Text = HPTimeToStr(sp.BfspLastPp02poTime, True, True, "")

        If Not isZeroDate(sp.BfspLastSynchDate) Then
            qlLastSynchDate.Text = sp.BfspLastSynchDate.ToShortDateString
        Else
            qlLastSynchDate.Text = ""
        End If
        qlLastSynchId.Text = sp.BfspLastSynchId
        qlLastSynchTime.Text = HPTimeToStr(sp.BfspLastSynchTime, True, True, "")

        qchkLockPos.Checked = HPYesNoToBoolean(sp.BfspLockPos)
        qchkManufactureFte.Checked = HPYesNoToBoolean(sp.BfspManufactureFte)
        ' A stored 0 is shown as an empty box, which GetValues turns back into 0.
        If sp.BfspNextId = 0 Then
            qtbNextID.Text = ""
        Else
            qtbNextID.Text = GetFixedLengthString(sp.BfspNextId, 8, "0"c, False)
        End If
        qchkQuestionPreset.Checked = HPYesNoToBoolean(sp.BfspQuestionPreset)
        qchkRequireDesc.Checked = HPYesNoToBoolean(sp.BfspRequireDesc)
        qchkUseFteAdj.Checked = HPYesNoToBoolean(sp.BfspUseFteAdj)
        qtbFY.Text = sp.BfspYear


        sp.IsDirty = False
    End Sub

    Private Sub RetrieveBFTESysParms(ByVal FY As String)
        ' will return with AllFields and original values set, Is Dirty turned off and msg with no updates needed
        DisplayMsg("getting " & "BFTE System Parms for " & getFullYear(FY) & " ...")
        ' Clearing first means that a failed fetch leaves the form empty instead of showing the
        ' previous year's values.
        ClearFields()
        Dim searchp As New GlobalServerCalls.BFTESystemParmsSearchParms
        searchp.DiNo = TELTANORClass.UserDiNo
        searchp.FY = FY
        Dim parmsList() As M_BFTE_SYS_PARMS = GlobalServerCalls.GetBFTESystemParms(_MySocketProxy, searchp)
        ' A null or empty result shows the server call's error text and leaves
        ' OriginalBFTESysParms unchanged.
        If IsNothing(parmsList) OrElse parmsList.Length = 0 Then
            DisplayMsg(GlobalServerCalls._GetBFTESystemParmsResultErrorMsg)
            Exit Sub
        End If
        DisplayMsg("Loading parms ...")
        ' Only the first record returned is used.
        SetValues(parmsList(0))
        DisplayMsg("")

    End Sub

    Private Sub UcFieldMnemonics1_Changed(values() As String) Handles UcFieldMnemonics1.Changed
        IsValidFieldMnemonics(values)
    End Sub

    ''' <summary>
    ''' Blank entries are skipped. A mnemonic whose length is 0, whether unknown or with a
    ''' non-numeric size, is added to the error list. Otherwise slot i adds the letter a+i repeated
    ''' once for each character of its field length.
    ''' </summary>
    Private Function IsValidFieldMnemonics(ByVal values() As String) As Boolean
        'validate each value is a real field mnemonic
        'create string of possible fields for display

        Dim s As String = ""
        Dim fieldSize As Integer
        Dim sb As New StringBuilder
        For i As Integer = 0 To values.Length - 1
            If Trim(values(i)) <> "" Then
                fieldSize = getFieldLength(values(i))
                If fieldSize = 0 Then
                    s = s & values(i) & ", "
                Else
                    ' Example: values {"DEPT", "", "POS"} with lengths 3 and 2 give "aaa" from
                    ' slot 0 and "cc" from slot 2, so the sample reads "aaacc".
                    sb.Append(New String(Chr(Asc("a") + i), fieldSize))
                End If
            End If
        Next
        If s <> "" Then
            ' Trim and TrimEnd remove the trailing ", ", so "XYZ, QQ, " becomes "XYZ, QQ". The
            ' sample label is left as it was when validation fails.
            DisplayMsg("Not a defined field mnemonic:  " & Trim(s).TrimEnd(",".ToCharArray))
            Return False
        Else
            qlSample.Text = sb.ToString
            Return True
        End If

    End Function

    Private Function getFieldLength(ByVal FieldMnemonic As String) As Integer
        ' return 0 when not found or Else length
        Dim dv As DataView = _dtM_Field_Master.DefaultView
        ' DataView.Find searches on the Sort column, so the sort is set before every lookup; only
        ' an exact key match is found.
        dv.Sort = "FieldMnemonic"

        Dim i As Integer = dv.Find(FieldMnemonic)
        If i < 0 Then Return 0

        Dim dr As DataRowView = dv.Item(i)
        If dr Is Nothing Then Return 0

        Dim fieldSize As Integer
        ' A size that is not numeric parses to 0, which callers treat the same as a missing
        ' mnemonic.
        Integer.TryParse(dr("FieldSize").ToString, fieldSize)
        Return fieldSize
    End Function

    ''' <summary>
    ''' Returns the fiscal year of the record last passed to SetValues. Because VB string comparison
    ''' treats Nothing as equal to "", a null year also returns "".
    ''' </summary>
    Private Function GetLoadedYear() As String
        If _OriginalBFTESysParms.BfspYear = "" Then
            Return ""
        Else
            Return _OriginalBFTESysParms.BfspYear
        End If
    End Function

#End Region

#Region " UcFieldMnemonics Events"
    Private Sub UcFieldMnemonics1_Message(ByVal value As String) Handles UcFieldMnemonics1.Message
        DisplayMsg(value)
    End Sub

#End Region

#Region " Validations"
    Private Sub qtbFY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbFY.Validating
        ' Reformats the fiscal year text once the user leaves the box.
        FormatNumericTextBox(qtbFY, 0)
    End Sub


#End Region

#Region " Fires when any checkbox clicked "
    ''' <summary>
    ''' Shared click handler for every flag and reset box. Each box flips only when it is Editable,
    ''' so read-only boxes keep the value they were loaded with.
    ''' </summary>
    Private Sub qchkFlagRfu1_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles qchkFlagRfu1.Click, qchkFlagRfu2.Click, qchkFlagRfu3.Click, _
        qchkFlagRfu4.Click, qchkFlagRfu5.Click, qchkFlagRfu6.Click, qchkFlagRfu7.Click, _
        qchkFlagRfu8.Click, qchkFlagRfu9.Click, qchkFlagRfu10.Click, qchkFlagRfu11.Click, qchkFlagRfu12.Click, _
        qchkQuestionPreset.Click, qchkLockPos.Click, qchkRequireDesc.Click, qchkManufactureFte.Click, qchkUseFteAdj.Click, _
        qchkEnforceBfte.Click, qchkCtlReqRange.Click, qchkControlsRequireSchedule.Click, _
        qchkResetPP02PO.Click, qchkResetPP0020.Click, qchkResetSync.Click

        ' don't change checkbox if not editable 
        Dim qchk As TELTANORCheckBox = TryCast(sender, TELTANORCheckBox)
        ' The TryCast guard skips any sender that is not a TELTANORCheckBox.
        If qchk IsNot Nothing AndAlso qchk.Editable Then
            qchk.Checked = Not qchk.Checked
        End If
    End Sub

    Private Sub qchkFlagRfu1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles qchkFlagRfu1.Enter, qchkFlagRfu2.Enter, qchkFlagRfu3.Enter, _
        qchkFlagRfu4.Enter, qchkFlagRfu5.Enter, qchkFlagRfu6.Enter, qchkFlagRfu7.Enter, _
        qchkFlagRfu8.Enter, qchkFlagRfu9.Enter, qchkFlagRfu10.Enter, qchkFlagRfu11.Enter, qchkFlagRfu12.Enter
        ' Marks the focused RFU flag box with a dark green background; the Leave handler restores
        ' the default color.
        TryCast(sender, TELTANORCheckBox).BackColor = Drawing.Color.DarkGreen
    End Sub

    Private Sub qchkFlagRfu1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles qchkFlagRfu1.Leave, qchkFlagRfu2.Leave, qchkFlagRfu3.Leave, _
        qchkFlagRfu4.Leave, qchkFlagRfu5.Leave, qchkFlagRfu6.Leave, qchkFlagRfu7.Leave, _
        qchkFlagRfu8.Leave, qchkFlagRfu9.Leave, qchkFlagRfu10.Leave, qchkFlagRfu11.Leave, qchkFlagRfu12.Leave
        TryCast(sender, TELTANORCheckBox).BackColor = SystemColors.Control
    End Sub
#End Region

#Region " Next ID "
    ''' <summary>
    ''' Keeps only the rightmost eight characters. Typing a ninth digit after "12345678" gives
    ''' "23456789", and the caret moves from 9 to 8. Writing the text again raises this event once
    ''' more, but the length is then 8, so it does not repeat.
    ''' </summary>
    Private Sub qtbNextID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbNextID.TextChanged
        ' force max length
        Dim s As String = qtbNextID.Text
        If s.Length > 8 Then
            Dim pos As Integer = qtbNextID.SelectionStart
            s = Strings.Right(s, 8)
            qtbNextID.Text = s
            If pos > 0 Then
                pos -= 1
            End If
            qtbNextID.SelectionStart = pos
        End If
    End Sub

    Private Sub qtbNextID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbNextID.Validated
        ' Formats the box as an eight-place number after a successful validation.
        FormatNumericTextBox(qtbNextID, 8)
    End Sub
#End Region

End Class
