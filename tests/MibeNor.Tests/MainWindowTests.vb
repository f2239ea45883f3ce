Imports System.Drawing
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The main window's own jobs. Exit ends the program's process (End), so a start that exits runs in a
''' child run of the test runner: the calling test again, which finds MIBENOR_EXITING, starts the
''' program on the data folder named there as it is, does the named steps, writes what they give and
''' chooses File > Exit.
''' </summary>
Public Class MainWindowTests

    Private Shared ReadOnly Property M As frmMain
        Get
            ' The main form is read from the entry point on each use, so the steps of a child run
            ' see the form their own start created.
            Return EntryPoint._mainForm
        End Get
    End Property

    <Fact>
    Public Sub TheWaitFormShowsAtOnceAndHidesWhenClosed()
        App.Start()
        ' Only a visible frmWait counts, so a wait form that is closed but still open reads as
        ' hidden.
        Dim shown As Func(Of Boolean) = Function() Application.OpenForms.OfType(Of frmWait).Any(Function(w) w.Visible)
        Assert.True(App.Get(Function()
                                WaitFormManager.ShowWaitForm("Working ...")
                                WaitFormManager.ShowWaitForm("Still working ...")
                                Return shown()
                            End Function), "shown before the caller's work ends, and shown again without a throw")
        App.Do(Sub() WaitFormManager.CloseWaitForm())
        Assert.False(App.Get(shown), "hidden")
    End Sub

    ''' <summary>
    ''' Each step runs in a child run once the program has shown its window, and
    ''' ExitingStartWhenAsked writes the string the step returns to a result file.
    ''' </summary>
    Private Shared ReadOnly Steps As New Dictionary(Of String, Func(Of String)) From {
        {"Layout", Function()
                       App.Do(Sub() M.Bounds = New Rectangle(150, 120, 800, 560))
                       Dim sp As frmPP0070SP = Open("OP01", Function() EntryPoint._PP0070SPform)
                       ' The second window gets its own bounds and is closed before Exit, so both
                       ' windows have a layout to keep.
                       App.Do(Sub() sp.Bounds = New Rectangle(300, 100, 650, 700))
                       App.Do(Sub() sp.tsmClose.PerformClick())
                       Return ""
                   End Function},
        {"Read", Function()
                     Dim sp As frmPP0070SP = Open("OP01", Function() EntryPoint._PP0070SPform)
                     ' Rectangle.ToString gives the form "{X=150,Y=120,Width=800,Height=560}", the
                     ' string the Exit test compares against.
                     Return App.Get(Function() M.Bounds.ToString & " " & sp.Bounds.ToString)
                 End Function},
        {"Clear", Function()
                      ' BeginInvoke lets the confirmation dialog block the UI thread while this
                      ' thread goes on to press Yes in it.
                      M.BeginInvoke(Sub() M.mnuClearSettings.PerformClick())
                      Press("Yes")
                      Return ""
                  End Function},
        {"Copy", Function()
                     ' The marker written before start has already been read by start, so it is
                     ' removed from the working folder here.
                     File.Delete("TELTANORInternal.int")
                     Dim node As TreeNode = App.Get(Function() M.treeMain.Nodes(0).Nodes(1))
                     ' shown(b) raises a mouse-down with button b five pixels inside the node,
                     ' then shows the menu and reports whether it stayed visible. The menu is
                     ' closed again before the result is returned.
                     Dim shown = Function(b As MouseButtons) App.Get(Function()
                                                                          App.Raise(M.treeMain, "OnMouseDown", New MouseEventArgs(b, 1, node.Bounds.X + 5, node.Bounds.Y + 5, 0))
                                                                          M.cmsCopy.Show(M.treeMain, node.Bounds.Location)
                                                                          Dim visible As Boolean = M.cmsCopy.Visible
                                                                          M.cmsCopy.Close()
                                                                          Return visible
                                                                      End Function)
                     ' The result joins whether the tree has the copy menu and what the left and
                     ' right buttons gave; 400 expects "True False True".
                     Dim r As String = App.Get(Function() M.treeMain.ContextMenuStrip Is M.cmsCopy) & " " & shown(MouseButtons.Left) & " " & shown(MouseButtons.Right)
                     Return r & " " & App.Get(Function()
                                                  M.tsmCopyNodeText.PerformClick()
                                                  ' Clipboard.GetText needs an STA thread, so it is
                                                  ' read on the UI thread, inside App.Get.
                                                  Return Clipboard.GetText
                                              End Function)
                 End Function}}

    <Fact>
    Public Sub ExitSavesTheWindowsLayoutAndTheNextStartRestoresIt()
        ' In a child run this call does the steps and ends the process; in the calling run it
        ' returns at once.
        ExitingStartWhenAsked()
        Dim data As String = NewData()
        ' Each Exiting call is a separate process on the same data folder, so Read sees only what
        ' the Layout run's Exit kept.
        Exiting(data, "Layout")
        Assert.Equal("{X=150,Y=120,Width=800,Height=560} {X=300,Y=100,Width=650,Height=700}", Exiting(data, "Read"))
        Directory.Delete(data, True)
    End Sub

    <Fact>
    Public Sub ClearSettingsOnExitAsksAndThenRemovesTheUsersSettings()
        ExitingStartWhenAsked()
        Ready()
        Assert.Equal({"Confirm Settings Deletion: This action will delete all your custom settings for this application." & Environment.NewLine & "Are you sure you want to proceed?" & Environment.NewLine},
                     App.Do(Sub() M.mnuClearSettings.PerformClick(), "No"))
        Assert.False(ClearSettingsOnExit)
        Dim data As String = NewData()
        Exiting(data, "Layout")
        Exiting(data, "Clear")
        ' After Clear and Exit the next start opens both windows with their default bounds, not
        ' the saved ones.
        Assert.Equal("{X=0,Y=0,Width=1041,Height=626} {X=0,Y=0,Width=600,Height=676}", Exiting(data, "Read"))
        Directory.Delete(data, True)
    End Sub

    <Fact>
    Public Sub ShowStatusListsWhatStartUpReported()
        Ready()
        App.Do(Sub() M.mnuShowStatus.PerformClick())
        ' The status window is taken to be the last form opened.
        Dim status As Form = App.Get(Function() Application.OpenForms.Cast(Of Form).Last)
        Dim lines As List(Of String) = App.Get(Function() App.Controls(Of ListBox)(status).Single.Items.Cast(Of String).ToList)
        App.Do(Sub() status.Close())
        Assert.Equal("Budgeted FTE - Status", status.Text)
        Assert.Contains(lines, Function(l) l.EndsWith("  Requested XDS for Settings. Waiting for reply..."))
        Assert.Contains(lines, Function(l) l.EndsWith("  Done getting Masterfiles. Launching application.."))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndVersion()
        Ready()
        ' The version is read from the main form's assembly, so the test follows the built version
        ' number.
        Assert.Equal({"About Budgeted FTE: Budgeted FTE (MibeNor)" & vbCrLf & "Version " & GetType(frmMain).Assembly.GetName.Version.ToString},
                     App.Do(Sub() M.tsmAbout.PerformClick()))
    End Sub

    <Fact>
    Public Sub PrintScreenWritesTheWindowsImageToAFile()
        Ready()
        Dim said As List(Of String) = App.Do(Sub() M.tsbPrintScreen.PerformClick())
        Assert.Single(said)
        Assert.StartsWith("Budgeted FTE: The window was printed to ", said(0))
        ' The path is whatever follows " to " in the message; the + 4 skips those four characters.
        Dim file As String = said(0).Substring(said(0).IndexOf(" to ") + 4)
        ' A point near the bottom of the tree is turned into main-window client coordinates,
        ' because the image covers the client area.
        Dim treePoint As Point = App.Get(Function() M.PointToClient(M.treeMain.PointToScreen(New Point(20, M.treeMain.Height - 20))))
        ' Using disposes the bitmap before the delete below, since a Bitmap opened from a file
        ' keeps the file locked until it is disposed.
        Using image As New Bitmap(file)
            Assert.Equal(App.Get(Function() M.ClientSize), image.Size)
            Assert.Equal(App.Get(Function() M.treeMain.BackColor).ToArgb, image.GetPixel(treePoint.X, treePoint.Y).ToArgb)
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub AutoHighlightAndCtrlHColourTheRequiredFields()
        Ready()
        App.Do(Sub() M.tsmAutoHighlightRequiredFields.PerformClick())
        Dim sp As frmPP0070SP = Open("OP01", Function() EntryPoint._PP0070SPform)
        Dim colours = Function() App.Get(Function() sp.qtbNextID.BackColor.Name & " " & sp.UcFieldMnemonics1.BackColor.Name)
        Dim lit As String = colours()
        ' Ctrl+H toggles the highlight: the first press restores the normal colours, and the
        ' second lights the fields pink again.
        App.Do(Sub() App.Raise(sp, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.H)))
        Dim cleared As String = colours()
        App.Do(Sub() App.Raise(sp, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.H)))
        Dim litAgain As String = colours()
        App.Do(Sub()
                   sp.tsmClose.PerformClick()
                   ' Auto-highlight is turned back off so later tests start with it unset.
                   M.tsmAutoHighlightRequiredFields.PerformClick()
               End Sub)
        Assert.Equal({"Pink Pink", App.Get(Function() sp.qtbNextID.BackColorOnUnEditable.Name & " " & sp.BackColor.Name), "Pink Pink"}, {lit, cleared, litAgain})
    End Sub

    <Fact>
    Public Sub CopyTextIsOfferedWhenTheMarkerFileSaysSoAndCopiesTheNode()
        ExitingStartWhenAsked()
        Ready()
        ' This start ran without the marker file, so the tree has no context menu.
        Assert.Null(App.Get(Function() M.treeMain.ContextMenuStrip))
        Dim data As String = NewData()
        Assert.Equal("True False True BFTE Controls", Exiting(data, "Copy"))
        Directory.Delete(data, True)
    End Sub

    <Fact>
    Public Sub TheStatusStripProgressBarFollowsAServerConversation()
        Ready()
        Dim bar As ToolStripProgressBar = App.Get(Function() App.Controls(Of StatusStrip)(M).Single.Items.OfType(Of ToolStripProgressBar).Single)
        Dim seen As New List(Of String)
        ' The handler records the bar's visibility and value at the moment CloseProgress fires;
        ' 419 expects one event, at 100 while still visible.
        Dim closing As MyServerStatusCallBack.CloseProgressEventHandler = Sub(s) seen.Add(bar.Visible & " " & bar.Value)
        AddHandler EntryPoint._SSCB.CloseProgress, closing
        Dim report As frmPP0700 = Open("OP03", Function() EntryPoint._PP0700form)
        Dim said As List(Of String) = App.Do(Sub()
                                                 report.PP0700.qtbFY.Text = "24"
                                                 report.tlStrpBttnSubmit.PerformClick()
                                             End Sub)
        ' The handler is removed before the checks, so it records no later conversation.
        RemoveHandler EntryPoint._SSCB.CloseProgress, closing
        App.Do(Sub() report.Close())
        Assert.Equal({"Launch Job: Job launched: 0000004701"}, said)
        Assert.Equal({"True 100"}, seen)
        Assert.False(App.Get(Function() bar.Visible))
    End Sub

    <Fact>
    Public Sub AnUnhandledErrorIsShownToTheUser()
        Ready()
        ' OnThreadException raises the application's ThreadException event with the exception, as
        ' an unhandled UI-thread error would.
        Dim said As List(Of String) = App.Do(Sub() Application.OnThreadException(New InvalidOperationException("The list is empty")))
        Assert.Single(said)
        Assert.StartsWith("Budgeted FTE - Unexpected error: InvalidOperationException: The list is empty", said(0))
        ' The main window is still visible after the error, so the program keeps running.
        Assert.True(App.Get(Function() M.Visible))
    End Sub

    ''' <summary>The shared start, once its main window has loaded (App.Start may return while Load still runs).</summary>
    Private Shared Sub Ready()
        App.Start()
        ' The tree filling with nodes marks the end of Load; WaitFor's False result fails the test
        ' with this message.
        Assert.True(App.WaitFor(Function() M.treeMain.Nodes.Count > 0), "the main window did not load")
    End Sub

    ''' <summary>Opens the tree node of a window as a user does and gives the window.</summary>
    Private Shared Function Open(Of T As Form)(ByVal masterFileId As String, ByVal window As Func(Of T)) As T
        App.OpenNode(masterFileId)
        Return window()
    End Function

    ''' <summary>Presses a button of the dialog the program shows (a child run has no App watcher).</summary>
    Private Shared Sub Press(ByVal button As String)
        ' The dialog is the first open form shown modally.
        Dim dialog = Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
        Assert.True(App.WaitFor(Function() dialog() IsNot Nothing), "no dialog")
        ' The & of a mnemonic is removed from each button's text before comparing, so "&Yes"
        ' matches "Yes".
        App.Do(Sub() App.Controls(Of Button)(dialog()).First(Function(b) b.Text.Replace("&", "") = button).PerformClick())
    End Sub

    Private Shared Function NewData() As String
        ' The "N" format gives 32 hex digits with no dashes, so each test gets its own folder
        ' name.
        Return Path.Combine(Path.GetTempPath, "mibenor-exit-" & Guid.NewGuid.ToString("N"))
    End Function

    ''' <summary>Runs a start that ends by File > Exit in a child run of the calling test; gives what its steps wrote.</summary>
    Private Shared Function Exiting(ByVal data As String, ByVal stepsName As String, <CallerMemberName> Optional ByVal test As String = "") As String
        ' The child reruns the runner executable with -method set to the calling test only;
        ' CallerMemberName fills test with that test's name.
        Dim run As New ProcessStartInfo(Process.GetCurrentProcess.MainModule.FileName, String.Format("""{0}"" ""{1}"" -method ""{2}.{3}"" -noshadow",
            Environment.GetCommandLineArgs()(0), GetType(MainWindowTests).Assembly.Location, GetType(MainWindowTests).FullName, test)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        run.EnvironmentVariables("MIBENOR_EXITING") = data & "|" & stepsName
        Using p As Process = Process.Start(run)
            ' Output is read asynchronously before the wait, so a full output pipe cannot hold up
            ' the child's exit.
            Dim output As Tasks.Task(Of String) = p.StandardOutput.ReadToEndAsync
            Dim ended As Boolean = p.WaitForExit(90000)
            ' A child still running after 90 seconds is killed, and its output goes into the
            ' failure message.
            If Not ended Then p.Kill()
            Assert.True(ended, "the exiting start did not end: " & output.Result)
        End Using
        Dim result As String = Path.Combine(data, stepsName & ".result")
        ' "(no result)" comes back when the child ended without writing its result file.
        Return If(File.Exists(result), File.ReadAllText(result), "(no result)")
    End Function

    ''' <summary>In a child run: starts on the data folder named as it is, does the steps, writes their result and exits (ending the run).</summary>
    Private Shared Sub ExitingStartWhenAsked()
        Dim job As String = Environment.GetEnvironmentVariable("MIBENOR_EXITING")
        If job Is Nothing Then Return
        ' The folder and step name are split at "|", so the data folder path must not contain that
        ' character.
        Dim data As String = job.Split("|"c)(0), stepsName As String = job.Split("|"c)(1)
        ' The Copy step needs the marker file in the working folder before the program starts.
        If stepsName = "Copy" Then File.WriteAllText("TELTANORInternal.int", "TELTANOR_INTERNAL_BUTTONS_INITIALIZE")
        Environment.SetEnvironmentVariable("TELTANOR_DATA", data)
        Dim started As New ManualResetEventSlim
        ' WinForms needs an STA thread. A background thread does not keep the process alive,
        ' although Exit ends it anyway.
        Dim ui As New Thread(Sub()
                                 ' The Shown handler is attached before main runs, so the first
                                 ' showing of the main window releases the wait below.
                                 AddHandler EntryPoint._mainForm.Shown, Sub() started.Set()
                                 EntryPoint.main(New String() {})
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Assert.True(started.Wait(TimeSpan.FromSeconds(90)), "the program did not start")
        ' The steps run on this thread and reach the UI through App.
        File.WriteAllText(Path.Combine(data, stepsName & ".result"), Steps(stepsName)())
        App.Do(Sub() M.mnuExit.PerformClick())
        ' Reached only if Exit returned instead of ending the process.
        Throw New Exception("File > Exit did not end the program")
    End Sub

End Class
