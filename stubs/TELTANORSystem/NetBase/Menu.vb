' Stand-in for the absent TELTANORSystem framework: the module's menu nodes, read from the
' stand-in's MENU data (MasterFileID 4, record type 1, categories 3 x 12, module/task flag 1,
' module/task name 12, name 40, text 40, tool tip).
Namespace TELTANORNetBase

    Public Class LinkNode
        Inherits TreeNode

        Public Property RecordType As String = ""
        Public Property MasterFileID As String = ""
        Public Property Category_1 As String = ""
        Public Property Category_2 As String = ""
        Public Property Category_3 As String = ""
        Public Property ModuleOrTaskFlag As String = ""
        Public Property ModuleOrTaskName As String = ""
        Public Property SecurityFlag As String = ""
        Public Property Enabled As Boolean = True
        Public Property Writable As Boolean

        Public Shared Function RetrieveAll(ByVal proxy As TELTANORSocketProxy) As LinkNode()
            Dim nodes As New List(Of LinkNode)
            For Each l As String In StandInServer.ReadLines("MENU")
                Dim f As String() = StandInServer.Cut(l, 4, 1, 12, 12, 12, 1, 12, 40, 40, 0)
                nodes.Add(New LinkNode With {.MasterFileID = f(0), .RecordType = f(1), .Category_1 = f(2), .Category_2 = f(3), .Category_3 = f(4),
                    .ModuleOrTaskFlag = f(5), .ModuleOrTaskName = f(6), .Name = f(7), .Text = f(8), .ToolTipText = f(9)})
            Next
            Return If(nodes.Count = 0, Nothing, nodes.ToArray)
        End Function

        ''' <summary>Groups, and forms that name the window they open.</summary>
        Public Shared Function ShouldLinkNodeBeDisplayed(ByVal n As LinkNode) As Boolean
            Return n.RecordType = "G" OrElse (n.RecordType = "F" AndAlso n.MasterFileID <> "")
        End Function
    End Class

End Namespace
