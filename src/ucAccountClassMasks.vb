' A user control with ten entry fields, qac1 to qac10, laid out in one or two columns.
' SetupAcctClasses configures every field from one district lookup. SetValues fills the fields and
' GetValues or GetValuesAsString reads them back, trimmed and padded to 46 characters each. The
' _ValuesSet flag links SetValues to the Load handler, so values given before the control is first
' shown survive it.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Public Class ucAccountClassMasks
    Private WithEvents _SelectorForm As frmMasterFileSelect
    ''' <summary>
    ''' Set by SetValues and never reset, so Load skips clearing once any values have been supplied.
    ''' </summary>
    Private _ValuesSet As Boolean
    Private _ColCount As eColumnCount
    Enum eColumnCount
        one
        two
    End Enum

    <System.ComponentModel.Browsable(True)>
    <ComponentModel.DefaultValue(False)>
    <ComponentModel.Category("Custom")>
    Property ColumnCount() As eColumnCount
        Get
            Return Me._ColCount
        End Get
        Set(value As eColumnCount)
            ' Only fields 6 to 10 move. One column stacks them down the left at 22-pixel steps
            ' from y=152. Two columns puts them at x=390 from y=42. Any other value changes
            ' neither the size nor the stored setting.
            Select Case value
                Case eColumnCount.one
                    Me._ColCount = value
                    Size = New System.Drawing.Size(385, 262)
                    qac6.Location = New Point(0, 152)
                    qac7.Location = New Point(0, 174)
                    qac8.Location = New Point(0, 196)
                    qac9.Location = New Point(0, 218)
                    qac10.Location = New Point(0, 240)
                Case eColumnCount.two
                    Me._ColCount = value
                    Size = New System.Drawing.Size(775, 262)
                    qac6.Location = New Point(390, 42)
                    qac7.Location = New Point(390, 64)
                    qac8.Location = New Point(390, 86)
                    qac9.Location = New Point(390, 108)
                    qac10.Location = New Point(390, 130)
            End Select
        End Set
    End Property
    Sub ClearField()
        qac1.ClipText = ""
        qac2.ClipText = ""
        qac3.ClipText = ""
        qac4.ClipText = ""
        qac5.ClipText = ""
        qac6.ClipText = ""
        qac7.ClipText = ""
        qac8.ClipText = ""
        qac9.ClipText = ""
        qac10.ClipText = ""
    End Sub

    ''' <summary>
    ''' Clearing first means a shorter array leaves the remaining fields empty, and elements past
    ''' the tenth are ignored. A Nothing array leaves all ten blank but still sets _ValuesSet.
    ''' </summary>
    Public Sub SetValues(values() As String)
        ClearField()
        _ValuesSet = True
        If values IsNot Nothing Then
            If values.Length > 0 Then qac1.ClipText = values(0)
            If values.Length > 1 Then qac2.ClipText = values(1)
            If values.Length > 2 Then qac3.ClipText = values(2)
            If values.Length > 3 Then qac4.ClipText = values(3)
            If values.Length > 4 Then qac5.ClipText = values(4)
            If values.Length > 5 Then qac6.ClipText = values(5)
            If values.Length > 6 Then qac7.ClipText = values(6)
            If values.Length > 7 Then qac8.ClipText = values(7)
            If values.Length > 8 Then qac9.ClipText = values(8)
            If values.Length > 9 Then qac10.ClipText = values(9)
        End If

    End Sub
    ''' <summary>
    ''' Always returns ten elements in field order. PadRight only lengthens, so text already longer
    ''' than 46 characters is kept whole.
    ''' </summary>
    Public Function GetValues(Optional padvalues As Boolean = True) As String()

        Dim tmp(9) As String
        tmp(0) = Trim(qac1.ClipText)
        tmp(1) = Trim(qac2.ClipText)
        tmp(2) = Trim(qac3.ClipText)
        tmp(3) = Trim(qac4.ClipText)
        tmp(4) = Trim(qac5.ClipText)
        tmp(5) = Trim(qac6.ClipText)
        tmp(6) = Trim(qac7.ClipText)
        tmp(7) = Trim(qac8.ClipText)
        tmp(8) = Trim(qac9.ClipText)
        tmp(9) = Trim(qac10.ClipText)
        If padvalues Then
            For i As Integer = 0 To tmp.Length - 1
                tmp(i) = tmp(i).PadRight(46)
            Next
        End If
        Return tmp

    End Function
    ''' <summary>
    ''' Builds a fixed-width record of ten 46-character slots, 460 characters in all. For example,
    ''' "A" fills its slot as "A" plus 45 spaces. An entry longer than 46 characters shifts every
    ''' later slot and makes the result longer than 460, because neither PadRight truncates.
    ''' </summary>
    Public Function GetValuesAsString() As String
        Dim tmp(9) As String
        tmp(0) = Trim(qac1.ClipText)
        tmp(1) = Trim(qac2.ClipText)
        tmp(2) = Trim(qac3.ClipText)
        tmp(3) = Trim(qac4.ClipText)
        tmp(4) = Trim(qac5.ClipText)
        tmp(5) = Trim(qac6.ClipText)
        tmp(6) = Trim(qac7.ClipText)
        tmp(7) = Trim(qac8.ClipText)
        tmp(8) = Trim(qac9.ClipText)
        tmp(9) = Trim(qac10.ClipText)
        For i As Integer = 0 To tmp.Length - 1
            tmp(i) = tmp(i).PadRight(46)
        Next
        Return Join(tmp, "").PadRight(460)
    End Function

    Private Sub ucAccountClassMasks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Masks loaded with SetValues before the control is first shown are kept.
        If Not _ValuesSet Then ClearField()
    End Sub

    Friend Sub SetupAcctClasses(di As String, yr As String)
        ' The district is fetched once and shared by all ten fields, so they are all configured
        ' alike.
        Dim di1 = modDistricts.GetDistrict(di, yr)
        SetUpAccountClass(qac1, di1, False, True, "Courier New", 8.5!)
        SetUpAccountClass(qac2, di1, False, True, "Courier New", 8.5!)
        SetUpAccountClass(qac3, di1, False, True, "Courier New", 8.5!)
        SetUpAccountClass(qac4, di1, False, True, "Courier New", 8.5!)
        SetUpAccountClass(qac5, di1, False, True, "Courier New", 8.5!)
        SetUpAccountClass(qac6, di1, False, True, "Courier New", 8.5!)
        SetUpAccountClass(qac7, di1, False, True, "Courier New", 8.5!)
        SetUpAccountClass(qac8, di1, False, True, "Courier New", 8.5!)
        SetUpAccountClass(qac9, di1, False, True, "Courier New", 8.5!)
        SetUpAccountClass(qac10, di1, False, True, "Courier New", 8.5!)
    End Sub
End Class
