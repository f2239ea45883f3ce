' Stand-in for the application server's HRE.HRBFTE.GENERAL task (budgeted FTE records), doing the
' work on the stand-in's data files. This part: dispatch and the system parameters (03/01, 04/01, 06/01).
Imports TELTANORSystem.Databases.PERPAY

Namespace TELTANORNetBase

    Partial Friend NotInheritable Class HRBFTEServer

        Friend Shared Function Handle(ByVal cmd As String, ByVal opt As String, ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Select Case cmd & "/" & opt
                Case "03/01" : Return GetSystemParms(data, sdt)
                Case "04/01" : Return UpdateSystemParms(data, sdt)
                Case "06/01" : Return DeleteSystemParms(data, sdt)
                Case "03/02" : Return GetHeaders(data, sdt)
                Case "07/02" : Return ValidateHeader(data, sdt)
                Case "04/02" : Return UpdateHeader(data, sdt)
                Case "03/03" : Return GetMonths(data, sdt)
                Case "03/04" : Return GetTrans(data, sdt)
                Case "04/04" : Return UpdateTrans(data, sdt)
                Case "03/05" : Return GetScheds(data, sdt)
                Case "04/05" : Return UpdateScheds(data, sdt)
            End Select
            Return Nothing
        End Function

        ''' <summary>One "03" packet holding the records back to back, or "04" with the text when there are none.</summary>
        Friend Shared Function Found(ByVal records As List(Of String), ByVal notFound As String) As List(Of StandInServer.Reply)
            If records.Count = 0 Then Return Refused(notFound)
            Dim size As Integer = records.Max(Function(r) r.Length)
            Return New List(Of StandInServer.Reply) From {New StandInServer.Reply("03", "", {String.Concat(records.Select(Function(r) r.PadRight(size)))}, size)}
        End Function

        Friend Shared Function Refused(ByVal reason As String) As List(Of StandInServer.Reply)
            Return New List(Of StandInServer.Reply) From {New StandInServer.Reply("04", reason)}
        End Function

        Friend Shared Function Done(ByVal message As String) As List(Of StandInServer.Reply)
            Return New List(Of StandInServer.Reply) From {New StandInServer.Reply("03", message, {message}, message.Length)}
        End Function

        ''' <summary>District and fiscal year of a request key: DiNo 3, FY 4.</summary>
        Friend Shared Function KeyOf(ByVal data As String) As Integer()
            Return {CInt(Val(Mid(data, 1, 3))), CInt(Val(Mid(data, 4, 4))) Mod 100}
        End Function

        Private Shared Function ParmsOf(ByVal line As String, ByVal sdt As String) As M_BFTE_SYS_PARMS
            Return New M_BFTE_SYS_PARMS("").FromString(line, sdt)
        End Function

        Private Shared Function IsParmsOf(ByVal line As String, ByVal key As Integer(), ByVal sdt As String) As Boolean
            Dim p As M_BFTE_SYS_PARMS = ParmsOf(line, sdt)
            Return CInt(Val(p.BfspDist)) = key(0) AndAlso CInt(Val(p.BfspYear)) Mod 100 = key(1)
        End Function

        Private Shared Function GetSystemParms(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Dim key As Integer() = KeyOf(data)
            Return Found(StandInServer.ReadLines("PERPAY.M_BFTE_SYS_PARMS").Where(Function(l) IsParmsOf(l, key, sdt)).ToList, "Error:  no record found")
        End Function

        Private Shared Function UpdateSystemParms(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Dim key As Integer() = KeyOf(data)
            Dim lines As List(Of String) = StandInServer.ReadLines("PERPAY.M_BFTE_SYS_PARMS")
            lines.RemoveAll(Function(l) IsParmsOf(l, key, sdt))
            Dim rec As M_BFTE_SYS_PARMS = ParmsOf(Mid(data, 28), sdt)
            rec.BfspDist = CStr(key(0)) : rec.BfspYear = Format(key(1), "00")
            lines.Add(rec.AsString(sdt))
            StandInServer.WriteLines("PERPAY.M_BFTE_SYS_PARMS", lines)
            Return Done("System parms saved")
        End Function

        Private Shared Function DeleteSystemParms(ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            Dim key As Integer() = KeyOf(data)
            Dim lines As List(Of String) = StandInServer.ReadLines("PERPAY.M_BFTE_SYS_PARMS")
            If lines.RemoveAll(Function(l) IsParmsOf(l, key, sdt)) = 0 Then Return Refused("Error:  no record found")
            StandInServer.WriteLines("PERPAY.M_BFTE_SYS_PARMS", lines)
            Return Done("System parms deleted")
        End Function

    End Class

End Namespace
