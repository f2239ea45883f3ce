' Stand-in for the absent TELTANORSystem framework: start-up, the signed-in user, globals,
' command line and exception handling. Sign-in is not rebuilt: the user comes from the
' stand-in's data (USERS), named by the argument user=NAME or the setting USER.
Imports System.IO
Imports System.Threading
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace TELTANORNetBase

    Public Interface ITerminator
        Sub TerminateApplication(ByVal sender As Object, ByVal reason As String)
    End Interface

    Public Interface IDataForm
    End Interface

    Public Module TELTANORClass
        Public Property UserName As String = ""
        Public Property UserDiNo As String = ""
        Public Property UserYear As String = ""
        Public Property UserDiName As String = ""
        Public Property UserSite As String = ""
        Friend _MainForm As Form
        ''' <summary>USERS line of the signed-in user: name 12, district 3, year 2, site 4, global write 1, CHGDIS 100, EMPMASK 20, GUIEMPID 10, GETEMX 20.</summary>
        Friend _UserRecord As String() = New String(8) {}

        Public Sub RegisterMainForm(ByVal f As Form)
            _MainForm = f
        End Sub

        Public Sub TELTANORCloseQCC()
            TELTANORGlobal.AddStatus(1, "Link to the control centre closed")
        End Sub

        Friend Sub SignIn(ByVal name As String)
            For Each l As String In StandInServer.ReadLines("USERS")
                Dim u As String() = StandInServer.Cut(l, 12, 3, 2, 4, 1, 100, 20, 10, 0)
                If name = "" OrElse String.Equals(u(0), name, StringComparison.OrdinalIgnoreCase) Then
                    _UserRecord = u
                    UserName = u(0) : UserDiNo = CStr(CInt(u(1))) : UserYear = u(2) : UserSite = u(3)
                    For Each d As String In StandInServer.ReadLines("PERPAY.DISTRICT")
                        Dim rec As Databases.PERPAY.DISTRICT = CType(New Databases.PERPAY.DISTRICT().FromMasterfileRecord(d, ""), Databases.PERPAY.DISTRICT)
                        If Val(rec.No) = Val(UserDiNo) Then UserDiName = Trim(rec.Name)
                    Next
                    Exit Sub
                End If
            Next
        End Sub
    End Module

    Public Class TELTANORStartup

        Private Shared _ClientSocket As TELTANORSocketProxy

        Public Shared ReadOnly Property ClientSocket As TELTANORSocketProxy
            Get
                Return _ClientSocket
            End Get
        End Property

        ''' <summary>Signs in the user; the control-centre link is the host's and is not rebuilt.</summary>
        Public Shared Sub TELTANORStartUp(ByVal b As Boolean, ByVal i1 As Integer, ByVal i2 As Integer)
            Dim user As String = Nothing
            If Not TELTANORGlobal.CmdLineDictionary.TryGetValue("user", user) Then user = StandInServer.Setting("USER", "")
            SignIn(user)
        End Sub

        Public Shared Sub SetupQCC()
            TELTANORGlobal.AddStatus(1, "No control centre: running on its own")
        End Sub

        Public Sub SetupComms(ByRef taskInfo As ServerTaskInfo, ByVal app As String, ByVal moduleName As String)
            _ClientSocket = New TELTANORSocketProxy With {.TaskInfo = taskInfo}
            TELTANORGlobal.AddStatus(1, "Connected " & app & "." & moduleName & " to the server stand-in on port " & TELTANORGlobal.GetTELTANORStringRes("PORT"))
        End Sub

        Public Shared Sub GetSettings(ByVal userName As String, ByVal app As String, ByVal moduleName As String, ByVal task As String)
            Dim entries As QSSXDSProxy.SettingsEntryNET() = QSSXDSProxy.LoadSettings(userName)
            StandInServer.Post(Sub() TELTANORGlobal._XDSCallBack.RaiseDoneGettingSettings(entries))
        End Sub

    End Class

    Public Class TELTANORGlobal

        Friend Shared _SocketCallBack As MySocketCallBack, _XDSCallBack As MyXDSCallBack, _StatusCallBack As MyServerStatusCallBack, _Terminator As ITerminator
        Private Shared ReadOnly _icons As New Dictionary(Of String, Icon)
        Private Shared ReadOnly _status As New List(Of String)
        Private Shared _progress As Form

        Public Shared Property ApplicationFriendlyName As String = ""
        Public Shared Property CmdLineDictionary As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Shared Sub RegisterTerminator(ByVal t As ITerminator)
            _Terminator = t
        End Sub
        Public Shared Sub RegisterSocketCallBack(ByVal cb As MySocketCallBack)
            _SocketCallBack = cb
        End Sub
        Public Shared Sub RegisterXDSCallBack(ByVal cb As MyXDSCallBack)
            _XDSCallBack = cb
        End Sub
        Public Shared Sub RegisterServerTimerCallBack(ByVal cb As MyServerTimerCallBack)
        End Sub
        Public Shared Sub RegisterClientServerStatusCallBack(ByVal cb As MyServerStatusCallBack)
            _StatusCallBack = cb
        End Sub

        ''' <summary>String resources: the stand-in's settings (PORT, SID).</summary>
        Public Shared Function GetTELTANORStringRes(ByVal key As String) As String
            Return StandInServer.Setting(key, "")
        End Function

        ''' <summary>The framework's icon set has no art here: every icon is a blank 16x16 one.</summary>
        Public Shared Function GetTELTANORIcon(ByVal iconName As String) As Icon
            If Not _icons.ContainsKey(iconName) Then
                Dim ico(6 + 16 + 40 + 1024 + 64 - 1) As Byte
                Dim w As New BinaryWriter(New MemoryStream(ico))
                w.Write(0S) : w.Write(1S) : w.Write(1S)
                w.Write(CByte(16)) : w.Write(CByte(16)) : w.Write(0S) : w.Write(1S) : w.Write(32S) : w.Write(40 + 1024 + 64) : w.Write(22)
                w.Write(40) : w.Write(16) : w.Write(32) : w.Write(1S) : w.Write(32S)
                _icons(iconName) = New Icon(New MemoryStream(ico))
            End If
            Return _icons(iconName)
        End Function

        Public Shared Sub AddStatus(ByVal level As Integer, ByVal message As String)
            _status.Add(Now.ToString("HH:mm:ss") & "  " & message)
        End Sub

        ''' <summary>Shows the status lines that start-up and the windows reported.</summary>
        Public Shared Sub ShowStatus()
            Dim f As New Form With {.Text = ApplicationFriendlyName & " - Status", .Size = New Size(520, 320), .StartPosition = FormStartPosition.CenterScreen}
            Dim lb As New ListBox With {.Dock = DockStyle.Fill}
            lb.Items.AddRange(_status.ToArray)
            f.Controls.Add(lb)
            f.Show()
        End Sub

        Public Shared Sub ShowProgress(ByVal title As String, ByVal message As String, ByVal percent As Integer, Optional ByVal b1 As Boolean = False, Optional ByVal b2 As Boolean = False, Optional ByVal i As Integer = 0)
            AddStatus(1, message)
            If _progress Is Nothing OrElse _progress.IsDisposed Then
                _progress = New Form With {.FormBorderStyle = FormBorderStyle.FixedDialog, .Size = New Size(420, 110), .StartPosition = FormStartPosition.CenterScreen, .ControlBox = False, .ShowInTaskbar = False}
                _progress.Controls.Add(New ProgressBar With {.Dock = DockStyle.Bottom})
                _progress.Controls.Add(New Label With {.Dock = DockStyle.Fill})
                _progress.Show()
            End If
            _progress.Text = title
            _progress.Controls(1).Text = message
            CType(_progress.Controls(0), ProgressBar).Value = Math.Min(Math.Max(percent, 0), 100)
            _progress.Refresh()
        End Sub

        Public Shared Sub CloseProgress()
            If _progress IsNot Nothing Then _progress.Close()
            _progress = Nothing
        End Sub

    End Class

    ''' <summary>Arguments are KEY=VALUE pairs; a value runs until the next KEY=.</summary>
    Public Class TELTANORCommandLineParser
        Private Shared _pairs As Dictionary(Of String, String)

        Public Shared Function ParseCmdLineString(ByVal cmdLine As String) As Boolean
            Dim pairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim key As String = Nothing
            For Each tok As String In Split(Trim(cmdLine), " ")
                Dim i As Integer = tok.IndexOf("="c)
                If i > 0 Then
                    key = tok.Substring(0, i) : pairs(key) = tok.Substring(i + 1)
                ElseIf key IsNot Nothing Then
                    pairs(key) &= " " & tok
                Else
                    Return False
                End If
            Next
            _pairs = pairs
            Return True
        End Function

        Public Shared Function GetCmdLineKeyPairs() As Dictionary(Of String, String)
            Return _pairs
        End Function
    End Class

    Public Class TELTANORExceptionManager

        Public Shared Sub TELTANORUnhandledApplicationExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
            Report(TryCast(e.ExceptionObject, Exception))
        End Sub

        Public Shared Sub TELTANORThreadExceptionHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
            Report(e.Exception)
        End Sub

        Private Shared Sub Report(ByVal ex As Exception)
            LogException(ex, False)
            MessageBox.Show(GetExceptionDetail(ex), TELTANORGlobal.ApplicationFriendlyName & " - Unexpected error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Shared Function GetExceptionDetail(ByVal ex As Exception) As String
            Return If(ex Is Nothing, "Unknown error", ex.GetType.Name & ": " & ex.Message & vbCrLf & vbCrLf & ex.StackTrace)
        End Function

        Public Shared Sub LogException(ByVal ex As Exception, ByVal b As Boolean)
            TELTANORGlobal.AddStatus(0, GetExceptionDetail(ex))
        End Sub

        ''' <summary>No mail service here: the report goes to the status lines.</summary>
        Public Shared Sub EmailException(ByVal ex As Exception)
            LogException(ex, True)
        End Sub

        Public Shared Sub AddProgrammerDefinedInfo(ByVal name As String, ByVal value As Object, ByVal b As Boolean)
            TELTANORGlobal.AddStatus(0, name & " = " & CStr(value))
        End Sub
    End Class

End Namespace
