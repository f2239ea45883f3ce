' Stand-in for the absent TELTANORSystem framework's record types: the master-file record contract.
Namespace Databases

    ''' <summary>A record the XDS stand-in can build from one master-file line.</summary>
    Public Interface IMasterfileRetriever
        Function FromMasterfileRecord(record As String, serverDataType As String) As IMasterfileRetriever
    End Interface

End Namespace
