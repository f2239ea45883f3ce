' Stand-in for the application server's BFTE control requests (HRE.HRBFTE.GENERAL 03/02, 07/02, 04/02,
' 03/03, 03/04, 04/04, 03/05, 04/05): control headers, their schedules and ranges, transactions and the
' daily FTE months, worked on the stand-in's data files.
Imports System.Globalization
Imports TELTANORSystem.Databases.PERPAY

Namespace TELTANORNetBase

    Partial Friend NotInheritable Class HRBFTEServer

        Private Const HdrFile As String = "PERPAY.D_BFTE_CTL_HDR", SchedFile As String = "PERPAY.D_BFTE_CTL_SCHED", TransFile As String = "PERPAY.D_BFTE_CTL_TRANS"

        ''' <summary>Whether a record's district, year and ID are the key's (keyId -1 = any ID). A 2-digit district matches on its last 2 digits.</summary>
        Private Shared Function IsOf(ByVal diNo As String, ByVal yr As String, ByVal id As String, ByVal key As Integer(), Optional ByVal keyId As Integer = -1) As Boolean
            Return Format(key(0), "000").EndsWith(Trim(diNo).PadLeft(2, "0"c)) AndAlso CInt(Val(yr)) Mod 100 = key(1) AndAlso (keyId < 0 OrElse CInt(Val(id)) = keyId)
        End Function

        Private Shared Function IsHdr(ByVal h As D_BFTE_CTL_HDR, ByVal key As Integer(), Optional ByVal id As Integer = -1) As Boolean
            Return IsOf(h.BfchDiNo, h.BfchYear, h.BfchIdNo, key, id)
        End Function

        Private Shared Function IdOf(ByVal data As String) As Integer
            Return CInt(Val(Mid(data, 8, 8)))
        End Function

        Private Shared Function Hdr(ByVal line As String, ByVal sdt As String) As D_BFTE_CTL_HDR
            Return New D_BFTE_CTL_HDR("").FromString(line, sdt)
        End Function

        Private Shared Function Sched(ByVal line As String, ByVal sdt As String) As D_BFTE_CTL_SCHED
            Return New D_BFTE_CTL_SCHED("").FromString(line, sdt)
        End Function

        Private Shared Function Trans(ByVal line As String, ByVal sdt As String) As D_BFTE_CTL_TRANS
            Return New D_BFTE_CTL_TRANS("").FromString(line, sdt)
        End Function

        Private Shared Function Headers(ByVal key As Integer(), ByVal sdt As String, Optional ByVal id As Integer = -1) As List(Of D_BFTE_CTL_HDR)
            Return StandInServer.ReadLines(HdrFile).Select(Function(l) Hdr(l, sdt)).Where(Function(h) IsHdr(h, key, id)).ToList
        End Function

        Private Shared Function SchedsOf(ByVal key As Integer(), ByVal id As Integer, ByVal sdt As String) As List(Of D_BFTE_CTL_SCHED)
            Return StandInServer.ReadLines(SchedFile).Select(Function(l) Sched(l, sdt)).Where(Function(s) IsOf(s.BfcsDiNo, s.BfcsYrNo, s.BfcsIdNo, key, id)).OrderBy(Function(s) Val(s.BfcsSeqNo)).ToList
        End Function

        Private Shared Function TransOf(ByVal key As Integer(), ByVal id As Integer, ByVal sdt As String) As List(Of D_BFTE_CTL_TRANS)
            Return StandInServer.ReadLines(TransFile).Select(Function(l) Trans(l, sdt)).Where(Function(t) IsOf(t.BfctDiNo, t.BfctYrNo, t.BfctIdNo, key, id)).ToList
        End Function

        Private Shared Function SameSs(ByVal a As String, ByVal b As String) As Boolean
            Return Trim(a) <> "" AndAlso Trim(b) <> "" AndAlso Val(a) = Val(b)
        End Function

        ''' <summary>Rank order of each live range (model "00") of a salary schedule.</summary>
        Private Shared Function RangeRanks(ByVal ss As String, ByVal sdt As String) As Dictionary(Of String, Double)
            Dim d As New Dictionary(Of String, Double)
            For Each l As String In StandInServer.ReadLines("PERPAY.D_PC_RANGE_DEF")
                Dim r As D_PC_RANGE_DEF = New D_PC_RANGE_DEF("").FromString(l, sdt)
                If SameSs(r.PraSsNo, ss) AndAlso r.PraModelNo = "00" AndAlso r.PraDeletedFlag <> "Y" Then d(Trim(r.PraRange)) = r.PraRankOrder
            Next
            Return d
        End Function

        ''' <summary>A range's rank order; a range no longer defined goes by its value.</summary>
        Private Shared Function Rank(ByVal ranks As Dictionary(Of String, Double), ByVal range As String) As Double
            Return If(ranks.ContainsKey(Trim(range)), ranks(Trim(range)), Val(range))
        End Function

        ''' <summary>Whether two account masks ("?" = any character) can match one account.</summary>
        Private Shared Function MasksMeet(ByVal a As String, ByVal b As String) As Boolean
            a = Trim(a) : b = Trim(b)
            For i As Integer = 0 To Math.Min(a.Length, b.Length) - 1
                If a(i) <> "?"c AndAlso b(i) <> "?"c AndAlso a(i) <> b(i) Then Return False
            Next
            Return True
        End Function

        ''' <summary>Audit time HHMMSSss, as the client's HPTimetoStrMulti reads it.</summary>
        Private Shared Function Stamp(ByVal t As Date) As Integer
            Return t.Hour * 1000000 + t.Minute * 10000 + t.Second * 100 + t.Millisecond \ 10
        End Function

        Private Shared Function Fit(ByVal s As String, ByVal n As Integer) As String
            Return Left(If(s, "").PadRight(n), n)
        End Function

        ''' <summary>03/02: headers of the district and year; a blank ID, key field or schedule is no filter.</summary>
        Private Shared Function GetHeaders(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Dim key As Integer() = KeyOf(data), id As String = Trim(Mid(data, 8, 8)), field As String = Trim(Mid(data, 16, 20)), ss As String = Trim(Mid(data, 36, 2))
            Return Found(Headers(key, sdt, If(id = "", -1, CInt(Val(id)))).Where(Function(h) (field = "" OrElse Trim(h.BfchField) = field) AndAlso
                (ss = "" OrElse SameSs(h.BfchSsNo, ss) OrElse SchedsOf(key, h.BfchIdNo, sdt).Any(Function(s) SameSs(s.BfcsSsNo, ss)))).
                OrderBy(Function(h) h.BfchIdNo).Select(Function(h) h.AsString(sdt)).ToList, "Error:  no BFTE control headers found")
        End Function

        ''' <summary>
        ''' 07/02: the schedule and both range ends must be defined, the begin not past the end, and the range
        ''' must not overlap a live control of the year whose mask can match the same accounts. The request
        ''' names no control, and a change re-validates the control's own stored rows: a control with the very
        ''' same mask is taken to be the one being saved, unless two or more such controls overlap.
        ''' </summary>
        Private Shared Function ValidateHeader(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Dim key As Integer() = KeyOf(data), mask As String = Trim(Mid(data, 8, 60)), ss As String = Trim(Mid(data, 68, 2))
            Dim b As String = Trim(Mid(data, 70, 4)), e As String = Trim(Mid(data, 74, 4))
            Dim ranks As Dictionary(Of String, Double) = RangeRanks(ss, sdt)
            If ranks.Count = 0 Then Return Refused("salary schedule " & ss & " has no range definitions")
            For Each r As String In {b, e}
                If Not ranks.ContainsKey(r) Then Return Refused("range " & r & " is not defined for salary schedule " & ss)
            Next
            If ranks(b) > ranks(e) Then Return Refused("begin range " & b & " is after end range " & e)
            Dim hits As List(Of D_BFTE_CTL_HDR) = Headers(key, sdt).Where(Function(h) Trim(h.BfchStatus) <> "D" AndAlso MasksMeet(h.BfchAcctclass, mask) AndAlso
                SchedsOf(key, h.BfchIdNo, sdt).Any(Function(s) SameSs(s.BfcsSsNo, ss) AndAlso Rank(ranks, s.BfcsRangeBeg) <= ranks(e) AndAlso ranks(b) <= Rank(ranks, s.BfcsRangeEnd))).ToList
            If hits.Count > 1 OrElse hits.Any(Function(h) Trim(h.BfchAcctclass) <> mask) Then
                Return Refused("schedule " & ss & " range " & b & "-" & e & " overlaps BFTE control " & String.Join(", ", hits.Select(Function(h) Format(h.BfchIdNo, "00000000"))))
            End If
            Return Done("Schedule and range are valid")
        End Function

        ''' <summary>
        ''' 04/02: adds a header (ID "00000000") under the next ID, or replaces the stored one (status "D" =
        ''' deleted). Schedule and range of the header are kept: 04/05 sets them. Replies the 129-character
        ''' result: message 26, district 3, year 4, ID 8, field 20, schedule 2, mask 50, RFU 10, one space between.
        ''' </summary>
        Private Shared Function UpdateHeader(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Dim key As Integer() = KeyOf(data), id As Integer = IdOf(data)
            Dim h As D_BFTE_CTL_HDR = Hdr(Mid(data, 36), sdt)
            Dim lines As List(Of String) = StandInServer.ReadLines(HdrFile)
            Dim at As Integer = lines.FindIndex(Function(l) IsHdr(Hdr(l, sdt), key, id))
            Dim what As String = If(Trim(h.BfchStatus) = "D", "deleted", "changed")
            If id = 0 Then
                id = Headers(key, sdt).Select(Function(x) x.BfchIdNo).DefaultIfEmpty(0).Max + 1
                Dim parms As List(Of String) = StandInServer.ReadLines("PERPAY.M_BFTE_SYS_PARMS")
                Dim p As Integer = parms.FindIndex(Function(l) IsParmsOf(l, key, sdt))
                If p >= 0 Then
                    Dim sp As M_BFTE_SYS_PARMS = ParmsOf(parms(p), sdt)
                    id = Math.Max(id, sp.BfspNextId)
                    sp.BfspNextId = id + 1
                    parms(p) = sp.AsString(sdt)
                    StandInServer.WriteLines("PERPAY.M_BFTE_SYS_PARMS", parms)
                End If
                at = -1 : what = "added"
            ElseIf at < 0 Then
                Return Refused("BFTE control " & Format(id, "00000000") & " not found")
            Else
                Dim old As D_BFTE_CTL_HDR = Hdr(lines(at), sdt)
                h.BfchSsNo = old.BfchSsNo : h.BfchRangeBeg = old.BfchRangeBeg : h.BfchRangeEnd = old.BfchRangeEnd
            End If
            h.BfchIdNo = id : h.BfchDiNo = CStr(key(0)) : h.BfchYear = Format(key(1), "00")
            h.BfchAuditId = TELTANORClass.UserName : h.BfchAuditDate = Now.Date : h.BfchAuditTime = Stamp(Now)
            If at < 0 Then lines.Add(h.AsString(sdt)) Else lines(at) = h.AsString(sdt)
            StandInServer.WriteLines(HdrFile, lines)
            Dim msg As String = "BFTE control " & what
            Dim result As String = Fit(msg, 26) & String.Join(" ", Format(key(0), "000"), Fit(Mid(data, 4, 4), 4), Format(id, "00000000"), Fit(h.BfchField, 20),
                Fit(h.BfchSsNo, 2), Fit(h.BfchAcctclass, 50), Space(10))
            Return New List(Of StandInServer.Reply) From {New StandInServer.Reply("03", msg, {result}, result.Length)}
        End Function

        ''' <summary>03/05: schedules and ranges of a header, by sequence.</summary>
        Private Shared Function GetScheds(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Return Found(SchedsOf(KeyOf(data), IdOf(data), sdt).Select(Function(s) s.AsString(sdt)).ToList, "no schedules for BFTE control " & Mid(data, 8, 8))
        End Function

        ''' <summary>
        ''' 04/05: the rows sent replace all schedules of the header; rows of schedule "00" only remove their
        ''' sequence (the client's delete-all). The header takes the schedule and range of its first row.
        ''' </summary>
        Private Shared Function UpdateScheds(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Dim key As Integer() = KeyOf(data), id As Integer = IdOf(data), size As Integer = D_BFTE_CTL_SCHED.GetSize(sdt)
            Dim hdrs As List(Of String) = StandInServer.ReadLines(HdrFile)
            Dim at As Integer = hdrs.FindIndex(Function(l) IsHdr(Hdr(l, sdt), key, id))
            If at < 0 Then Return Refused("BFTE control " & Mid(data, 8, 8) & " not found")
            Dim n As Integer = Math.Min(CInt(Val(Mid(data, 36, 2))), Math.Max(Len(data) - 37, 0) \ size)
            Dim sent As List(Of D_BFTE_CTL_SCHED) = Enumerable.Range(0, n).Select(Function(i) Sched(Mid(data, 38 + i * size, size), sdt)).ToList
            Dim rows As List(Of D_BFTE_CTL_SCHED) = sent.Where(Function(s) s.BfcsSsNo <> "00").ToList
            Dim gone As List(Of Double) = sent.Where(Function(s) s.BfcsSsNo = "00").Select(Function(s) Val(s.BfcsSeqNo)).ToList
            Dim lines As List(Of String) = StandInServer.ReadLines(SchedFile)
            lines.RemoveAll(Function(l)
                                Dim s As D_BFTE_CTL_SCHED = Sched(l, sdt)
                                Return IsOf(s.BfcsDiNo, s.BfcsYrNo, s.BfcsIdNo, key, id) AndAlso (rows.Count > 0 OrElse gone.Contains(Val(s.BfcsSeqNo)))
                            End Function)
            For Each s As D_BFTE_CTL_SCHED In rows
                s.BfcsDiNo = CStr(key(0)) : s.BfcsYrNo = Format(key(1), "00") : s.BfcsIdNo = Format(id, "00000000")
                lines.Add(s.AsString(sdt))
            Next
            StandInServer.WriteLines(SchedFile, lines)
            Dim h As D_BFTE_CTL_HDR = Hdr(hdrs(at), sdt), first As D_BFTE_CTL_SCHED = SchedsOf(key, id, sdt).FirstOrDefault
            h.BfchSsNo = first.BfcsSsNo : h.BfchRangeBeg = first.BfcsRangeBeg : h.BfchRangeEnd = first.BfcsRangeEnd
            hdrs(at) = h.AsString(sdt)
            StandInServer.WriteLines(HdrFile, hdrs)
            Return Done("Schedules and ranges saved")
        End Function

        ''' <summary>03/04: transactions of a header.</summary>
        Private Shared Function GetTrans(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Return Found(TransOf(KeyOf(data), IdOf(data), sdt).Select(Function(t) t.AsString(sdt)).ToList, "no transactions for BFTE control " & Mid(data, 8, 8))
        End Function

        ''' <summary>04/04: adds the transactions sent to a header, stamped with the user, date and time.</summary>
        Private Shared Function UpdateTrans(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Dim key As Integer() = KeyOf(data), id As Integer = IdOf(data), size As Integer = D_BFTE_CTL_TRANS.GetSize(sdt)
            If Headers(key, sdt, id).Count = 0 Then Return Refused("BFTE control " & Mid(data, 8, 8) & " not found")
            Dim n As Integer = Math.Min(CInt(Val(Mid(data, 36, 2))), Math.Max(Len(data) - 37, 0) \ size), t0 As Date = Now
            Dim lines As List(Of String) = StandInServer.ReadLines(TransFile)
            For i As Integer = 0 To n - 1
                Dim t As D_BFTE_CTL_TRANS = Trans(Mid(data, 38 + i * size, size), sdt)
                t.BfctDiNo = CStr(key(0)) : t.BfctYrNo = Format(key(1), "00") : t.BfctIdNo = id
                t.BfctAuditId = TELTANORClass.UserName : t.BfctAuditDate = t0.Date : t.BfctAuditTime = Stamp(t0)
                lines.Add(t.AsString(sdt))
            Next
            StandInServer.WriteLines(TransFile, lines)
            Return Done(n & " control transaction(s) saved")
        End Function

        ''' <summary>
        ''' 03/03: one record per fiscal month (1 = July) of the control's year; each day holds the running
        ''' totals to that day of the control's transactions (budget) and of the position FTE records
        ''' (PERPAY.POSITION_FTE: account 60, schedule 2, range 4, date 8, position, adjustment, released,
        ''' assigned, assigned adjustment 11 each) whose account fits the mask and whose schedule and range fall
        ''' in one of the control's rows.
        ''' </summary>
        Private Shared Function GetMonths(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Dim key As Integer() = KeyOf(data), id As Integer = IdOf(data)
            Dim h As D_BFTE_CTL_HDR = Headers(key, sdt, id).FirstOrDefault
            If h.BfchDiNo Is Nothing Then Return Refused("BFTE control " & Mid(data, 8, 8) & " not found")
            Dim trans As List(Of D_BFTE_CTL_TRANS) = TransOf(key, id, sdt), scheds As List(Of D_BFTE_CTL_SCHED) = SchedsOf(key, id, sdt)
            Dim ranks As New Dictionary(Of String, Dictionary(Of String, Double))
            For Each s As D_BFTE_CTL_SCHED In scheds
                If Not ranks.ContainsKey(s.BfcsSsNo) Then ranks(s.BfcsSsNo) = RangeRanks(s.BfcsSsNo, sdt)
            Next
            Dim pos As New List(Of KeyValuePair(Of Date, Double()))
            For Each l As String In StandInServer.ReadLines("PERPAY.POSITION_FTE")
                Dim p As String() = StandInServer.Cut(l, 60, 2, 4, 8, 11, 11, 11, 11, 11), d As Date
                If Not Date.TryParseExact(p(3), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) OrElse Not MasksMeet(h.BfchAcctclass, p(0)) Then Continue For
                If scheds.Count > 0 AndAlso Not scheds.Any(Function(s) SameSs(s.BfcsSsNo, p(1)) AndAlso Rank(ranks(s.BfcsSsNo), s.BfcsRangeBeg) <= Rank(ranks(s.BfcsSsNo), p(2)) AndAlso
                    Rank(ranks(s.BfcsSsNo), p(2)) <= Rank(ranks(s.BfcsSsNo), s.BfcsRangeEnd)) Then Continue For
                pos.Add(New KeyValuePair(Of Date, Double())(d, p.Skip(4).Select(Function(v) Val(v)).ToArray))
            Next
            Dim months As New List(Of String), start As New Date(2000 + key(1) - 1, 7, 1)
            For m As Integer = 1 To 12
                Dim first As Date = start.AddMonths(m - 1), v(5)() As Double
                For k As Integer = 0 To 5 : v(k) = New Double(30) {} : Next
                Dim rec As New D_BFTE_CTL_MONTH("") With {.BfcmMonth = m, .BfcmDays = Date.DaysInMonth(first.Year, first.Month)}
                For i As Integer = 0 To rec.BfcmDays - 1
                    Dim day As Date = first.AddDays(i)
                    v(0)(i) = trans.Where(Function(t) t.BfctEffDate <= day).Sum(Function(t) t.BfctBfteAmt)
                    For k As Integer = 0 To 4
                        v(k + 1)(i) = pos.Where(Function(p) p.Key <= day).Sum(Function(p) p.Value(k))
                    Next
                Next
                rec.BfcmBfteBudget = v(0) : rec.BfcmBftePos = v(1) : rec.BfcmBftePosAdj = v(2)
                rec.BfcmBftePosRel = v(3) : rec.BfcmBfteAssign = v(4) : rec.BfcmBfteAssignAdj = v(5)
                months.Add(rec.AsString(sdt))
            Next
            Return Found(months, "no months for BFTE control " & Mid(data, 8, 8))
        End Function

    End Class

End Namespace
