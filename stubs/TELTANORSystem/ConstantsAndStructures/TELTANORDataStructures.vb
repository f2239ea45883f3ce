' Stand-in for the absent TELTANORSystem framework: request and phone structures.
Namespace ConstantsAndStructures.TELTANORDataStructures

    Public Structure ServerTaskInfo
        Public Task_App As String, Task_Module As String, Task_Task As String
        Public Sub New(ByVal app As String, ByVal moduleName As String, ByVal task As String)
            Task_App = app : Task_Module = moduleName : Task_Task = task
        End Sub
    End Structure

    Public Structure ServerCommandInfo
        Public TaskInfo As ServerTaskInfo
        Public Command As String, CommandOption As String, Parm4 As String, Flag As String, Data As String
        Public Sub New(ByVal task As ServerTaskInfo, ByVal cmd As String, ByVal cmdOption As String, ByVal p4 As String, ByVal p5 As String, ByVal data As String)
            TaskInfo = task : Command = cmd : CommandOption = cmdOption : Parm4 = p4 : Flag = p5 : Me.Data = data
        End Sub
    End Structure

    Public Structure PHONENUMBER
        Public AreaCode As String, Number As String, Extension As String
    End Structure

    Public Structure PHONEINFO
        Public Number As PHONENUMBER
    End Structure

End Namespace
