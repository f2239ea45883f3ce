' Stand-in for the servers behind the absent TELTANORSystem framework (application server, XDS,
' job server): answered in process, from plain text files. The files are seeded from stubs/data
' into a working copy (TELTANOR_DATA, or standin-data beside the program); the seed is never written.
Imports System.IO
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace TELTANORNetBase

    Public NotInheritable Class StandInServer

        ''' <summary>One reply packet. Cmd/CmdOption Nothing = echo the request's.</summary>
        Friend Class Reply
            Public Status As String = "03", Info As String = "", RecSize As Integer, Records As String(), Cmd As String, CmdOption As String
            Public Sub New(ByVal status As String, ByVal info As String, Optional ByVal records As IEnumerable(Of String) = Nothing, Optional ByVal recSize As Integer = 0)
                Me.Status = status : Me.Info = info : Me.RecSize = recSize
                If records IsNot Nothing Then Me.Records = records.ToArray
            End Sub
        End Class

        Private Shared _poster As Control

        Friend Shared ReadOnly Property DataFolder As String
            Get
                Dim f As String = Environment.GetEnvironmentVariable("TELTANOR_DATA")
                If String.IsNullOrEmpty(f) Then f = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "standin-data")
                If Not Directory.Exists(f) Then CopySeed(f)
                Return f
            End Get
        End Property

        ''' <summary>Throws the working copy away and starts again from the seed.</summary>
        Public Shared Sub Reset()
            Dim f As String = DataFolder
            Directory.Delete(f, True)
            CopySeed(f)
        End Sub

        Private Shared Sub CopySeed(ByVal f As String)
            Dim seed As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
            Directory.CreateDirectory(f)
            For Each s As String In Directory.GetFiles(seed)
                File.Copy(s, Path.Combine(f, Path.GetFileName(s)))
            Next
        End Sub

        Public Shared Function ReadLines(ByVal name As String) As List(Of String)
            Dim p As String = Path.Combine(DataFolder, name & ".txt")
            If Not File.Exists(p) Then Return New List(Of String)
            Return File.ReadAllLines(p).Where(Function(l) l.Trim <> "").ToList
        End Function

        Public Shared Sub WriteLines(ByVal name As String, ByVal lines As IEnumerable(Of String))
            File.WriteAllLines(Path.Combine(DataFolder, name & ".txt"), lines)
        End Sub

        ''' <summary>A value of the stand-in's own settings (STANDIN: KEY=VALUE lines).</summary>
        Public Shared Function Setting(ByVal key As String, ByVal defaultValue As String) As String
            For Each l As String In ReadLines("STANDIN")
                Dim i As Integer = l.IndexOf("="c)
                If i > 0 AndAlso String.Equals(l.Substring(0, i).Trim, key, StringComparison.OrdinalIgnoreCase) Then Return l.Substring(i + 1).Trim
            Next
            Return defaultValue
        End Function

        ''' <summary>Cuts a fixed-width line into fields of the given widths; the last takes the rest.</summary>
        Friend Shared Function Cut(ByVal line As String, ParamArray widths() As Integer) As String()
            Dim r(widths.Length - 1) As String, pos As Integer = 0
            For i As Integer = 0 To widths.Length - 1
                Dim w As Integer = If(i = widths.Length - 1 AndAlso widths(i) = 0, Math.Max(line.Length - pos, 0), widths(i))
                r(i) = If(pos >= line.Length, "", line.Substring(pos, Math.Min(w, line.Length - pos))).Trim
                pos += w
            Next
            Return r
        End Function

        ''' <summary>Runs an action later, from the UI thread's message queue.</summary>
        Friend Shared Sub Post(ByVal a As Action)
            If _poster Is Nothing Then
                _poster = New Control
                Dim h As IntPtr = _poster.Handle
            End If
            _poster.BeginInvoke(a)
        End Sub

        ''' <summary>The server's answer to one request; Nothing when no server knows it (a timeout).</summary>
        Friend Shared Function Handle(ByVal sti As ServerTaskInfo, ByVal sci As ServerCommandInfo, ByVal sdt As String) As List(Of Reply)
            Dim task As String = Trim(sti.Task_App) & "." & Trim(sti.Task_Module) & "." & Trim(sti.Task_Task)
            Select Case task
                Case "HRE.HRBFTE.GENERAL" : Return HRBFTEServer.Handle(sci.Command, sci.CommandOption, sci.Data, sdt)
                Case "HRE.PCTSUB.GENERAL", "HRE.HRMFMN2.GENERAL" : Return PositionControlServer.Handle(task, sci.Command, sci.CommandOption, sci.Data, sdt)
                Case "QCC.QJS.GENERAL" : Return JobServer.Handle(sci.Command, sci.CommandOption, sci.Data, sdt)
            End Select
            Return Nothing
        End Function

    End Class

End Namespace
