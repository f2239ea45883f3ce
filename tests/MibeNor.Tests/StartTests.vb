Imports TELTANORSystem.TELTANORNetBase

''' <summary>Runs one start of the program in an application domain of its own, so that each start begins afresh.</summary>
Public Class SeparateStart
    Inherits MarshalByRefObject

    ''' <summary>
    ''' A new AppDomain is created with the current domain's setup, and a SeparateStart is built
    ''' inside it. Start is then called through the proxy that MarshalByRefObject provides. Finally
    ''' unloads the domain even if Start throws, so statics set during that start go with it.
    ''' </summary>
    Public Shared Function Run(ByVal ParamArray args() As String) As List(Of String)
        Dim d As AppDomain = AppDomain.CreateDomain("start", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            Return CType(d.CreateInstanceAndUnwrap(GetType(SeparateStart).Assembly.FullName, GetType(SeparateStart).FullName), SeparateStart).Start(args)
        Finally
            AppDomain.Unload(d)
        End Try
    End Function

    Public Function Start(ByVal args() As String) As List(Of String)
        ' This runs inside the new domain, and the returned List(Of String) is carried back to the
        ' caller by serialization.
        Return App.StartProgram(args, Function() False)
    End Function
End Class

Public Class StartTests

    <Fact>
    Public Sub StartReachesTheMainWindowWithTheServersMenuTree()
        App.Start()
        ' App.WaitFor polls until the caption names district 7 with its name.
        Assert.True(App.WaitFor(Function() EntryPoint._mainForm.Text = "Budgeted FTE - 7 - Lakeside Unified School District"), "the caption names the district")
        ' The children of the tree's first root are flattened together with their own children,
        ' one level deep. LinkNode entries are prefixed with their MasterFileID; other nodes get
        ' an empty prefix, hence " Reports".
        Dim nodes As List(Of String) = App.Get(Function() App.Controls(Of TreeView)(EntryPoint._mainForm).First.Nodes(0).Nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(n.Nodes.Cast(Of TreeNode))).Select(Function(n) TryCast(n, LinkNode)?.MasterFileID & " " & n.Text).ToList)
        Assert.Equal({"OP01 System Parameters", "OP02 BFTE Controls", " Reports", "OP03 BTFE Control Listing Report (PP0700)", "OP04 BTFE Control Transaction Report (PP0704)",
                      "OP05 BTFE Control Transaction Report (PP0708)", "OP06 BTFE Control Transaction Report (PP0712)", "OP07 BFTE Resynchronization (PP0730)", "OP08 Estimated Payables Transactions (PCL100)"}, nodes)
    End Sub

    <Fact>
    Public Sub AUserOfAnUnknownDistrictIsStopped()
        ' Each case runs through SeparateStart so that a failed start cannot leave state behind
        ' for later tests.
        Assert.Equal({"No District: No district record found for district 9, year 2024"}, SeparateStart.Run("user=NODIST"))
    End Sub

    <Fact>
    Public Sub ACommandLineModuleIdIsChecked()
        ' "OP01" alone fails the format check. "MOD op01" passes the format but is not matched to
        ' any module.
        Assert.Equal({"Budgeted FTE: Unexpected Module ID format in command line"}, SeparateStart.Run("modid=OP01"))
        Assert.Equal({"Budgeted FTE: Command line argument references an unknown Module OP01"}, SeparateStart.Run("modid=MOD op01"))
    End Sub

End Class
