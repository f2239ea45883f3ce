' Stand-in for the absent TELTANORSystem framework's record types: PERPAY (payroll/personnel) records.
' Each record has one fixed-width layout (serverDataType is accepted and ignored), listed once in Map.
Namespace Databases.PERPAY

    Public Module PerpayMasterfiles
        ''' <summary>District master record. Declared in a module so that a bare DISTRICT means GLDSYS.DISTRICT where both namespaces are imported.</summary>
        Public Structure DISTRICT
            Implements IMasterfileRetriever
            Public No As String
            Public Name As String

            Public Sub New(record As String)
                If record <> "" Then Map(New RecordMap(record))
            End Sub

            Private Sub Map(m As RecordMap)
                m.Digits(No, 3) : m.Str(Name, 40)
            End Sub

            Public Function FromString(record As String, serverDataType As String) As DISTRICT
                Return New DISTRICT(record)
            End Function

            Public Function FromMasterfileRecord(record As String, serverDataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.FromMasterfileRecord
                Return New DISTRICT(record)
            End Function
        End Structure
    End Module

    ''' <summary>BFTE system parameters of a district and fiscal year.</summary>
    Public Structure M_BFTE_SYS_PARMS
        Public BfspDist, BfspYear As String
        Public BfspAcField() As String
        Public BfspAcHeading, BfspAcPrompt As String
        Public BfspCtlReqRange, BfspCtlReqSchedule, BfspEnforceBfte, BfspLockPos, BfspManufactureFte, BfspQuestionPreset, BfspRequireDesc, BfspUseFteAdj As String
        Public BfspFlagRfu As String
        Public BfspNextId As Integer
        Public BfspLastPp0020Date, BfspLastPp02poDate, BfspLastRfuDate, BfspLastSynchDate, BfspAuditDate As Date
        Public BfspLastPp0020Id, BfspLastPp02poId, BfspLastRfuId, BfspLastSynchId, BfspAuditId As String
        Public BfspLastPp0020Time, BfspLastPp02poTime, BfspLastRfuTime, BfspLastSynchTime, BfspAuditTime As Integer
        Public IsDirty As Boolean

        Public Sub New(record As String)
            If record <> "" Then Map(New RecordMap(record))
        End Sub

        Private Sub Map(m As RecordMap)
            m.Digits(BfspDist, 3) : m.Digits(BfspYear, 2)
            m.Many(BfspAcField, 8, Sub(ByRef v As String) m.Str(v, 8))
            m.Str(BfspAcHeading, 20) : m.Str(BfspAcPrompt, 12)
            m.Str(BfspCtlReqRange, 1) : m.Str(BfspCtlReqSchedule, 1) : m.Str(BfspEnforceBfte, 1) : m.Str(BfspLockPos, 1)
            m.Str(BfspManufactureFte, 1) : m.Str(BfspQuestionPreset, 1) : m.Str(BfspRequireDesc, 1) : m.Str(BfspUseFteAdj, 1)
            m.Str(BfspFlagRfu, 12) : m.Int(BfspNextId, 8)
            m.Dat(BfspLastPp0020Date) : m.Str(BfspLastPp0020Id, 8) : m.Int(BfspLastPp0020Time, 8)
            m.Dat(BfspLastPp02poDate) : m.Str(BfspLastPp02poId, 8) : m.Int(BfspLastPp02poTime, 8)
            m.Dat(BfspLastRfuDate) : m.Str(BfspLastRfuId, 8) : m.Int(BfspLastRfuTime, 8)
            m.Dat(BfspLastSynchDate) : m.Str(BfspLastSynchId, 8) : m.Int(BfspLastSynchTime, 8)
            m.Dat(BfspAuditDate) : m.Str(BfspAuditId, 8) : m.Int(BfspAuditTime, 8)
        End Sub

        Public Function FromString(record As String, serverDataType As String) As M_BFTE_SYS_PARMS
            Return New M_BFTE_SYS_PARMS(record)
        End Function

        Public Function AsString(serverDataType As String) As String
            Dim m As New RecordMap(Nothing) : Map(m) : Return m.ToString
        End Function

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return New M_BFTE_SYS_PARMS("").AsString(serverDataType).Length
        End Function
    End Structure

    ''' <summary>BFTE control header: one budget control (account mask, salary schedule, range).</summary>
    Public Structure D_BFTE_CTL_HDR
        Public BfchDist, BfchDiNo, BfchYear As String
        Public BfchIdNo As Integer
        Public BfchField, BfchSsNo, BfchRangeBeg, BfchRangeEnd, BfchAcctclass, BfchStatus, BfchCtlType, BfchDesc As String
        Public BfchOverlimit, BfchResync, BfchMfRfu, BfchField3, BfchDiNo2, BfchYrNo, BfchDiNo3, BfchYrNo2, BfchYrNo3 As String
        Public BfchAuditDate As Date
        Public BfchAuditId As String
        Public BfchAuditTime As Integer

        Public Sub New(record As String)
            If record <> "" Then Map(New RecordMap(record))
        End Sub

        Private Sub Map(m As RecordMap)
            m.Digits(BfchDist, 3) : m.Digits(BfchDiNo, 3) : m.Digits(BfchYear, 2) : m.Int(BfchIdNo, 8)
            m.Str(BfchField, 20) : m.Digits(BfchSsNo, 2) : m.Str(BfchRangeBeg, 4) : m.Str(BfchRangeEnd, 4)
            m.Str(BfchAcctclass, 60) : m.Str(BfchStatus, 4) : m.Str(BfchCtlType, 1) : m.Str(BfchDesc, 50)
            m.Str(BfchOverlimit, 1) : m.Str(BfchResync, 4) : m.Str(BfchMfRfu, 6) : m.Str(BfchField3, 20)
            m.Digits(BfchDiNo2, 3) : m.Digits(BfchYrNo, 2) : m.Digits(BfchDiNo3, 3) : m.Digits(BfchYrNo2, 2) : m.Digits(BfchYrNo3, 2)
            m.Dat(BfchAuditDate) : m.Str(BfchAuditId, 8) : m.Int(BfchAuditTime, 8)
        End Sub

        Public Function FromString(record As String, serverDataType As String) As D_BFTE_CTL_HDR
            Return New D_BFTE_CTL_HDR(record)
        End Function

        Public Function AsString(serverDataType As String) As String
            Dim m As New RecordMap(Nothing) : Map(m) : Return m.ToString
        End Function

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return New D_BFTE_CTL_HDR("").AsString(serverDataType).Length
        End Function
    End Structure

    ''' <summary>Salary schedule and range line of a control header.</summary>
    Public Structure D_BFTE_CTL_SCHED
        Public BfcsDiNo, BfcsYrNo, BfcsIdNo, BfcsSeqNo, BfcsSsNo, BfcsRangeBeg, BfcsRangeEnd As String

        Public Sub New(record As String)
            If record <> "" Then Map(New RecordMap(record))
        End Sub

        Private Sub Map(m As RecordMap)
            m.Digits(BfcsDiNo, 2) : m.Digits(BfcsYrNo, 2) : m.Digits(BfcsIdNo, 8) : m.Digits(BfcsSeqNo, 2)
            m.Digits(BfcsSsNo, 2) : m.Str(BfcsRangeBeg, 4) : m.Str(BfcsRangeEnd, 4)
        End Sub

        Public Function FromString(record As String, serverDataType As String) As D_BFTE_CTL_SCHED
            Return New D_BFTE_CTL_SCHED(record)
        End Function

        Public Function AsString(serverDataType As String) As String
            Dim m As New RecordMap(Nothing) : Map(m) : Return m.ToString
        End Function

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return New D_BFTE_CTL_SCHED("").AsString(serverDataType).Length
        End Function
    End Structure

    ''' <summary>Effective-dated BFTE amount of a control header.</summary>
    Public Structure D_BFTE_CTL_TRANS
        Public BfctDiNo, BfctYrNo As String
        Public BfctIdNo As Integer
        Public BfctTranFlag As String
        Public BfctEffDate As Date
        Public BfctBfteAmt As Double
        Public BfctDesc As String
        Public BfctAuditDate As Date
        Public BfctAuditId As String
        Public BfctAuditTime As Integer
        ''' <summary>Free slot for the caller; not part of the record.</summary>
        Public Tag As Object

        Public Sub New(record As String)
            If record <> "" Then Map(New RecordMap(record))
        End Sub

        Private Sub Map(m As RecordMap)
            m.Digits(BfctDiNo, 3) : m.Digits(BfctYrNo, 2) : m.Int(BfctIdNo, 8) : m.Str(BfctTranFlag, 1)
            m.Dat(BfctEffDate) : m.Amt(BfctBfteAmt, 13, 4) : m.Str(BfctDesc, 30)
            m.Dat(BfctAuditDate) : m.Str(BfctAuditId, 8) : m.Int(BfctAuditTime, 8)
        End Sub

        Public Function FromString(record As String, serverDataType As String) As D_BFTE_CTL_TRANS
            Return New D_BFTE_CTL_TRANS(record)
        End Function

        Public Function AsString(serverDataType As String) As String
            Dim m As New RecordMap(Nothing) : Map(m) : Return m.ToString
        End Function

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return New D_BFTE_CTL_TRANS("").AsString(serverDataType).Length
        End Function
    End Structure

    ''' <summary>Daily FTE figures of one fiscal month (1 = July) of a control header; arrays hold 31 days.</summary>
    Public Structure D_BFTE_CTL_MONTH
        Public BfcmMonth, BfcmDays As Integer
        Public BfcmBfteBudget(), BfcmBftePos(), BfcmBftePosAdj(), BfcmBftePosRel(), BfcmBfteAssign(), BfcmBfteAssignAdj() As Double

        Public Sub New(record As String)
            If record <> "" Then Map(New RecordMap(record))
        End Sub

        Private Sub Map(m As RecordMap)
            m.Int(BfcmMonth, 2) : m.Int(BfcmDays, 2)
            Dim day As FieldMapper(Of Double) = Sub(ByRef v As Double) m.Amt(v, 11, 4)
            m.Many(BfcmBfteBudget, 31, day) : m.Many(BfcmBftePos, 31, day) : m.Many(BfcmBftePosAdj, 31, day)
            m.Many(BfcmBftePosRel, 31, day) : m.Many(BfcmBfteAssign, 31, day) : m.Many(BfcmBfteAssignAdj, 31, day)
        End Sub

        Public Function FromString(record As String, serverDataType As String) As D_BFTE_CTL_MONTH
            Return New D_BFTE_CTL_MONTH(record)
        End Function

        Public Function AsString(serverDataType As String) As String
            Dim m As New RecordMap(Nothing) : Map(m) : Return m.ToString
        End Function

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return New D_BFTE_CTL_MONTH("").AsString(serverDataType).Length
        End Function
    End Structure

    ''' <summary>Position-control range definition of a salary schedule.</summary>
    Public Structure D_PC_RANGE_DEF
        Public PraSsNo, PraModelNo, PraRange As String
        Public PraRankOrder As Double
        Public PraDeletedFlag, PraRfu As String
        ''' <summary>Free slot for the caller; not part of the record.</summary>
        Public Tag As Object

        Public Sub New(record As String)
            If record <> "" Then Map(New RecordMap(record))
        End Sub

        Private Sub Map(m As RecordMap)
            m.Digits(PraSsNo, 2) : m.Digits(PraModelNo, 2) : m.Str(PraRange, 4) : m.Amt(PraRankOrder, 7, 2)
            m.Str(PraDeletedFlag, 1) : m.Str(PraRfu, 10)
        End Sub

        Public Function FromString(record As String, serverDataType As String) As D_PC_RANGE_DEF
            Return New D_PC_RANGE_DEF(record)
        End Function

        Public Function AsString(serverDataType As String) As String
            Dim m As New RecordMap(Nothing) : Map(m) : Return m.ToString
        End Function

        Public Shared Function GetSize(serverDataType As String) As Integer
            Return New D_PC_RANGE_DEF("").AsString(serverDataType).Length
        End Function
    End Structure

    ' Types the program only declares fields of (a structure needs one instance member).
    Public Structure PROG_OPTION : Private _unused As Byte : End Structure
    Public Structure M_PC_BONUS_CODE : Private _unused As Byte : End Structure
    Public Structure M_JOB_CODE : Private _unused As Byte : End Structure
    Public Structure M_JOB_CAT : Private _unused As Byte : End Structure
    Public Structure M_EXP_TYPE : Private _unused As Byte : End Structure
    Public Structure M_BONUS_CODE : Private _unused As Byte : End Structure
    Public Structure LOCATION : Private _unused As Byte : End Structure
    Public Structure D_PC_POSITION : Private _unused As Byte : End Structure
    Public Structure D_CALENDAR : Private _unused As Byte : End Structure

End Namespace
