' Collects report parameters from this control's child controls and packs them into one
' fixed-width string. Send adds a header to that string to build the outgoing message. Send is
' shared and reads the data through the control held by EntryPoint._PP0712form, so that form must
' exist before Send is called. Load clears every field, then fills the account classes and default
' columns. The ParentIsClosing flag is passed on to the mnemonics control, and it is also set when
' this control loses its parent.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports System.Text
Imports System.ComponentModel
Public Class ucPP0712

  Private _ParentIsClosing As Boolean
  Public Property ParentIsClosing() As Boolean
    Get
      Return _ParentIsClosing
    End Get
    Set(ByVal value As Boolean)
      _ParentIsClosing = value
      ' The mnemonics control keeps its own copy of the flag, so every set is passed on to it.
      UcFieldMnemonics1.ParentIsClosing = value
    End Set
  End Property
  Public Shared ReadOnly Property MySize() As Size
    Get
      Return New Size(813, 576)
    End Get
  End Property

  Public Sub ClearField()
    qtxtReportTitle.Clear()
    qtbFY.Clear()
    qdpFrom.ClearDate()
    qdpTo.ClearDate()
    qdpEffDate.ClearDate()
    qcbSortOption.SelectedIndex = 0
    qchkOverdrawn.Checked = False
    UcFieldMnemonics1.ClearField()
    UcColumns1.ClearField()
    qchkOrphan.Checked = False
    UcAccountClassMasks1.ClearField()
  End Sub

  Public Shared Sub Send(ByRef msgSend As String)

    ' PadLeft only adds zeros and never shortens, so a longer value would push every later header
    ' field out of place.
    Dim strUserInst As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
    Dim strUserYear As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
    Dim strUserSite As String = TELTANORClass.UserSite.PadLeft(4, "0"c)
    Dim strTransNane As String = "PP0712ST.!PJSCH.!PACT         "
    Dim strUserID As String = "USERNAMEPASSWORDACCOUNT1PP"
    Dim strDataSend As String = EntryPoint._PP0712form.PP0712.GetData()
    Dim strLenData As String = CoreRoutines.GetFixedLengthString(strDataSend.Length, 4, "0"c, False)

    ' The header holds the transaction name, eight spaces, institution, site, year, user id, data
    ' length, and then the data. Site comes before year here, unlike the order the variables are
    ' declared in.
    msgSend = strTransNane & Space(8) & strUserInst & strUserSite & strUserYear & strUserID & strLenData & strDataSend

  End Sub

  Private Function GetData() As String

    Dim strBuilder As New StringBuilder(2000)

    With strBuilder
      ' Each field has a fixed width so the receiver can read it by position: 30 for the title, 2
      ' for the fiscal year, and 10 for each MM/DD/YYYY date.
      .Append(CoreRoutines.GetFixedLengthString(Trim(qtxtReportTitle.Text), 30, " "c, True))
      .Append(CoreRoutines.GetFixedLengthString(Trim(qtbFY.Text), 2, " "c, True))   'SCR 44394 - Make length constant 27 to 2 here and in RPT810
      .Append(CoreRoutines.GetFixedLengthString(getMMDDYYYYFromDate(qdpFrom.DateOnScreen), 10, " "c, True))
      .Append(CoreRoutines.GetFixedLengthString(getMMDDYYYYFromDate(qdpTo.DateOnScreen), 10, " "c, True))
      .Append(CoreRoutines.GetFixedLengthString(getMMDDYYYYFromDate(qdpEffDate.DateOnScreen), 10, " "c, True))
      .Append(BooleanToHPYesNo(qchkOverdrawn.Checked))
      ' Substring(0, 1) throws an exception if the combo text is empty.
      .Append(qcbSortOption.Text.Substring(0, 1))
      ' Blank filler keeps the fields that follow at their fixed offsets.
      .Append(Space(40))
      .Append(UcFieldMnemonics1.GetValuesAsString)
      .Append(UcColumns1.GetValuesAsString())
      .Append(BooleanToHPYesNo(qchkOrphan.Checked))
      .Append(Space(46))
      .Append(UcAccountClassMasks1.GetValuesAsString)
    End With

    Return strBuilder.ToString

  End Function

  Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles qtbFY.KeyPress

    ' Any key outside '0' to '9' is discarded. Backspace is code 8, so it is blocked here and
    ' allowed again just below.
    If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
      e.Handled = True
    End If

    If Asc(e.KeyChar) = 8 Then
      e.Handled = False
    End If

  End Sub

  Private Sub ucPP0712_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    ClearField()
    UcAccountClassMasks1.SetupAcctClasses(TELTANORClass.UserDiNo, TELTANORClass.UserYear)
    UcColumns1.SetValues(New String(4) {"BU", "PX", "R ", "AX", "FA"})
  End Sub
  ''' <summary>
  ''' Returns Nothing, not an empty array, when no control matches. Only direct children of
  ''' grpGroupBox are checked, and only those that are visible, are not labels, and have a String
  ''' Tag that trims to "R".
  ''' </summary>
  Friend Function GetRequiredFields() As Control()

    Dim arrCtl() As Control = Nothing
    Dim i As Integer = 0

    For Each ctl As Control In grpGroupBox.Controls
      If ctl.Tag IsNot Nothing AndAlso ctl.GetType IsNot GetType(TELTANORLabel) Then
        If ctl.Visible Then
          If ctl.Tag.GetType Is GetType(String) Then
            If Trim(DirectCast(ctl.Tag, String)) = "R" Then
              ReDim Preserve arrCtl(i)
              arrCtl(i) = ctl
              i += 1
            End If
          End If
        End If
      End If
    Next

    GetRequiredFields = arrCtl

  End Function

  Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles qtxtReportTitle.Enter, qtbFY.Enter
    Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
    If txt IsNot Nothing Then
      txt.SelectAll()
    End If
  End Sub

  Private Sub ucPP0712_ParentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ParentChanged
    ' Parent becomes Nothing when the control is removed from its container.
    If Me.Parent Is Nothing Then
      UcFieldMnemonics1.ParentIsClosing = True
    End If
  End Sub
End Class
