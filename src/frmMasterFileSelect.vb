Option Strict On
Option Explicit On

''' <summary>
''' Dialog listing codes in a checked list box with a cap on how many may be checked. During Load
''' the caller gives the current choice and the cap through SetupData. On OK, in "useevents" mode,
''' the caller gets the result through ReturnData.
''' </summary>
Public Class frmMasterFileSelect

    ''' <summary>
    ''' Raised on load: the handler gives the codes chosen now and how many may be chosen.
    ''' </summary>
    Public Event SetupData(ByRef s() As String, ByRef itemCount As Integer)
    ''' <summary>
    ''' Raised on OK with the chosen codes, itemCount of them, blank ones last.
    ''' </summary>
    Public Event ReturnData(ByVal s() As String)

    Private _Mode As String
    Private _MasterFile As String
    ''' <summary>
    ''' This is the cap on checked items. A handler that gives zero or less, or no handler at all,
    ''' lets every listed code be checked.
    ''' </summary>
    Private _ItemCount As Integer
    ''' <summary>
    ''' Codes are kept in the same order as clbItems.Items, so a checked index maps straight to its
    ''' code.
    ''' </summary>
    Private _Codes As New List(Of String)

    Public Sub New(ByVal mode As String, ByVal masterFile As String, ByVal b1 As Boolean, ByVal b2 As Boolean)
        InitializeComponent()
        Me._Mode = mode
        Me._MasterFile = masterFile
    End Sub

    Private Sub frmMasterFileSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim current() As String = Nothing

        ' Only "columns", in any case, fills the list. Any other name leaves it empty.
        Select Case LCase(Me._MasterFile)
            Case "columns"
                Me.Text = "Select Columns"
                ' The FTE column codes and their headers as the control grid shows them.
                AddItem("BU", "Budgeted")
                AddItem("P", "Position")
                AddItem("PA", "Position Adjust")
                AddItem("PX", "Position + Position Adjust")
                AddItem("R", "Released")
                AddItem("A", "Assigned")
                AddItem("AA", "Assign Adjust")
                AddItem("AX", "Assign + Assign Adjust")
                AddItem("FA", "Available FTE")
        End Select

        RaiseEvent SetupData(current, Me._ItemCount)
        If Me._ItemCount <= 0 Then Me._ItemCount = Me._Codes.Count
        If current IsNot Nothing Then
            For Each c As String In current
                ' Trim lets padded codes match. Codes not in the list, or past the cap, are
                ' skipped in the order given: cap 2 with {"P","BU","A"} checks P and BU.
                Dim i As Integer = Me._Codes.IndexOf(Trim(c))
                If i >= 0 AndAlso Me.clbItems.CheckedItems.Count < Me._ItemCount Then Me.clbItems.SetItemChecked(i, True)
            Next
        End If
        Me.lblInfo.Text = "Choose up to " & Me._ItemCount.ToString & ":"
    End Sub

    Private Sub AddItem(ByVal code As String, ByVal name As String)
        Me._Codes.Add(code)
        Me.clbItems.Items.Add(code.PadRight(4) & name)
    End Sub

    Private Sub clbItems_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles clbItems.ItemCheck
        ' ItemCheck fires before the state changes, so CheckedIndices still excludes this item.
        ' Refusing at Count >= cap keeps at most cap checked, and unchecking is never blocked.
        If e.NewValue = CheckState.Checked AndAlso Me.clbItems.CheckedIndices.Count >= Me._ItemCount Then e.NewValue = CheckState.Unchecked
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' There is at least one slot even when the cap is zero, so ReturnData never gets an empty
        ' array.
        Dim s(Math.Max(Me._ItemCount, 1) - 1) As String
        Dim n As Integer = 0

        For i As Integer = 0 To s.Length - 1
            s(i) = ""
        Next
        ' CheckedIndices come in list order, not click order.
        For Each i As Integer In Me.clbItems.CheckedIndices
            If n < s.Length Then s(n) = Me._Codes(i)
            n += 1
        Next

        ' This mode test is case-sensitive, unlike the LCase on the master file name. In other
        ' modes the caller sees only DialogResult.
        If Me._Mode = "useevents" Then RaiseEvent ReturnData(s)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
