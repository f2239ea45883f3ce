' Stand-in for the job server (QCC.QJS.GENERAL), which commands other machines and is not rebuilt:
' it takes the next job number from its data (JOBS: job number 10, then the request as sent),
' keeps the request, and answers with the job number, the job's script lines made from the
' request, and "Done".
Namespace TELTANORNetBase

    Friend NotInheritable Class JobServer

        ''' <summary>Fields of each report's data block: name, 1-based start (negative = from the end), length (0 = up to the next end field).</summary>
        Private Shared ReadOnly Layouts As New Dictionary(Of String, Object(,)) From {
            {"PP0700", {{"TITLE", 1, 30}, {"FY", 31, 2}, {"EFFECTIVE", 33, 8}, {"SORT", 54, 1}}},
            {"PP0704", {{"TITLE", 1, 30}, {"FY", 31, 2}, {"FROM", 33, 10}, {"TO", 43, 10}, {"SORT", 54, 1}, {"DESCSELECT", 95, 1}, {"DESCRIPTION", 96, 30}}},
            {"PP0708", {{"TITLE", 1, 30}, {"FY", 31, 2}, {"FROM", 33, 10}, {"TO", 43, 10}, {"OVERDRAWN", 53, 1}, {"SORT", 54, 1}, {"COLUMNS", 126, 10}}},
            {"PP0712", {{"TITLE", 1, 30}, {"FY", 31, 2}, {"FROM", 33, 10}, {"TO", 43, 10}, {"EFFECTIVE", 53, 10}, {"OVERDRAWN", 63, 1}, {"SORT", 64, 1}, {"MNEMONICS", 105, -517}, {"COLUMNS", -517, 10}, {"ORPHAN", -507, 1}}},
            {"PP0730", {{"FY", 1, 2}, {"RESYNC", 3, 1}, {"RESTORE", 4, 1}, {"SAVEID", 5, 6}}},
            {"PCL100", {{"TITLE", 1, 30}, {"REFFROM", 31, 8}, {"REFTO", 39, 8}, {"PAYFROM", 47, 8}, {"PAYTO", 55, 8}, {"SORT", 63, 1}}}}

        Friend Shared Function Handle(ByVal cmd As String, ByVal opt As String, ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            If cmd <> "03" OrElse opt <> "01" Then Return Nothing
            Dim report As String = Left(data, 30).Split("."c)(0).Replace("ST", "").Trim
            Dim block As String = Mid(data, 77, CInt(Val(Mid(data, 73, 4))))
            Dim jobs As List(Of String) = StandInServer.ReadLines("JOBS")
            Dim jobNo As String = Format(jobs.Select(Function(j) Val(Left(j, 10))).DefaultIfEmpty(0).Max + 1, "0000000000")
            jobs.Add(jobNo & data)
            StandInServer.WriteLines("JOBS", jobs)

            Dim lines As New List(Of String) From {"!JOB " & report & " " & jobNo & " DISTRICT " & Mid(data, 39, 2) & " SITE " & Mid(data, 41, 4) & " YEAR " & Mid(data, 45, 2), "!RUN " & report}
            If Layouts.ContainsKey(report) Then
                Dim l As Object(,) = Layouts(report)
                For i As Integer = 0 To l.GetUpperBound(0)
                    Dim start As Integer = CInt(l(i, 1)), len As Integer = CInt(l(i, 2))
                    If start < 0 Then start += block.Length + 1
                    If len < 0 Then len += block.Length + 1 - start
                    Dim v As String = Mid(block, start, len).Trim
                    If v <> "" Then lines.Add(CStr(l(i, 0)) & "=" & v)
                Next
                If report <> "PP0730" AndAlso report <> "PCL100" Then
                    For m As Integer = 0 To 9
                        Dim mask As String = Mid(block, block.Length - 460 + 1 + m * 46, 46).Trim
                        If mask <> "" Then lines.Add("MASK=" & mask)
                    Next
                End If
            End If
            lines.Add("!EOJ")
            Dim width As Integer = If(sdt = "MPE", 72, 128)
            Return New List(Of StandInServer.Reply) From {
                New StandInServer.Reply("00", jobNo) With {.Cmd = "03", .CmdOption = "00"},
                New StandInServer.Reply("00", String.Concat(lines.Select(Function(s) s.PadRight(width)))) With {.Cmd = "03", .CmdOption = "01"},
                New StandInServer.Reply("00", "Done") With {.Cmd = "03", .CmdOption = "01"}}
        End Function

    End Class

End Namespace
