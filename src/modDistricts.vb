Option Explicit On

Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

Module modDistricts

    ''' <summary>
    ''' The GLDSYS field master (one row per account field: FieldId, FieldMnemonic, FieldSize), both
    ''' codes trimmed. Filled by GetFieldMasterField1 once the master files have arrived.
    ''' </summary>
    Friend _dtM_Field_Master As DataTable = NewFieldMasterTable()

    Private Function NewFieldMasterTable() As DataTable
        Dim dt As New DataTable("M_FIELD_MASTER")
        dt.Columns.Add("FieldId", GetType(String))
        dt.Columns.Add("FieldMnemonic", GetType(String))
        dt.Columns.Add("FieldSize", GetType(Integer))
        Return dt
    End Function

    ''' <summary>
    ''' Reads master file GLDSYS.M_FIELD_MASTER (queued by LoadMasterFiles) into _dtM_Field_Master.
    ''' </summary>
    Friend Sub GetFieldMasterField1()
        Dim QueryDescriptors As New Dictionary(Of String, Object)
        Dim fieldDictionary As Dictionary(Of String, IMasterfileRetriever)
        Dim fm As GLDSYS.M_FIELD_MASTER

        QSSXDSProxy.SetupMF("GLDSYS.M_FIELD_MASTER", "FIELDMASTER", QueryDescriptors, "No", "No", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!")
        fieldDictionary = QSSXDSProxy.ReturnMFAsObjectDictionary(QueryDescriptors, New GLDSYS.M_FIELD_MASTER, _MySocketProxy.ServerDataType)

        _dtM_Field_Master.Rows.Clear()
        If fieldDictionary Is Nothing Then Exit Sub
        For Each rec As IMasterfileRetriever In fieldDictionary.Values
            fm = CType(rec, GLDSYS.M_FIELD_MASTER)
            _dtM_Field_Master.Rows.Add(Trim(fm.FieldId), Trim(fm.FieldMnemonic), CInt(Val(fm.FieldSize)))
        Next
    End Sub

    ''' <summary>
    ''' The GLDSYS district record of district di and year yr (both compared as numbers), or an
    ''' empty record (No is Nothing) when there is none.
    ''' </summary>
    Friend Function GetDistrict(ByVal di As String, ByVal yr As String) As GLDSYS.DISTRICT
        Dim d As GLDSYS.DISTRICT

        If IsNumeric(di) AndAlso IsNumeric(yr) AndAlso _GLDSYSDistrictsDictionary IsNot Nothing Then
            For Each rec As IMasterfileRetriever In _GLDSYSDistrictsDictionary.Values
                d = CType(rec, GLDSYS.DISTRICT)
                If IsNumeric(d.No) AndAlso IsNumeric(d.YrNo) AndAlso CInt(d.No) = CInt(di) AndAlso CInt(d.YrNo) = CInt(yr) Then Return d
            Next
        End If

        Return New GLDSYS.DISTRICT
    End Function

    ''' <summary>
    ''' The GLDSYS district record of the signed-on district and year.
    ''' </summary>
    Friend ReadOnly Property CurrentDistRecord As GLDSYS.DISTRICT
        Get
            Return GetDistrict(TELTANORClass.UserDiNo, TELTANORClass.UserYear)
        End Get
    End Property

End Module
