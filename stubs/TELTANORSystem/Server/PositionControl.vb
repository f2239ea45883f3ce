' Stand-in for the application server's position-control tasks: HRE.PCTSUB.GENERAL 12/01 (salary
' schedules, PCTSUB.SALARY_SCHEDULE) and HRE.HRMFMN2.GENERAL 12/07 (range definitions,
' PERPAY.D_PC_RANGE_DEF), answered from the stand-in's data files.
Imports TELTANORSystem.Databases.PERPAY

Namespace TELTANORNetBase

    Friend NotInheritable Class PositionControlServer

        Friend Shared Function Handle(ByVal task As String, ByVal cmd As String, ByVal opt As String, ByVal data As String, ByVal sdt As String) As List(Of StandInServer.Reply)
            If task = "HRE.PCTSUB.GENERAL" AndAlso cmd & opt = "1201" Then
                ' District 1-2, year 3-4 of the request and of each schedule line.
                Return HRBFTEServer.Found(StandInServer.ReadLines("PCTSUB.SALARY_SCHEDULE").Where(Function(l) Val(Left(l, 2)) = Val(Left(data, 2)) AndAlso Mid(l, 3, 2) = Mid(data, 3, 2)).ToList, "No salary schedules")
            ElseIf task = "HRE.HRMFMN2.GENERAL" AndAlso cmd & opt = "1207" Then
                ' Range definitions of the schedule and model asked for (the district and year are the caller's own).
                Dim size As Integer = D_PC_RANGE_DEF.GetSize(sdt)
                Return HRBFTEServer.Found(StandInServer.ReadLines("PERPAY.D_PC_RANGE_DEF").Where(Function(l)
                    Dim r As D_PC_RANGE_DEF = New D_PC_RANGE_DEF().FromString(l, sdt)
                    Return Val(r.PraSsNo) = Val(Mid(data, 5, 2)) AndAlso r.PraModelNo = Mid(data, 7, 2) AndAlso (Mid(data, 9, 4).Trim = "" OrElse r.PraRange = Mid(data, 9, 4))
                End Function).Select(Function(l) l.PadRight(size)).ToList, "No range definitions")
            End If
            Return Nothing
        End Function

    End Class

End Namespace
