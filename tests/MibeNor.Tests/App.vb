Imports System.IO
Imports System.Threading
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Starts the program as a user does (EntryPoint.main) on its own UI thread, from a fresh copy of
''' the stand-in's data, and lets a test act on its windows there. Every dialog the program shows
''' is read and answered (with the test's answers in order, else its first button).
''' </summary>
Public NotInheritable Class App
    Private Shared _ui As Thread
    Private Shared ReadOnly _started As New ManualResetEventSlim
    Private Shared ReadOnly _dialogs As New List(Of String)
    Private Shared ReadOnly _answers As New Queue(Of String)
    Private Shared ReadOnly _seen As New HashSet(Of Form)
    Private Shared _onStarted As Func(Of Boolean)

    ''' <summary>Runs main with the arguments until it returns or onStarted says it is done; gives the dialogs seen.</summary>
    Public Shared Function StartProgram(ByVal args As String(), ByVal onStarted As Func(Of Boolean), ParamArray answers() As String) As List(Of String)
        Dim data As String = Path.Combine(Path.GetTempPath, "mibenor-tests-" & Guid.NewGuid.ToString("N"))
        Environment.SetEnvironmentVariable("TELTANOR_DATA", data)
        StandInServer.Reset()
        _onStarted = onStarted
        For Each a As String In answers : _answers.Enqueue(a) : Next
        _ui = New Thread(Sub()
                             Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
                             AddHandler t.Tick, AddressOf Watch
                             t.Start()
                             EntryPoint.main(args)
                             _started.Set()
                         End Sub)
        _ui.SetApartmentState(ApartmentState.STA)
        _ui.IsBackground = True
        _ui.Start()
        Assert.True(_started.Wait(TimeSpan.FromSeconds(90)), "the program did not start")
        Return Taken()
    End Function

    ''' <summary>The program as one shared run: started once, its data reset before each test.</summary>
    Public Shared Sub Start()
        SyncLock _dialogs
            If _ui Is Nothing Then StartProgram(New String() {}, Function() EntryPoint._mainForm.Visible AndAlso EntryPoint._mainForm.treeMain.Nodes.Count > 0)
        End SyncLock
        StandInServer.Reset()
    End Sub

    Private Shared Sub Watch(ByVal sender As Object, ByVal e As EventArgs)
        If Not _started.IsSet AndAlso _onStarted IsNot Nothing AndAlso _onStarted() Then _started.Set()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Modal OrElse _seen.Contains(f) Then Continue For
            _seen.Add(f)
            SyncLock _dialogs
                _dialogs.Add(f.Text & ": " & DialogText(f))
                Dim answer As String = If(_answers.Count > 0, _answers.Dequeue, Nothing)
                Dim b As Button = Controls(Of Button)(f).FirstOrDefault(Function(x) answer Is Nothing OrElse x.Text.Replace("&", "") = answer)
                If b IsNot Nothing Then b.PerformClick() Else f.Close()
            End SyncLock
        Next
    End Sub

    ''' <summary>The text a dialog shows: its labels, or the message a plain message box draws itself.</summary>
    Private Shared Function DialogText(ByVal f As Form) As String
        Dim fld = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If fld IsNot Nothing Then Return CStr(fld.GetValue(f))
        Return String.Join(" ", Controls(Of Control)(f).Where(Function(c) TypeOf c Is Label OrElse TypeOf c Is TextBoxBase).Select(Function(c) c.Text))
    End Function

    ''' <summary>All controls of a type inside a control, depth first.</summary>
    Public Shared Function Controls(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) Controls(Of T)(c).Concat(If(TypeOf c Is T, {CType(c, T)}, {})))
    End Function

    Private Shared Function Taken() As List(Of String)
        SyncLock _dialogs
            Dim r As New List(Of String)(_dialogs)
            _dialogs.Clear()
            _answers.Clear()
            Return r
        End SyncLock
    End Function

    ''' <summary>Does an action on the UI thread, answering its dialogs; gives the dialogs it showed.</summary>
    Public Shared Function [Do](ByVal action As Action, ParamArray answers() As String) As List(Of String)
        SyncLock _dialogs
            For Each a As String In answers : _answers.Enqueue(a) : Next
        End SyncLock
        Dim done As New ManualResetEventSlim
        Dim failure As Exception = Nothing
        EntryPoint._mainForm.BeginInvoke(Sub()
                                              Try
                                                  action()
                                              Catch ex As Exception
                                                  failure = ex
                                              End Try
                                              done.Set()
                                          End Sub)
        Assert.True(done.Wait(TimeSpan.FromSeconds(60)), "the action did not end")
        EntryPoint._mainForm.Invoke(Sub() Application.DoEvents())
        If failure IsNot Nothing Then Throw New Exception("on the UI thread", failure)
        Return Taken()
    End Function

    ''' <summary>Opens a window from its node as a user does: selects the node in the main window's tree and presses Enter.</summary>
    Public Shared Sub OpenNode(ByVal masterFileId As String)
        [Do](Sub()
                 Dim m As frmMain = EntryPoint._mainForm
                 m.treeMain.SelectedNode = Nodes(m.treeMain.Nodes).First(Function(n) Trim(TryCast(n, LinkNode)?.MasterFileID) = masterFileId)
                 Raise(m, "OnKeyUp", New KeyEventArgs(Keys.Enter))
             End Sub)
    End Sub

    ''' <summary>All nodes below a tree's nodes, depth first.</summary>
    Public Shared Function Nodes(ByVal c As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return c.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(Nodes(n.Nodes)))
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as the user's input does.</summary>
    Public Shared Sub Raise(ByVal target As Object, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType.GetMethod(onMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public, Nothing, {e.GetType}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>Types into a control key by key: a text box takes each character that its KeyPress handlers leave, as the keyboard does.</summary>
    Public Shared Sub Type(ByVal box As Control, ByVal text As String)
        For Each c As Char In text
            Dim e As New KeyPressEventArgs(c)
            Raise(box, "OnKeyPress", e)
            If Not e.Handled AndAlso TypeOf box Is TextBox Then CType(box, TextBox).AppendText(c)
        Next
    End Sub

    ''' <summary>A panel of a window's status strip: 0 the message, 1 the mode.</summary>
    Public Shared Function Status(ByVal f As Form, Optional ByVal panel As Integer = 0) As String
        Return [Get](Function() f.Controls.OfType(Of StatusStrip).First(Function(s) s.Name = "TELTANORStatusStrip").Items(panel).Text)
    End Function

    ''' <summary>Waits until a condition, read on the UI thread, holds.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        For i As Integer = 1 To 100
            If [Get](condition) Then Return True
            Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>Reads a value on the UI thread.</summary>
    Public Shared Function [Get](Of T)(ByVal f As Func(Of T)) As T
        Return CType(EntryPoint._mainForm.Invoke(f), T)
    End Function

End Class
