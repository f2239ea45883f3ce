' Stand-in for the absent TELTANORSystem framework's record types: GLDSYS (general-ledger system) records.
' Each record has one fixed-width layout (serverDataType is accepted and ignored), listed once in Map.
Namespace Databases.GLDSYS

    ''' <summary>General-ledger district record of a fiscal year: the account-class layout (up to 8 fields).</summary>
    Public Structure DISTRICT
        Implements IMasterfileRetriever
        Public No, YrNo, AcctTitle As String
        Public AcNoFields, AcctclassLen, ObjectLoc As Integer
        ''' <summary>Per account field, 0-based; AcFieldStart is the 1-based position in the account class without delimiters.</summary>
        Public AcFieldId(), AcFieldDelim(), AcFieldType() As String
        Public AcFieldLen(), AcFieldStart() As Integer

        Public Sub New(record As String)
            If record <> "" Then Map(New RecordMap(record))
        End Sub

        Private Sub Map(m As RecordMap)
            m.Str(No, 3) : m.Digits(YrNo, 2) : m.Str(AcctTitle, 30)
            m.Int(AcNoFields, 2) : m.Int(AcctclassLen, 2) : m.Int(ObjectLoc, 2)
            m.Many(AcFieldId, 8, Sub(ByRef v As String) m.Str(v, 2))
            m.Many(AcFieldLen, 8, Sub(ByRef v As Integer) m.Int(v, 2))
            m.Many(AcFieldStart, 8, Sub(ByRef v As Integer) m.Int(v, 2))
            m.Many(AcFieldDelim, 8, Sub(ByRef v As String) m.Str(v, 1))
            m.Many(AcFieldType, 8, Sub(ByRef v As String) m.Str(v, 1))
        End Sub

        Public Function FromString(record As String, serverDataType As String) As DISTRICT
            Return New DISTRICT(record)
        End Function

        Public Shared Function GetSize(serverDataType As String) As Integer
            Dim m As New RecordMap(Nothing) : Call New DISTRICT("").Map(m) : Return m.ToString.Length
        End Function

        Public Function FromMasterfileRecord(record As String, serverDataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.FromMasterfileRecord
            Return New DISTRICT(record)
        End Function
    End Structure

    ''' <summary>Account field master: field id, its mnemonic and its size.</summary>
    Public Structure M_FIELD_MASTER
        Implements IMasterfileRetriever
        Public FieldId, FieldMnemonic As String
        Public FieldSize As Integer

        Public Sub New(record As String)
            If record <> "" Then
                Dim m As New RecordMap(record)
                m.Str(FieldId, 2) : m.Str(FieldMnemonic, 8) : m.Int(FieldSize, 2)
            End If
        End Sub

        Public Function FromMasterfileRecord(record As String, serverDataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.FromMasterfileRecord
            Return New M_FIELD_MASTER(record)
        End Function
    End Structure

End Namespace
