' Runs request/reply exchanges with a server as calls that look synchronous. Each entry function
' builds a fixed-width request from a parameter class, attaches its reply handler and
' HandleTimeout to the shared callback _SCB, sends a command and option code, then loops on
' DoEvents until the shared flags _IsSearching and _IsProcessing are cleared. The matching handler
' ignores replies with other codes, detaches itself, turns the cached records into results by
' status ("03" found, "04" not found) and clears the flags. Results and error texts live in shared
' fields that are reset before each send, and the nested classes define the request and reply
' layouts.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

''' <summary>
''' Holds only shared members, so all state below is common to every caller in the process;
''' NotInheritable and the private constructor keep it from being derived or instantiated.
''' </summary>
Public NotInheritable Class GlobalServerCalls

    ''' <summary>
    ''' _IsProcessing is True while a reply handler turns records into results, or, for the salary,
    ''' range and district calls, for the whole exchange. Every wait loop spins on it last, and each
    ''' handler or HandleTimeout sets it back to False.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    ''' <summary>
    ''' _IsSearching is True from the send until a matching reply arrives. BFTE callers spin on it
    ''' first and then on _IsProcessing; while either flag is set, the BFTE entry points return
    ''' Nothing without sending.
    ''' </summary>
    Private Shared _IsSearching As Boolean
    Private Shared _booMetaDataSetup As Boolean = False
    Private Shared _ProgOption As TELTANORSystem.Databases.PERPAY.PROG_OPTION
    ''' <summary>
    ''' Keeps the header of the last salary-schedule or range-definition reply that was processed
    ''' without an exception; no other handler here writes it.
    ''' </summary>
    Private Shared _LastMessageHeader As MessageHeaderNET
    ''' <summary>
    ''' Both the working buffer and the return value of CallForRangeDefs. It is redimensioned to a
    ''' single empty slot before each send and on every no-data or failure path.
    ''' </summary>
    Private Shared _RangeDefs() As TELTANORSystem.Databases.PERPAY.D_PC_RANGE_DEF
    ''' <summary>
    ''' Returned by CallForDistrictRecord. It starts as a fresh DISTRICT built from Nothing, is
    ''' replaced by the parsed record on success, and is set to Nothing on a not-found status.
    ''' </summary>
    Private Shared _District As TELTANORSystem.Databases.GLDSYS.DISTRICT

    ''' <summary>
    ''' These strings serve three roles: command codes, option codes and reply status codes. In
    ''' every handler, status STR_03 means a record was found and STR_04 that none was, so changing
    ''' a value here changes both the requests sent and the statuses matched.
    ''' </summary>
    Private Const STR_03 As String = "03"
    Private Const STR_04 As String = "04"
    Private Const STR_05 As String = "05"

    ''' <summary>
    ''' Private, so no instance can be created; callers use the shared functions directly.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "M_BFTE_SYS_PARMS Commands"

#Region "M_BFTE_SYS_PARMS - Get BFTE System Parms Command Support"

    ''' <summary>
    ''' Scratch space for one parsed record. The array beside it is what GetBFTESystemParms returns,
    ''' and it stays Nothing until a found reply fills it.
    ''' </summary>
    Private Shared _GetBFTESystemParmsResult As TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS
    Private Shared _GetBFTESystemParmsResults() As TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS
    ''' <summary>
    ''' Public so callers can read it after the call returns. It is reset to an empty string on each
    ''' call and is only set, to a fixed text, when the reply status is STR_04.
    ''' </summary>
    Public Shared _GetBFTESystemParmsResultErrorMsg As String

    ''' <summary>
    ''' Sends command STR_03 option 01 to the HRE/HRBFTE/GENERAL task with the 27-character search
    ''' string, then blocks until ProcessGetBFTESystemParms or HandleTimeout clears the flags. It
    ''' returns the parsed array on a found reply, and Nothing on not-found, timeout, a parse
    ''' exception, or when another exchange is already running.
    ''' </summary>
    Public Shared Function GetBFTESystemParms(ByRef SearchSocket As TELTANORSocketProxy, parms As BFTESystemParmsSearchParms) As TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS()
        ' The guard is needed because DoEvents in another call's wait loop can let UI code
        ' re-enter here, and a second send would overwrite the first call's shared flags and
        ' result fields.
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        ' Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        ' Records left from an earlier exchange are cleared before the send, so the handler reads
        ' only this request's reply.
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' Removing before adding keeps exactly one subscription, even if an earlier call left this
        ' handler attached because no matching reply ever came. RemoveHandler on a delegate that
        ' is not attached does nothing.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTESystemParms
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTESystemParms
        ' HandleTimeout is attached the same way. It detaches every handler in this class and
        ' clears both flags, which is what ends the wait loops when the server does not answer.
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        ' Raised before the send, so a reply, whenever it is handled, finds the flag already set
        ' and its clearing is the last write the loop below sees.
        _IsSearching = True

        ' Results are reset before sending, so a not-found, failed or timed-out exchange returns
        ' Nothing rather than the previous call's records.
        _GetBFTESystemParmsResult = Nothing
        _GetBFTESystemParmsResultErrorMsg = ""
        _GetBFTESystemParmsResults = Nothing

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        ' The STR_03/01 pair is the routing key: ProcessGetBFTESystemParms ignores replies with
        ' any other pair, so a change here needs the same change in the handler. The two arguments
        ' after it are passed as the same constants by every command in this class.
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_03, "01", "00", "N", s)
        ' The request goes out through the caller's SearchSocket, while the reply is read from the
        ' shared _SCB and parsed using _MySocketProxy.ServerDataType.
        SearchSocket.SendCommand(STI, SCI)

        'Wait for search to complete
        Do While _IsSearching
            ' DoEvents pumps pending window messages while waiting, which keeps the form
            ' responsive. The loop ends only when a handler or HandleTimeout sets _IsSearching to
            ' False, so without either of them the call never returns.
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            ' Covers the time between a handler clearing _IsSearching and finishing its parsing.
            ' The handler raises _IsProcessing before it drops _IsSearching, so the two flags are
            ' never both False while results are incomplete.
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _GetBFTESystemParmsResults
    End Function

    ''' <summary>
    ''' Reply handler for STR_03/01, with the signature of the NotifyReceiveComplete event of _SCB.
    ''' It is attached for one GetBFTESystemParms call and detaches itself on the first matching
    ''' reply.
    ''' </summary>
    Private Shared Sub ProcessGetBFTESystemParms(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        ' Replies for other command/option pairs exit here without touching the flags or handlers,
        ' so the caller keeps waiting for its own reply.
        If MH.strCmd <> STR_03 Or MH.strOption <> "01" Then Exit Sub

        ' Everything below runs under Try/Finally, so _IsProcessing is cleared even if parsing
        ' throws. The exception is discarded and the caller gets whatever had been stored up to
        ' that point.
        Try
            'Initialize Search Flags
            _IsProcessing = True
            ' Clearing _IsSearching releases the caller's first wait loop; _IsProcessing, raised
            ' just before, holds it in the second loop until Finally runs.
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTESystemParms
            ' Both subscriptions are dropped once a matching reply is in hand, so a later reply
            ' with the same pair, or a late timeout, cannot run against the next call's state.
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            ' Records holds what _SCB cached under CACHE_RECORDS mode since ResetRecords. Several
            ' records can be packed into one string, which is why they are split by record size
            ' below.
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    'Split out records
                    Dim rlist() As String
                    ' The header's strRec_Size, converted with CInt, gives the width of one
                    ' record. A non-numeric size throws here and is swallowed by the Catch,
                    ' leaving the result Nothing.
                    rlist = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))

                    'Load outgoing structure array
                    ReDim _GetBFTESystemParmsResults(rlist.Length - 1)
                    For i As Integer = 0 To rlist.Length - 1
                        _GetBFTESystemParmsResult = Nothing
                        ' Each record is parsed by FromString using the server's data type, and
                        ' what it returns is copied into the array slot at the same index.
                        _GetBFTESystemParmsResult = _GetBFTESystemParmsResult.FromString(rlist(i), _MySocketProxy.ServerDataType)
                        _GetBFTESystemParmsResults(i) = _GetBFTESystemParmsResult
                    Next i

                Case STR_04 'No Record Found
                    ' Unlike the other not-found branches in this class, this one stores a fixed
                    ' text rather than the server's strInfo. The result array stays Nothing.
                    _GetBFTESystemParmsResultErrorMsg = "no record found"
            End Select

        Catch ex As Exception

        Finally
            ' Runs on every path through the Try, including the swallowed exception, so the
            ' caller's second wait loop always ends once a matching reply has been handled.
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Request layout for GetBFTESystemParms: district number, fiscal year and a reserved block,
    ''' concatenated without separators.
    ''' </summary>
    Public Class BFTESystemParmsSearchParms
        ''' <summary>
        ''' LENGTH is 3 + 4 + 20 = 27. It states the request width and is not consulted by AsString.
        ''' </summary>
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY4_LEN + _C_RFU_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY4_LEN As Integer = 4
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Private _FY As String = ""
        ''' <summary>
        ''' The reserved block is always 20 spaces. No property sets it, so every request carries
        ''' blanks in that slot.
        ''' </summary>
        Private _Rfu As String = Space(_C_RFU_LEN)

        Public Property DiNo() As String
            Get
                ' The district is trimmed, then fitted by GetFixedLengthString to width 3 with '0'
                ' as the fill character.
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                ' The year goes through getFullYear rather than a fixed-width pad, so the request
                ' matches LENGTH only when getFullYear yields exactly the 4 characters counted in
                ' _C_FY4_LEN.
                Return getFullYear(_FY)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        ''' <summary>
        ''' Fields are appended in the fixed order district, year, reserved, with no separators
        ''' between them.
        ''' </summary>
        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(_Rfu)

            Return BR.ToString
        End Function
    End Class

#End Region '--------------------------------------------- (M_BFTE_SYS_PARMS)

#Region "M_BFTE_SYS_PARMS - Update BFTE System Parms Command Support"

    ''' <summary>
    ''' Outcome of the last update. It is False until a reply with status STR_03 arrives.
    ''' </summary>
    Private Shared _UpdateBFTESystemParmsResult As Boolean
    Public Shared _UpdateBFTESystemParmsResultErrorMsg As String

    ''' <summary>
    ''' Sends STR_04/01 with the 27-character key followed by the serialised M_BFTE_SYS_PARMS
    ''' record, then waits on the shared flags. It returns True only for a STR_03 reply. Because the
    ''' function is Boolean, the Return Nothing taken while another exchange runs comes back as
    ''' False, the same value as a refused update.
    ''' </summary>
    Public Shared Function UpdateBFTESystemParms(ByRef SearchSocket As TELTANORSocketProxy, parms As BFTESystemParmsUpdateParms) As Boolean
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        ' Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTESystemParms
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTESystemParms
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        ' Starting from False means a timeout, an unexpected status or a swallowed exception all
        ' report failure.
        _UpdateBFTESystemParmsResult = False
        _UpdateBFTESystemParmsResultErrorMsg = ""

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        ' STR_04/01 has to match the check in ProcessUpdateBFTESystemParms, or the reply is
        ' ignored and the call waits until the timeout.
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_04, "01", "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)

        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _UpdateBFTESystemParmsResult
    End Function

    ''' <summary>
    ''' Handles the STR_04/01 reply. Only the status decides the outcome, and on STR_04 the server's
    ''' text in strInfo becomes the error message.
    ''' </summary>
    Private Shared Sub ProcessUpdateBFTESystemParms(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        ' Any other pair leaves this handler attached and the caller still waiting.
        If MH.strCmd <> STR_04 Or MH.strOption <> "01" Then Exit Sub

        Try
            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTESystemParms
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    ' For this write command, STR_03 is the success status.
                    _UpdateBFTESystemParmsResult = True

                Case STR_04 'No Record Found
                    ' strInfo carries the server's message for the failure; callers read it
                    ' through the public _UpdateBFTESystemParmsResultErrorMsg.
                    _UpdateBFTESystemParmsResultErrorMsg = strInfo
                    _UpdateBFTESystemParmsResult = False
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Update request: the same 27-character key as the search, followed by the whole parameter
    ''' record serialised by its own AsString. AsString serialises whatever BFTESysParms holds, so
    ''' set that property first.
    ''' </summary>
    Public Class BFTESystemParmsUpdateParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY4_LEN + _C_RFU_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY4_LEN As Integer = 4
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Private _FY As String = ""
        ''' <summary>
        ''' Twenty spaces that cannot be set; they keep the key part at 27 characters before the
        ''' record starts.
        ''' </summary>
        Private _Rfu As String = Space(_C_RFU_LEN)

        Private _BFTESysParms As TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS
        Public Property BFTESysParms() As TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS
            Get
                Return _BFTESysParms
            End Get
            Set(ByVal Value As TELTANORSystem.Databases.PERPAY.M_BFTE_SYS_PARMS)
                _BFTESysParms = Value
            End Set
        End Property

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(_FY)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(_Rfu)
            ' The record is serialised with _MySocketProxy.ServerDataType, the same data type the
            ' Get handler uses to parse replies, so both directions use one format.
            BR.Append(_BFTESysParms.AsString(_MySocketProxy.ServerDataType))

            Return BR.ToString
        End Function
    End Class

#End Region '--------------------------------------------- (M_BFTE_SYS_PARMS)

#Region "M_BFTE_SYS_PARMS - Delete BFTE System Parms Command Support"

    ''' <summary>
    ''' True only after a STR_03 reply to the delete command.
    ''' </summary>
    Private Shared _DeleteBFTESystemParmsResult As Boolean
    Public Shared _DeleteBFTESystemParmsResultErrorMsg As String

    ''' <summary>
    ''' Sends command 06/01 with the 27-character key and waits. As with the update, a call refused
    ''' by the busy guard returns False.
    ''' </summary>
    Public Shared Function DeleteBFTESystemParms(ByRef SearchSocket As TELTANORSocketProxy, parms As BFTESystemParmsDeleteParms) As Boolean
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        ' Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessDeleteBFTESystemParms
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessDeleteBFTESystemParms
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        _DeleteBFTESystemParmsResult = False
        _DeleteBFTESystemParmsResultErrorMsg = ""

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        ' The delete uses the literal command code "06", which ProcessDeleteBFTESystemParms checks
        ' against the same literal.
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, "06", "01", "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)

        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _DeleteBFTESystemParmsResult
    End Function

    ''' <summary>
    ''' Handles the 06/01 reply. STR_03 marks success and STR_04 stores strInfo as the error
    ''' message; any other status leaves the False that was set before sending.
    ''' </summary>
    Private Shared Sub ProcessDeleteBFTESystemParms(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> "06" Or MH.strOption <> "01" Then Exit Sub

        Try
            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessDeleteBFTESystemParms
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    _DeleteBFTESystemParmsResult = True

                Case STR_04 'No Record Found
                    _DeleteBFTESystemParmsResultErrorMsg = strInfo
                    _DeleteBFTESystemParmsResult = False
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Delete request layout, with the same fields and widths as the search: a 3-character
    ''' district, the year from getFullYear, and 20 blank characters.
    ''' </summary>
    Public Class BFTESystemParmsDeleteParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY4_LEN + _C_RFU_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY4_LEN As Integer = 4
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _Rfu As String = Space(_C_RFU_LEN)

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(_FY)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(_Rfu)

            Return BR.ToString
        End Function
    End Class

#End Region '--------------------------------------------- (M_BFTE_SYS_PARMS)

#End Region 'M_BFTE_SYS_PARMS Commands

#Region "D_BFTE_CTL_HDR Commands"

#Region "D_BFTE_CTL_HDR  - Get BFTE Control Header Command Support"

    ''' <summary>
    ''' Scratch record and result array for GetBFTEControlHeaders; only the array reaches the
    ''' caller.
    ''' </summary>
    Private Shared _GetBFTEControlHeaderResult As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR
    Private Shared _GetBFTEControlHeaderResults() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR
    Public Shared _GetBFTEControlHeaderResultErrorMsg As String

    ''' <summary>
    ''' Sends STR_03/02 with the 57-character search key and returns the control headers parsed from
    ''' the reply. It returns Nothing when none are found, on timeout, or when another exchange is
    ''' running.
    ''' </summary>
    Public Shared Function GetBFTEControlHeaders(ByRef SearchSocket As TELTANORSocketProxy, parms As BFTEControlHeaderSearchParms) _
                                        As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR()
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        ' Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTEControlHeader
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTEControlHeader
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        ' The scratch header is pre-built from an empty string. The handler rebuilds it for every
        ' record, so the caller never sees this initial value.
        _GetBFTEControlHeaderResult = New TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR("")
        _GetBFTEControlHeaderResults = Nothing
        _GetBFTEControlHeaderResultErrorMsg = ""

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        ' Option "02" selects the control-header family; validate and update below use the same
        ' option with commands "07" and STR_04.
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_03, "02", "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)


        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _GetBFTEControlHeaderResults
    End Function
    ''' <summary>
    ''' Handles the STR_03/02 reply. On STR_04 the server's text is kept in
    ''' _GetBFTEControlHeaderResultErrorMsg and the array stays Nothing.
    ''' </summary>
    Private Shared Sub ProcessGetBFTEControlHeader(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> STR_03 Or MH.strOption <> "02" Then Exit Sub

        Try
            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTEControlHeader
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    'Split out records
                    Dim rlist() As String
                    ' Splits the cached records into one string per header, using the reply's
                    ' record size.
                    rlist = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))

                    'Load outgoing structure array
                    ReDim _GetBFTEControlHeaderResults(rlist.Length - 1)
                    For i As Integer = 0 To rlist.Length - 1
                        ' A new header built from an empty string serves as the receiver of
                        ' FromString on each pass; what FromString returns is what goes into the
                        ' array.
                        _GetBFTEControlHeaderResult = New TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR("")
                        _GetBFTEControlHeaderResult = _GetBFTEControlHeaderResult.FromString(rlist(i), _MySocketProxy.ServerDataType)
                        _GetBFTEControlHeaderResults(i) = _GetBFTEControlHeaderResult
                    Next i

                Case STR_04 'No Record Found
                    _GetBFTEControlHeaderResultErrorMsg = strInfo
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub
    ''' <summary>
    ''' Search key for control headers, 57 characters in this order: district (3), year (4), header
    ''' id (8), key field (20), salary schedule code (2) and reserved (20).
    ''' </summary>
    Public Class BFTEControlHeaderSearchParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_IDNO_LEN +
                              _C_KEYFIELD_LEN + _C_SALARYSCHEDULECODE_LEN +
                              _C_RFU_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY_LEN As Integer = 4
        Private Const _C_IDNO_LEN As Integer = 8
        Private Const _C_KEYFIELD_LEN As Integer = 20
        Private Const _C_SALARYSCHEDULECODE_LEN As Integer = 2
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _IDNo As String = ""
        Private _KeyField As String = ""
        Private _SalaryScheduleCode As String = ""
        Private _RFU As String = ""

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(_FY)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        ''' <summary>
        ''' Blank and non-blank ids are filled differently. An empty or all-space id becomes 8
        ''' spaces, while a value such as "42" is trimmed and filled with '0' to 8 characters, so
        ''' the blank key can never match a real id.
        ''' </summary>
        Public Property IDNo() As String
            Get
                'HACK: Blank works (forces the searchall)
                Return If(Trim(_IDNo) = "", Space(_C_IDNO_LEN), GetFixedLengthString(Trim(_IDNo), _C_IDNO_LEN, "0"c, False))
            End Get
            Set(ByVal Value As String)
                _IDNo = Value
            End Set
        End Property

        ''' <summary>
        ''' The key field is space-filled either way. A non-blank value is trimmed and fitted to 20
        ''' characters, and a blank one becomes exactly 20 spaces.
        ''' </summary>
        Public Property KeyField() As String
            Get
                'HACK: Blank works (forces the searchall)
                Return If(Trim(_KeyField) = "", Space(_C_KEYFIELD_LEN), GetFixedLengthString(Trim(_KeyField), _C_KEYFIELD_LEN, " "c, True))
            End Get
            Set(ByVal Value As String)
                _KeyField = Value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern for the 2-character schedule code: blank becomes two spaces, otherwise the
        ''' value is trimmed and fitted with spaces.
        ''' </summary>
        Public Property SalaryScheduleCode() As String
            Get
                'HACK: Blank works (forces the searchall)
                Return If(Trim(_SalaryScheduleCode) = "", Space(_C_SALARYSCHEDULECODE_LEN), GetFixedLengthString(Trim(_SalaryScheduleCode), _C_SALARYSCHEDULECODE_LEN, " "c, True))
            End Get
            Set(ByVal Value As String)
                _SalaryScheduleCode = Value
            End Set
        End Property

        Public Property RFU() As String
            Get
                ' Unlike the reserved block in the system-parms classes, RFU can be set here;
                ' whatever is set is trimmed and space-fitted to 20 characters.
                Return GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        ''' <summary>
        ''' Concatenates the six fields with no separators, in the order the LENGTH sum lists them.
        ''' </summary>
        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(IDNo)
            BR.Append(KeyField)
            BR.Append(SalaryScheduleCode)
            BR.Append(RFU)

            Return BR.ToString
        End Function
    End Class

#End Region '--------------------------------------------- (D_BFTE_CTL_HDR)

#Region "D_BFTE_CTL_HDR - Validate BFTE Control Header Command Support"

    ''' <summary>
    ''' Holds the outcome of the last validation. It is replaced by a new result before each send,
    ''' so a timeout returns an object with IsValid False and an empty message rather than Nothing.
    ''' </summary>
    Private Shared _ValidateBFTEControlHeaderResult As ValidateBFTEControlHeaderResult
    ''' <summary>
    ''' Two-value result of a validation: IsValid defaults to False and is set True only for a
    ''' STR_03 reply, and ErrorMsg carries the server's text for STR_04.
    ''' </summary>
    Public Class ValidateBFTEControlHeaderResult
        Private _IsValid As Boolean
        Public Property IsValid() As Boolean
            Get
                Return _IsValid
            End Get
            Set(ByVal value As Boolean)
                _IsValid = value
            End Set
        End Property

        Private _ErrorMsg As String = ""
        Public Property ErrorMsg() As String
            Get
                ' The getter trims, so callers get the server text without surrounding spaces; the
                ' stored value itself is left as it was set.
                Return Trim(_ErrorMsg)
            End Get
            Set(ByVal value As String)
                _ErrorMsg = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Sends command 07/02 with the 98-character validation key and returns the result object. It
    ''' returns Nothing only when another exchange is running.
    ''' </summary>
    Public Shared Function ValidateBFTEControlHeader(ByRef SearchSocket As TELTANORSocketProxy, parms As ValidateBFTEControlHeaderParms) _
                                        As ValidateBFTEControlHeaderResult
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        ' Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateBFTEControlHeader
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateBFTEControlHeader
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        ' A fresh result means a timeout or an unexpected status returns IsValid False with an
        ' empty message.
        _ValidateBFTEControlHeaderResult = New ValidateBFTEControlHeaderResult()

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        ' Command "07" is used only by validation; ProcessValidateBFTEControlHeader checks the
        ' same literal together with option 02.
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, "07", "02", "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)


        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _ValidateBFTEControlHeaderResult
    End Function
    ''' <summary>
    ''' Handles the 07/02 reply. Each branch replaces the result with a new object, so nothing from
    ''' the object created before sending survives.
    ''' </summary>
    Private Shared Sub ProcessValidateBFTEControlHeader(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> "07" Or MH.strOption <> "02" Then Exit Sub

        Try
            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateBFTEControlHeader
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    _ValidateBFTEControlHeaderResult = New ValidateBFTEControlHeaderResult()
                    _ValidateBFTEControlHeaderResult.IsValid = True

                Case STR_04 'No Record Found
                    ' IsValid stays at its default of False here; only ErrorMsg is filled.
                    _ValidateBFTEControlHeaderResult = New ValidateBFTEControlHeaderResult()
                    _ValidateBFTEControlHeaderResult.ErrorMsg = strInfo
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Validation key, 98 characters: district (3), year (4), account class (60), salary schedule
    ''' (2), range begin (4), range end (4), position-control mode (1) and reserved (20).
    ''' </summary>
    Public Class ValidateBFTEControlHeaderParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_ACCTCLASS_LEN +
                              _C_SALARYSCHEDULE_LEN + _C_BEGINRANGE_LEN +
                              _C_ENDRANGE_LEN + _C_POSITIONCONTROLMODE_LEN +
                              _C_RFU_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY_LEN As Integer = 4
        Private Const _C_ACCTCLASS_LEN As Integer = 60
        Private Const _C_SALARYSCHEDULE_LEN As Integer = 2
        Private Const _C_BEGINRANGE_LEN As Integer = 4
        Private Const _C_ENDRANGE_LEN As Integer = 4
        Private Const _C_POSITIONCONTROLMODE_LEN As Integer = 1
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _Acctclass As String = ""
        Private _SalarySchedule As String = ""
        Private _BeginRange As String = ""
        Private _EndRange As String = ""
        Private _PositionControlMode As String = ""
        Private _Rfu As String = ""

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(_FY)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Property Acctclass() As String
            Get
                Return GetFixedLengthString(Trim(_Acctclass), _C_ACCTCLASS_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _Acctclass = Value
            End Set
        End Property

        Public Property SalarySchedule() As String
            Get
                Return GetFixedLengthString(Trim(_SalarySchedule), _C_SALARYSCHEDULE_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _SalarySchedule = Value
            End Set
        End Property

        Public Property BeginRange() As String
            Get
                Return GetFixedLengthString(Trim(_BeginRange), _C_BEGINRANGE_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _BeginRange = Value
            End Set
        End Property

        Public Property EndRange() As String
            Get
                Return GetFixedLengthString(Trim(_EndRange), _C_BEGINRANGE_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _EndRange = Value
            End Set
        End Property

        Public Property PositionControlMode() As String
            Get
                ' A single-character mode, trimmed and fitted to width 1 with space fill.
                Return GetFixedLengthString(Trim(_PositionControlMode), _C_POSITIONCONTROLMODE_LEN, " "c, False)
            End Get
            Set(ByVal Value As String)
                _PositionControlMode = Value
            End Set
        End Property

        ''' <summary>
        ''' Read-only with no setter, so the reserved block always comes from the empty _Rfu, fitted
        ''' to 20 spaces.
        ''' </summary>
        Public ReadOnly Property Rfu() As String
            Get
                Return GetFixedLengthString(Trim(_Rfu), _C_RFU_LEN, " "c, True)
            End Get
        End Property

        ''' <summary>
        ''' Eight fields in fixed order, totalling 98 characters when getFullYear yields four.
        ''' </summary>
        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(Acctclass)
            BR.Append(SalarySchedule)
            BR.Append(BeginRange)
            BR.Append(EndRange)
            BR.Append(PositionControlMode)
            BR.Append(Rfu)

            Return BR.ToString
        End Function
    End Class

#End Region '--------------------------------------------- (D_BFTE_CTL_HDR)

#Region "D_BFTE_CTL_HDR - Update BFTE Control Header Command Support"
    ''' <summary>
    ''' Result of the last header update; it is replaced by a fresh object before each send.
    ''' </summary>
    Private Shared _UpdateBfteControlHeaderResult As UpdateBfteControlHeaderResult

    ''' <summary>
    ''' Sends STR_04/02 with the 35-character key followed by the serialised header, and returns a
    ''' result object whose IsValid reflects the reply status. It returns Nothing only when the busy
    ''' guard refuses the call.
    ''' </summary>
    Public Shared Function UpdateBfteControlHeader(ByRef SearchSocket As TELTANORSocketProxy, parms As UpdateBfteControlHeaderParms) _
                                        As UpdateBfteControlHeaderResult
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        ' Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBfteControlHeader
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBfteControlHeader
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        ' A fresh result, so an unexpected status or a timeout returns IsValid False with no error
        ' text.
        _UpdateBfteControlHeaderResult = New UpdateBfteControlHeaderResult()

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_04, "02", "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)

        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _UpdateBfteControlHeaderResult
    End Function
    ''' <summary>
    ''' Handles the STR_04/02 reply. On STR_03 the first cached record is parsed into the result's
    ''' fields, and on STR_04 the server's text becomes ErrMsg.
    ''' </summary>
    Private Shared Sub ProcessUpdateBfteControlHeader(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> STR_04 Or MH.strOption <> "02" Then Exit Sub

        Try
            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBfteControlHeader
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    _UpdateBfteControlHeaderResult = New UpdateBfteControlHeaderResult()
                    ' records(0) is the first cached string as received, not split by record size,
                    ' so FromString reads the reply from its first character.
                    _UpdateBfteControlHeaderResult = _UpdateBfteControlHeaderResult.FromString(True, records(0))

                Case STR_04 'No Record Found
                    _UpdateBfteControlHeaderResult = New UpdateBfteControlHeaderResult()
                    ' Sets IsValid False and uses strInfo as ErrMsg; the positional fields keep
                    ' their empty defaults.
                    _UpdateBfteControlHeaderResult = _UpdateBfteControlHeaderResult.FromString(False, strInfo)
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Update request: district (3), year (4), header id (8) and reserved (20), 35 characters,
    ''' followed directly by the header record in server format.
    ''' </summary>
    Public Class UpdateBfteControlHeaderParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_ID_LEN +
                              _C_RFU_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY_LEN As Integer = 4
        Private Const _C_ID_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _ID As String = ""
        Private _RFU As String = ""

        Private _BFTEControlHeader As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR
        Public Property BFTEControlHeader() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR
            Get
                Return _BFTEControlHeader
            End Get
            Set(ByVal Value As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_HDR)
                _BFTEControlHeader = Value
            End Set
        End Property

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(_FY)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        ''' <summary>
        ''' The header id is trimmed and filled with '0' to its 8-character slot.
        ''' </summary>
        Public Property ID() As String
            Get
                Return GetFixedLengthString(Trim(_ID), _C_ID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _ID = Value
            End Set
        End Property

        Public Property RFU() As String
            Get
                Return GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(ID)
            BR.Append(RFU)
            ' The header follows the 35-character key directly, with no count or length field
            ' between them.
            BR.Append(_BFTEControlHeader.AsString(_MySocketProxy.ServerDataType))

            Return BR.ToString
        End Function
    End Class

    ''' <summary>
    ''' Parsed reply of a header update. LENGTH adds up to 253 (26+3+4+8+20+2+50+10+129+1), but
    ''' FromString reads positions only up to 129, and WholeString overlaps those same first 129
    ''' characters.
    ''' </summary>
    Public Class UpdateBfteControlHeaderResult

        Public Const LENGTH = C_MESSAGE_LEN +
                              C_DINO_LEN +
                              C_YEAR_LEN +
                              C_ID_LEN +
                              C_FUND_PROGRAM_LEN +
                              C_SSNO_LEN +
                              C_ACCOUNTMASK_LEN +
                              C_RFU_LEN +
                              C_WHOLESTRING_LEN +
                              C_ISVALID_LEN
        Private Const C_MESSAGE_LEN = 26
        Private Const C_DINO_LEN = 3
        Private Const C_YEAR_LEN = 4
        Private Const C_ID_LEN = 8
        Private Const C_FUND_PROGRAM_LEN = 20
        Private Const C_SSNO_LEN = 2
        Private Const C_ACCOUNTMASK_LEN = 50
        Private Const C_RFU_LEN = 10
        Private Const C_WHOLESTRING_LEN = 129
        Private Const C_ISVALID_LEN = 1

        Private _Message As String = ""
        Private _DiNo As String = ""
        Private _Year As String = ""
        Private _ID As String = ""
        Private _Fund_Program As String = ""
        Private _SSNo As String = ""
        Private _AccountMask As String = ""
        Private _RFU As String = ""
        Private _WholeString As String = ""
        Private _ErrMsg As String = ""
        Private _IsValid As Boolean

        ''' <summary>
        ''' The first 26 characters of a successful reply, trimmed and space-fitted back to 26.
        ''' </summary>
        Public ReadOnly Property Message() As String
            Get
                Return GetFixedLengthString(Trim(_Message), C_MESSAGE_LEN, " "c, True)
            End Get
        End Property

        Public ReadOnly Property DiNo() As String
            Get
                ' The district is zero-filled to 3 characters, as in the request keys.
                Return GetFixedLengthString(Trim(_DiNo), C_DINO_LEN, "0"c, False)
            End Get
        End Property
        Public ReadOnly Property Year As String
            Get
                Return GetFixedLengthString(Trim(_Year), C_YEAR_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property ID As String
            Get
                ' The id here is space-filled, unlike the zero-filled ids in the request classes.
                Return GetFixedLengthString(Trim(_ID), C_ID_LEN, " "c, True)
            End Get
        End Property

        Public ReadOnly Property Fund_Program As String
            Get
                Return GetFixedLengthString(Trim(_Fund_Program), C_FUND_PROGRAM_LEN, " "c, True)
            End Get
        End Property

        Public ReadOnly Property SSNo As String
            Get
                Return GetFixedLengthString(Trim(_SSNo), C_SSNO_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property AccountMask As String
            Get
                Return GetFixedLengthString(Trim(_AccountMask), C_ACCOUNTMASK_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property RFU As String
            Get
                Return GetFixedLengthString(Trim(_RFU), C_RFU_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property WholeString As String
            Get
                ' The reply's first 129 characters, which span the message and every positional
                ' field through the end of RFU.
                Return GetFixedLengthString(Trim(_WholeString), C_WHOLESTRING_LEN, " "c, True)
            End Get
        End Property

        ''' <summary>
        ''' Returned as stored, without the trimming and fitting applied to the positional fields.
        ''' </summary>
        Public ReadOnly Property ErrMsg() As String
            Get
                Return _ErrMsg
            End Get
        End Property

        ''' <summary>
        ''' Mirrors the IsOK argument of FromString, so it reflects the reply status rather than any
        ''' field in the reply.
        ''' </summary>
        Public ReadOnly Property IsValid As Boolean
            Get
                Return _IsValid
            End Get
        End Property

        ''' <summary>
        ''' Fills this object from a reply and returns Me. When IsOK is False the whole string
        ''' becomes ErrMsg and nothing else is read. When it is True the fields are taken by
        ''' position, skipping one character after each of the six fields from DiNo to AccountMask.
        ''' </summary>
        Public Function FromString(IsOK As Boolean, s As String) As UpdateBfteControlHeaderResult
            ' Mid is 1-based, so reading starts at 1.
            Dim i As Integer = 1
            _IsValid = IsOK
            If IsOK Then
                ' Mid returns a shorter or empty string when the reply ends early, so a short
                ' reply leaves the later fields blank instead of throwing.
                _Message = Mid(s, i, C_MESSAGE_LEN)
                ' The message occupies positions 1 to 26 and is followed directly by the district;
                ' no character is skipped here.
                i += C_MESSAGE_LEN

                _DiNo = Mid(s, i, C_DINO_LEN)
                ' From here on each step adds one extra position: DiNo is 27-29, position 30 is
                ' skipped, and Year starts at 31.
                i += C_DINO_LEN + 1

                _Year = Mid(s, i, C_YEAR_LEN)
                i += C_YEAR_LEN + 1

                _ID = Mid(s, i, C_ID_LEN)
                ' Continuing the trace: Year 31-34, ID 36-43, Fund_Program 45-64, SSNo 66-67,
                ' AccountMask 69-118, RFU 120-129.
                i += C_ID_LEN + 1

                _Fund_Program = Mid(s, i, C_FUND_PROGRAM_LEN)
                i += C_FUND_PROGRAM_LEN + 1

                _SSNo = Mid(s, i, C_SSNO_LEN)
                i += C_SSNO_LEN + 1

                _AccountMask = Mid(s, i, C_ACCOUNTMASK_LEN)
                i += C_ACCOUNTMASK_LEN + 1

                ' RFU ends at position 129, equal to C_WHOLESTRING_LEN, so WholeString below
                ' covers exactly the parsed span.
                _RFU = Mid(s, i, C_RFU_LEN)

                ' Reset to 1 so WholeString is read from the very start of the reply, overlapping
                ' every field parsed above.
                i = 1
                _WholeString = Mid(s, i, C_WHOLESTRING_LEN)
                i += C_WHOLESTRING_LEN
            Else
                _ErrMsg = s
            End If

            ' Returning Me lets the caller build and assign the result in one statement, as
            ' ProcessUpdateBfteControlHeader does.
            Return Me
        End Function

    End Class

#End Region '--------------------------------------------- (D_BFTE_CTL_HDR)

#End Region 'D_BFTE_CTL_HDR Commands

#Region "D_BFTE_CTL_SCHED Commands"

#Region "D_BFTE_CTL_SCHED - Get BFTE Ctl Sched Command Support"

    ''' <summary>
    ''' Scratch record and result array for GetBFTECtlSched.
    ''' </summary>
    Private Shared _GetBFTECtlSchedResult As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_SCHED
    Private Shared _GetBFTECtlSchedResults() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_SCHED
    ''' <summary>
    ''' Public for callers. It holds strInfo from a not-found reply and is reset on each call.
    ''' </summary>
    Public Shared _GetBFTECtlSchedResultErrorMsg As String

    ''' <summary>
    ''' Sends STR_03/05 with the 35-character key and returns the schedule records parsed from the
    ''' reply.
    ''' </summary>
    Public Shared Function GetBFTECtlSched(ByRef SearchSocket As TELTANORSocketProxy, parms As BFTECtlSchedSearchParms) _
                                        As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_SCHED()
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        'Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlSched
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlSched
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        ' Unlike the other BFTE searches, the result starts as a one-element array holding
        ' Nothing. A not-found reply or a timeout therefore returns that one-slot array rather
        ' than Nothing, so callers test the element and not just the array.
        ReDim _GetBFTECtlSchedResults(0)
        _GetBFTECtlSchedResultErrorMsg = ""

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        ' STR_03 with option STR_05 identifies the schedule search, and ProcessGetBFTECtlSched
        ' matches the same two constants.
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_03, STR_05, "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)

        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _GetBFTECtlSchedResults
    End Function

    ''' <summary>
    ''' Handles the STR_03/05 reply. A found reply replaces the one-slot array with one entry per
    ''' split record.
    ''' </summary>
    Private Shared Sub ProcessGetBFTECtlSched(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> STR_03 Or MH.strOption <> STR_05 Then Exit Sub

        Try
            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlSched
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    'Split out records
                    Dim rlist() As String
                    rlist = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))

                    'Load outgoing structure array
                    ReDim _GetBFTECtlSchedResults(rlist.Length - 1)
                    ' One schedule per split record, parsed with the server data type, in the same
                    ' way as the system-parms search.
                    For i As Integer = 0 To rlist.Length - 1
                        _GetBFTECtlSchedResult = Nothing
                        _GetBFTECtlSchedResult = _GetBFTECtlSchedResult.FromString(rlist(i), _MySocketProxy.ServerDataType)
                        _GetBFTECtlSchedResults(i) = _GetBFTECtlSchedResult
                    Next i

                Case STR_04 'No Record Found
                    ' The one-slot array set before sending stays in place, and strInfo is exposed
                    ' through the public error message field.
                    _GetBFTECtlSchedResultErrorMsg = strInfo
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Schedule search key of 35 characters: district (3), year (4), header id (8) and reserved
    ''' (20).
    ''' </summary>
    Public Class BFTECtlSchedSearchParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_ID_LEN + _C_RFU_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY_LEN As Integer = 4
        Private Const _C_ID_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _ID As String = ""
        Private _RFU As String = ""

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(_FY)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Property ID() As String
            Get
                ' The id is trimmed and filled with '0' to its 8-character slot.
                Return GetFixedLengthString(Trim(_ID), _C_ID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _ID = Value
            End Set
        End Property

        Public Property RFU() As String
            Get
                Return GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(ID)
            BR.Append(RFU)

            Return BR.ToString
        End Function
    End Class

#End Region 'D_BFTE_CTL_SCHED - Get BFTE Ctl Sched Command Support

#Region "D_BFTE_CTL_SCHED - Update BFTE Ctl Sched Command Support"

    ''' <summary>
    ''' True only after a STR_03 reply to the schedule update.
    ''' </summary>
    Private Shared _UpdateBFTECtlSchedResult As Boolean
    Public Shared _UpdateBFTECtlSchedResultErrorMsg As String

    ''' <summary>
    ''' Sends STR_04/05 with the header key, a two-character record count and every schedule record
    ''' serialised in server format. It returns True only on a STR_03 reply.
    ''' </summary>
    Public Shared Function UpdateBFTECtlSched(ByRef SearchSocket As TELTANORSocketProxy, parms As UpdateBFTECtlSchedParms) As Boolean
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        ' This is the only request whose AsString takes the data type as an argument; it passes
        ' _MySocketProxy.ServerDataType on to each schedule record's AsString.
        Dim s As String = parms.AsString(_MySocketProxy.ServerDataType)

        'Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTECtlSchedRecords
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTECtlSchedRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        _UpdateBFTECtlSchedResult = False
        _UpdateBFTECtlSchedResultErrorMsg = ""

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_04, STR_05, "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)

        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _UpdateBFTECtlSchedResult
    End Function
    ''' <summary>
    ''' Handles the STR_04/05 reply. The status alone decides the Boolean, and on STR_04 strInfo is
    ''' kept as the message.
    ''' </summary>
    Private Shared Sub ProcessUpdateBFTECtlSchedRecords(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> STR_04 Or MH.strOption <> STR_05 Then Exit Sub

        Try
            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTECtlSchedRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    _UpdateBFTECtlSchedResult = True

                Case STR_04 'No Record Found
                    _UpdateBFTECtlSchedResultErrorMsg = strInfo
                    _UpdateBFTECtlSchedResult = False
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub
    ''' <summary>
    ''' Schedule update request: district (3), year (4), header id (8), reserved (20) and record
    ''' count (2), then each schedule record back to back, so there are 37 characters before the
    ''' first record.
    ''' </summary>
    Public Class UpdateBFTECtlSchedParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_HEADERID_LEN + _C_RFU_LEN + _C_NUMBEROFRECORDS_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY_LEN As Integer = 4
        Private Const _C_HEADERID_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 20
        Private Const _C_NUMBEROFRECORDS_LEN As Integer = 2

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _HeaderID As String = ""
        Private _RFU As String = ""

        Private _NumberOfRecords As String = ""
        Public Property NumberOfRecords() As String
            Get
                ' The count is derived from Scheds: no array or an empty one gives "00", and three
                ' schedules give 3 fitted to two characters with '0' fill.
                If _Scheds Is Nothing OrElse _Scheds.Length = 0 Then Return "00"
                Return GetFixedLengthString(_Scheds.Length, _C_NUMBEROFRECORDS_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _NumberOfRecords = Value
            End Set
        End Property

        Private _Scheds() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_SCHED
        Public Property Scheds() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_SCHED()
            Get
                Return _Scheds
            End Get
            Set(ByVal Value() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_SCHED)
                _Scheds = Value
            End Set
        End Property

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(_FY)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Property HeaderID() As String
            Get
                Return GetFixedLengthString(Trim(_HeaderID), _C_HEADERID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _HeaderID = Value
            End Set
        End Property

        Public Property RFU() As String
            Get
                Return GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        ''' <summary>
        ''' The loop reads Scheds.Length directly, so Scheds must hold an array when this is called.
        ''' The count written above and the records appended below come from the same array, which
        ''' keeps them in step.
        ''' </summary>
        Public Function AsString(ServerDataType As String) As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(HeaderID)
            BR.Append(RFU)
            BR.Append(NumberOfRecords)

            For i As Integer = 0 To Scheds.Length - 1
                BR.Append(Scheds(i).AsString(ServerDataType))
            Next i

            Return BR.ToString
        End Function
    End Class

#End Region '--------------------------------------------- (D_BFTE_CTL_SCHED)

#End Region 'D_BFTE_CTL_SCHED Commands

#Region "D_BFTE_CTL_TRANS Commands"

#Region "D_BFTE_CTL_TRANS Commands - Get D_BFTE_CTL_TRANS Command Support"

    ''' <summary>
    ''' Scratch record, result array and public error message for GetBFTECtlTransRecords.
    ''' </summary>
    Private Shared _GetBFTECtlTransRecordsResult As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS
    Private Shared _GetBFTECtlTransRecordsResults() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS
    Public Shared _GetBFTECtlTransRecordsResultErrorMsg As String

    ''' <summary>
    ''' Sends STR_03/STR_04 with the 35-character key and returns the transaction records from the
    ''' reply, or Nothing when none are found.
    ''' </summary>
    Public Shared Function GetBFTECtlTransRecords(ByRef SearchSocket As TELTANORSocketProxy, parms As GetBFTECtlTransSearchParms) _
        As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS()
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        'SetUp Callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlTransRecords
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlTransRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        ' Both the scratch record and the array are reset, so a not-found or timed-out search
        ' returns Nothing.
        _GetBFTECtlTransRecordsResult = Nothing
        _GetBFTECtlTransRecordsResults = Nothing
        _GetBFTECtlTransRecordsResultErrorMsg = ""

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        ' The option constant has the same text as the not-found status, but here it only selects
        ' the transaction search.
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_03, STR_04, "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)

        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _GetBFTECtlTransRecordsResults
    End Function
    ''' <summary>
    ''' Handles the STR_03/04 reply. Besides the command and option it checks the application,
    ''' module and task in the header, so a reply with the same codes from another task is ignored.
    ''' </summary>
    Private Shared Sub ProcessGetBFTECtlTransRecords(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        ' Ver is the expected path "HRE.HRBFTE.GENERAL.03.04". The header's task parts are trimmed
        ' before joining, while the command and option are compared exactly as received.
        Dim Ver As String = "HRE" & "." & "HRBFTE" & "." & "GENERAL" & "." & "03" & "." & "04"
        If Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption <> Ver Then Exit Sub

        If MH.strCmd <> STR_03 Or MH.strOption <> STR_04 Then Exit Sub

        Try

            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlTransRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    'Split out records
                    Dim rlist() As String
                    ' The reply's record size decides how the cached strings are cut into
                    ' transactions.
                    rlist = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))

                    'Load outgoing structure array
                    ReDim _GetBFTECtlTransRecordsResults(rlist.Length - 1)
                    For i As Integer = 0 To rlist.Length - 1
                        ' Each record gets a new D_BFTE_CTL_TRANS built from an empty string as
                        ' the receiver, and is parsed with the server's data type.
                        _GetBFTECtlTransRecordsResult = New TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS("")
                        _GetBFTECtlTransRecordsResult = _GetBFTECtlTransRecordsResult.FromString(rlist(i), _MySocketProxy.ServerDataType)
                        _GetBFTECtlTransRecordsResults(i) = _GetBFTECtlTransRecordsResult
                    Next i

                Case STR_04 'No Record Found
                    _GetBFTECtlTransRecordsResultErrorMsg = strInfo
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub
    ''' <summary>
    ''' Transaction search key of 35 characters: district (3), year (4), header id (8) and reserved
    ''' (20). The year is trimmed before getFullYear, unlike in the control-header and system-parms
    ''' classes.
    ''' </summary>
    Public Class GetBFTECtlTransSearchParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_ID_LEN + _C_RFU_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY_LEN As Integer = 4
        Private Const _C_ID_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _ID As String = ""
        Private _RFU As String = ""

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(Trim(_FY))
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Property ID() As String
            Get
                Return GetFixedLengthString(Trim(_ID), _C_ID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _ID = Value
            End Set
        End Property

        Public Property RFU() As String
            Get
                Return GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(ID)
            BR.Append(RFU)

            Return BR.ToString
        End Function
    End Class

#End Region 'D_BFTE_CTL_TRANS Commands - Get D_BFTE_CTL_TRANS Command Support

#Region "D_BFTE_CTL_TRANS Commands - Update D_BFTE_CTL_TRANS Command Support"

    ''' <summary>
    ''' True only after a STR_03 reply to the transaction update.
    ''' </summary>
    Private Shared _UpdateBFTECtlTransRecordsResult As Boolean
    Public Shared _UpdateBFTECtlTransRecordsResultErrorMsg As String

    ''' <summary>
    ''' Sends STR_04/STR_04 with the 37-character key followed by the transaction records, then
    ''' waits. It returns True only on a STR_03 reply.
    ''' </summary>
    Public Shared Function UpdateBFTECtlTransRecords(ByRef SearchSocket As TELTANORSocketProxy, parms As UpdateBFTECtlTransRecordsParms) _
            As Boolean
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        'SetUp Callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTECtlTransRecords
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTECtlTransRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        _UpdateBFTECtlTransRecordsResult = False
        _UpdateBFTECtlTransRecordsResultErrorMsg = ""

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_04, STR_04, "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)

        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _UpdateBFTECtlTransRecordsResult
    End Function
    Private Shared Sub ProcessUpdateBFTECtlTransRecords(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        ' The same task-and-code check as the transaction search, here for
        ' "HRE.HRBFTE.GENERAL.04.04".
        Dim Ver As String = "HRE" & "." & "HRBFTE" & "." & "GENERAL" & "." & "04" & "." & "04"
        If Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption <> Ver Then Exit Sub

        If MH.strCmd <> STR_04 Or MH.strOption <> STR_04 Then Exit Sub

        Try

            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTECtlTransRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    _UpdateBFTECtlTransRecordsResult = True
                    ' On success the first cached record is also put in the error-message field,
                    ' so callers can read the server's reply text there even when the result is
                    ' True.
                    _UpdateBFTECtlTransRecordsResultErrorMsg = records(0)

                Case STR_04 'No Record Found
                    _UpdateBFTECtlTransRecordsResultErrorMsg = strInfo
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Transaction update request: district (3), year (4), header id (8), reserved (20) and record
    ''' count (2), followed by each transaction record.
    ''' </summary>
    Public Class UpdateBFTECtlTransRecordsParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_ID_LEN + _C_RFU_LEN + _C_RECORDCOUNT_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY_LEN As Integer = 4
        Private Const _C_ID_LEN As Integer = 8
        Private Const _C_RFU_LEN As Integer = 20
        Private Const _C_RECORDCOUNT_LEN As Integer = 2

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _ID As String = ""
        Private _RFU As String = ""
        Private _RecordCount As String = ""

        Private _BFTECtlTransRecords() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS
        Public Property BFTECtlTransRecords() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS()
            Get
                Return _BFTECtlTransRecords
            End Get
            Set(ByVal Value() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_TRANS)
                _BFTECtlTransRecords = Value
            End Set
        End Property

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(Trim(_FY))
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Property ID() As String
            Get
                Return GetFixedLengthString(Trim(_ID), _C_ID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _ID = Value
            End Set
        End Property

        Public Property RFU() As String
            Get
                Return GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RFU = Value
            End Set
        End Property

        ''' <summary>
        ''' The count comes from what the caller set, not from BFTECtlTransRecords.Length, so the
        ''' caller keeps the two in step. The value is trimmed and filled with '0' to two
        ''' characters.
        ''' </summary>
        Public Property RecordCount() As String
            Get
                Return GetFixedLengthString(Trim(_RecordCount), _C_RECORDCOUNT_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _RecordCount = Value
            End Set
        End Property

        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(ID)
            BR.Append(RFU)
            BR.Append(RecordCount)
            ' With no records, only the 37-character key is sent.
            If Not BFTECtlTransRecords Is Nothing AndAlso BFTECtlTransRecords.Length > 0 Then
                For i As Integer = 0 To BFTECtlTransRecords.Length - 1
                    BR.Append(BFTECtlTransRecords(i).AsString(_MySocketProxy.ServerDataType))
                Next i
            End If

            Return BR.ToString
        End Function
    End Class

#End Region 'D_BFTE_CTL_TRANS Commands - Update D_BFTE_CTL_TRANS Command Support

#End Region 'D_BFTE_CTL_TRANS Commands

#Region "D_BFTE_CTL_MONTH Commands"

#Region "D_BFTE_CTL_MONTH Commands - Get D_BFTE_CTL_MONTH Records Command Support"

    ''' <summary>
    ''' Scratch record, result array and public error message for GetBFTECtlMonthRecords.
    ''' </summary>
    Private Shared _GetBFTECtlMonthRecordsResult As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_MONTH
    Private Shared _GetBFTECtlMonthRecordsResults() As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_MONTH
    Public Shared _GetBFTECtlMonthRecordsErrorMsg As String

    ''' <summary>
    ''' Sends STR_03/STR_03 with the 37-character key and returns the monthly records parsed from
    ''' the reply, or Nothing.
    ''' </summary>
    Public Shared Function GetBFTECtlMonthRecords(ByRef SearchSocket As TELTANORSocketProxy, parms As GetBFTECtlMonthParms) _
                                        As TELTANORSystem.Databases.PERPAY.D_BFTE_CTL_MONTH()
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        'Set up Callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlMonthRecords
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlMonthRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        _GetBFTECtlMonthRecordsResult = Nothing
        _GetBFTECtlMonthRecordsResults = Nothing
        _GetBFTECtlMonthRecordsErrorMsg = ""

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        ' Both codes are STR_03 here, and ProcessGetBFTECtlMonthRecords matches that pair.
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_03, STR_03, "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)


        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _GetBFTECtlMonthRecordsResults
    End Function
    ''' <summary>
    ''' Handles the STR_03/03 reply with the same split-and-parse steps as the other searches.
    ''' </summary>
    Private Shared Sub ProcessGetBFTECtlMonthRecords(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> STR_03 Or MH.strOption <> STR_03 Then Exit Sub

        Try
            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlMonthRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    'Split out records
                    Dim rlist() As String
                    ' The cached strings are cut at the reply's record size, and each piece is
                    ' parsed with the data type from _MySocketProxy.
                    rlist = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))

                    'Load outgoing structure array
                    ReDim _GetBFTECtlMonthRecordsResults(rlist.Length - 1)
                    For i As Integer = 0 To rlist.Length - 1
                        _GetBFTECtlMonthRecordsResult = Nothing
                        _GetBFTECtlMonthRecordsResult = _GetBFTECtlMonthRecordsResult.FromString(rlist(i), _MySocketProxy.ServerDataType)
                        _GetBFTECtlMonthRecordsResults(i) = _GetBFTECtlMonthRecordsResult
                    Next i

                Case STR_04 'No Record Found
                    _GetBFTECtlMonthRecordsErrorMsg = strInfo
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Monthly search key of 37 characters: district (3), year (4), header id (8), input month (2)
    ''' and reserved (20).
    ''' </summary>
    Public Class GetBFTECtlMonthParms

        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_BFTECTI_ID_LEN +
                              _C_INPUTMONTH_LEN + _C_RFU_LEN

        Private Const _C_DINO_LEN As Integer = 3
        Private Const _C_FY_LEN As Integer = 4
        Private Const _C_BFTECTI_ID_LEN As Integer = 8
        Private Const _C_INPUTMONTH_LEN As Integer = 2
        Private Const _C_RFU_LEN As Integer = 20

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _BFTECtI_ID As String = ""
        Private _InputMonth As String = ""
        Private _RFU As String = ""

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return getFullYear(Trim(_FY))
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Property BFTECtI_ID() As String
            Get
                Return GetFixedLengthString(Trim(_BFTECtI_ID), _C_BFTECTI_ID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _BFTECtI_ID = Value
            End Set
        End Property

        Public Property InputMonth() As String
            Get
                ' The month is fitted to 2 characters with spaces rather than zeros, so a
                ' one-digit month is padded with a space.
                Return GetFixedLengthString(Trim(_InputMonth), _C_INPUTMONTH_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _InputMonth = Value
            End Set
        End Property

        ''' <summary>
        ''' Read-only, so the reserved block is always the empty _RFU fitted to 20 spaces.
        ''' </summary>
        Public ReadOnly Property RFU() As String
            Get
                Return GetFixedLengthString(Trim(_RFU), _C_RFU_LEN, " "c, True)
            End Get
        End Property

        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(BFTECtI_ID)
            BR.Append(InputMonth)
            BR.Append(RFU)

            Return BR.ToString
        End Function

    End Class

#End Region '--------------------------------------------- (D_BFTE_CTL_MONTH)

#End Region 'D_BFTE_CTL_MONTH Commands

#Region "SSRAN Command"

    ''' <summary>
    ''' Result storage for GetBFTECtlSSRanges, using the SSRange class defined below rather than a
    ''' database record.
    ''' </summary>
    Private Shared _GetBFTECtlSSRangeResult As SSRange
    Private Shared _GetBFTECtlSSRangeResults() As SSRange
    Public Shared _GetBFTECtlSSRangeResultErrorMsg As String

    ''' <summary>
    ''' Sends STR_03 with option 00 and the 6-character key, and returns one SSRange per split
    ''' record. As with the schedule search, a not-found reply or a timeout returns a one-element
    ''' array.
    ''' </summary>
    Public Shared Function GetBFTECtlSSRanges(ByRef SearchSocket As TELTANORSocketProxy, parms As SSRangeSearchParms) As SSRange()
        If _IsProcessing = True Or _IsSearching = True Then Return Nothing
        Dim s As String = parms.AsString

        'Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlSSRange
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlSSRange
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Initialize search results
        _IsProcessing = False
        _IsSearching = True

        ' The array starts with one Nothing slot and the scratch field with an empty SSRange; only
        ' the array is returned.
        ReDim _GetBFTECtlSSRangeResults(0)
        _GetBFTECtlSSRangeResult = New SSRange()
        _GetBFTECtlSSRangeResultErrorMsg = ""

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRBFTE", "GENERAL")
        ' Option "00" sets this search apart from the other STR_03 searches, which use options 01
        ' to 05.
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_03, "00", "00", "N", s)
        SearchSocket.SendCommand(STI, SCI)

        'Wait for search to complete
        Do While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _GetBFTECtlSSRangeResults
    End Function

    ''' <summary>
    ''' Handles the STR_03/00 reply. Records are parsed by SSRange.FromString, which takes no data
    ''' type.
    ''' </summary>
    Private Shared Sub ProcessGetBFTECtlSSRange(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        If MH.strCmd <> STR_03 Or MH.strOption <> "00" Then Exit Sub

        Try
            'Initialize Search Flags
            _IsProcessing = True
            _IsSearching = False

            'Setup message handlers
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlSSRange
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'Get Records (if any)
            Dim records() As String
            records = _SCB.Records

            'Process Command
            '   See if data found
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    'Split out records
                    Dim rlist() As String
                    ' SSRange records are split with modGlobal.SplitRecords, like the BFTE
                    ' searches, not with the private helper further down.
                    rlist = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))

                    'Load outgoing structure array
                    ReDim _GetBFTECtlSSRangeResults(rlist.Length - 1)
                    For i As Integer = 0 To rlist.Length - 1
                        _GetBFTECtlSSRangeResult = New SSRange()
                        ' FromString returns Nothing for a record shorter than 14 characters, so
                        ' the array can hold Nothing entries next to parsed ones.
                        _GetBFTECtlSSRangeResult = _GetBFTECtlSSRangeResult.FromString(rlist(i))
                        _GetBFTECtlSSRangeResults(i) = _GetBFTECtlSSRangeResult
                    Next i

                Case STR_04 'No Record Found
                    _GetBFTECtlSSRangeResultErrorMsg = strInfo
            End Select

        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' One range record. LENGTH is 2+2+2+4+4 = 14 and leaves out the 2-character sequence number
    ''' that FromString reads after it, at positions 15-16.
    ''' </summary>
    Public Class SSRange
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_SSNO_LEN + _C_RANGEBEGIN_LEN + _C_RANGEEND_LEN

        Private Const _C_DINO_LEN As Integer = 2
        Private Const _C_FY_LEN As Integer = 2
        Private Const _C_SSNO_LEN As Integer = 2
        Private Const _C_RANGEBEGIN_LEN As Integer = 4
        Private Const _C_RANGEEND_LEN As Integer = 4
        Private Const _C_SEQNO_LEN As Integer = 2

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _SSNo As String = ""
        Private _RangeBegin As String = ""
        Private _RangeEnd As String = ""
        Private _SeqNo As String = ""

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property
        Public Property FY() As String
            Get
                ' The year is space-fitted to 2 characters here, unlike the getFullYear years in
                ' the BFTE requests.
                Return GetFixedLengthString(Trim(_FY), _C_FY_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property
        Public Property SSNo() As String
            Get
                Return GetFixedLengthString(Trim(_SSNo), _C_SSNO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _SSNo = Value
            End Set
        End Property

        Public Property RangeBegin() As String
            Get
                Return GetFixedLengthString(Trim(_RangeBegin), _C_RANGEBEGIN_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RangeBegin = Value
            End Set
        End Property

        Public Property RangeEnd() As String
            Get
                Return GetFixedLengthString(Trim(_RangeEnd), _C_RANGEEND_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _RangeEnd = Value
            End Set
        End Property

        Public Property SeqNo() As String
            Get
                Return GetFixedLengthString(Trim(_SeqNo), _C_SEQNO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _SeqNo = Value
            End Set
        End Property

        ''' <summary>
        ''' Fills this object by position through the property setters, which store the raw text;
        ''' the getters apply the padding. A Nothing input becomes 14 spaces, so every field reads
        ''' as blank.
        ''' </summary>
        Public Function FromString(s As String) As SSRange
            If s Is Nothing Then s = Space(LENGTH)
            ' A record of exactly 14 characters passes this check. Mid then returns an empty
            ' sequence number, which the SeqNo getter fills with '0' to two characters.
            If s.Length < LENGTH Then Return Nothing
            Dim i As Integer = 1

            ' Positions: DiNo 1-2, FY 3-4, SSNo 5-6, RangeBegin 7-10, RangeEnd 11-14, SeqNo 15-16.
            DiNo = Mid(s, i, _C_DINO_LEN)
            i += _C_DINO_LEN

            FY = Mid(s, i, _C_FY_LEN)
            i += _C_FY_LEN

            SSNo = Mid(s, i, _C_SSNO_LEN)
            i += _C_SSNO_LEN

            RangeBegin = Mid(s, i, _C_RANGEBEGIN_LEN)
            i += _C_RANGEBEGIN_LEN

            RangeEnd = Mid(s, i, _C_RANGEEND_LEN)
            i += _C_RANGEEND_LEN

            SeqNo = Mid(s, i, _C_SEQNO_LEN)
            i += _C_SEQNO_LEN

            Return Me
        End Function
    End Class

    ''' <summary>
    ''' Range search key of 6 characters: district (2), year (2) and schedule number (2). The ID
    ''' property is part of neither LENGTH nor AsString.
    ''' </summary>
    Public Class SSRangeSearchParms
        Public Const LENGTH As Integer = _C_DINO_LEN + _C_FY_LEN + _C_SSNO_LEN

        Private Const _C_DINO_LEN As Integer = 2
        Private Const _C_FY_LEN As Integer = 2
        Private Const _C_ID_LEN As Integer = 8
        Private Const _C_SSNO_LEN As Integer = 2

        Private _DiNo As String = ""
        Private _FY As String = ""
        Private _ID As String = ""
        Private _SSNo As String = ""

        Public Property DiNo() As String
            Get
                Return GetFixedLengthString(Trim(_DiNo), _C_DINO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _DiNo = Value
            End Set
        End Property
        Public Property FY() As String
            Get
                Return GetFixedLengthString(Trim(_FY), _C_FY_LEN, " "c, True)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property
        Public Property ID() As String
            Get
                Return GetFixedLengthString(Trim(_ID), _C_ID_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _ID = Value
            End Set
        End Property
        Public Property SSNo() As String
            Get
                Return GetFixedLengthString(Trim(_SSNo), _C_SSNO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _SSNo = Value
            End Set
        End Property


        ''' <summary>
        ''' District, year and schedule number only, in that order.
        ''' </summary>
        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(DiNo)
            BR.Append(FY)
            BR.Append(SSNo)

            Return BR.ToString
        End Function
    End Class

#End Region

#Region "Salary Schedule Commands"

    ''' <summary>
    ''' Returns modGlobal._SalSchedule straight from the cache, without contacting the server, when
    ''' a schedule is cached and district, year and mode all match the last request.
    ''' </summary>
    Friend Shared Function GetAllSalarySchedules(ByRef SearchSocket As TELTANORSocketProxy, District As String, Year As String, Mode As modGlobal.PlacementMode) As modGlobal.SalarySchedule()
        Try
            ' A cached schedule is reused only when it is not Nothing and all three key parts
            ' match. And evaluates every comparison, and any exception in the check is swallowed,
            ' so the code falls through to a fresh request.
            If modGlobal._SalSchedule IsNot Nothing AndAlso modGlobal._SalScheduleDist = District And modGlobal._SalScheduleYear = Year And modGlobal._SalScheduleMode = Mode Then
                Return modGlobal._SalSchedule
            End If
        Catch ex As Exception
        End Try

        'Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        ' Unlike the BFTE calls, there is no busy check here, and the handler is added without a
        ' preceding RemoveHandler.
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Clearing the cache before sending means a reply that is not found, empty or fails to
        ' parse leaves _SalSchedule as Nothing.
        modGlobal._SalSchedule = Nothing

        'Build request
        Dim s As String = ""
        Try
            ' The request is 55 spaces, with three fields then written in place by the Mid
            ' statement.
            s = s.PadRight(55, " "c)
            ' Mid assignment writes at most 2 characters, so district "7" becomes "07" and a
            ' longer district has only its first two characters copied. If District is Nothing the
            ' exception is swallowed and the 55 spaces are sent.
            Mid(s, 1, 2) = District.PadLeft(2, "0"c)
            ' The year is written as given, at most two characters; a one-character year replaces
            ' only position 3.
            Mid(s, 3, 2) = Year
            ' Position 5 encodes the placement mode: "2" for Enhanced and "1" for any other mode.
            If Mode = modGlobal.PlacementMode.Enhanced Then
                Mid(s, 5, 1) = "2"
            Else
                Mid(s, 5, 1) = "1"
            End If
        Catch ex As Exception
        End Try

        ' The cache key is recorded before the reply arrives. A failed request leaves the cache
        ' Nothing for this key, which the check above does not reuse, so a repeat call with the
        ' same key asks the server again.
        modGlobal._SalScheduleDist = District
        modGlobal._SalScheduleYear = Year
        modGlobal._SalScheduleMode = Mode

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAllSalaryScheduleRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Only _IsProcessing is raised. This call waits on that single flag, which the handler or
        ' HandleTimeout clears.
        _IsProcessing = True

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "PCTSUB", "GENERAL")
        ' Goes to the PCTSUB module with command 12 and option 01; ProcessAllSalaryScheduleRecords
        ' checks these codes and the task names.
        SearchSocket.SendCommand(STI, New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, "12", "01", "00", "N", s))

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return modGlobal._SalSchedule
    End Function

    ''' <summary>
    ''' Handles the salary schedule reply. It checks the full task path and codes, detaches itself,
    ''' and on a found status fills modGlobal._SalSchedule from fixed positions in each record.
    ''' </summary>
    Private Shared Sub ProcessAllSalaryScheduleRecords(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        ' The trimmed task parts joined with the codes must equal "HRE.PCTSUB.GENERAL.12.01";
        ' otherwise the reply is ignored and the call keeps waiting.
        Dim Ver As String = "HRE" & "." & "PCTSUB" & "." & "GENERAL" & "." & "12" & "." & "01"
        If Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & MH.strCmd & "." & MH.strOption <> Ver Then Exit Sub

        If MH.strCmd <> "12" Or MH.strOption <> "01" Then Exit Sub

        'Setup message handlers
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAllSalaryScheduleRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Get Records (if any)
        Dim records() As String
        records = _SCB.Records
        ' Expects Records to have at least one element. An empty first slot means no data, so the
        ' cache is cleared and the wait released without parsing.
        If records(LBound(records)) Is Nothing Then
            modGlobal._SalSchedule = Nothing
            _IsProcessing = False
            Exit Sub
        End If

        'Split out records
        Dim rlist() As String
        ' Written without a qualifier, this resolves to the private SplitRecords in this class
        ' rather than modGlobal.SplitRecords. Empty strings are skipped because
        ' IncludeEmptyRecords is False.
        rlist = SplitRecords(records, CInt(MH.strRec_Size), False)

        Try
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    ' Each split record is cut to its first 89 characters before the fields are
                    ' taken: district 1-2, year 3-4, schedule 5-6, model 7-8, name 9-38 and type
                    ' at 39.
                    Dim RecLen As Integer = 89
                    ' UBound(rlist) is the last index, so the cache gets one entry per split
                    ' record.
                    ReDim modGlobal._SalSchedule(UBound(rlist))
                    For i As Integer = 0 To UBound(rlist)
                        Dim rec As String = Mid(rlist(i), 1, RecLen)
                        modGlobal._SalSchedule(i).District = Mid(rec, 1, 2)
                        modGlobal._SalSchedule(i).Year = Mid(rec, 3, 2)
                        modGlobal._SalSchedule(i).ScheduleNumber = Mid(rec, 5, 2)
                        modGlobal._SalSchedule(i).ModelNumber = Mid(rec, 7, 2)
                        modGlobal._SalSchedule(i).Name = Mid(rec, 9, 30)
                        modGlobal._SalSchedule(i).Type = Mid(rec, 39, 1)
                    Next i

                Case STR_04 'No Record Found
                    modGlobal._SalSchedule = Nothing

                ' Status STR_05 is accepted but changes nothing, so the cache stays Nothing from
                ' before the send.
                Case STR_05
            End Select

            ' Saved only when the Select finishes without an exception.
            _LastMessageHeader = MH
        Catch ex As Exception
            modGlobal._SalSchedule = Nothing
        End Try

        ' Placed outside the Try, so the wait in GetAllSalarySchedules ends even after an
        ' exception.
        _IsProcessing = False
    End Sub

#End Region

#Region "Range Definition Commands"

    ''' <summary>
    ''' Sends command 12/07 to HRE/HRMFMN2/GENERAL with a 12-character PCRangeCall key and returns
    ''' the range definitions. It uses the shared _MySocketProxy instead of a socket argument and
    ''' waits only on _IsProcessing.
    ''' </summary>
    Public Shared Function CallForRangeDefs(rc As PCRangeCall) As TELTANORSystem.Databases.PERPAY.D_PC_RANGE_DEF()
        ' A non-numeric schedule number returns at once, with no server call, a one-element array
        ' whose only slot is Nothing.
        If Not IsNumeric(rc.SchedNo) Then
            ReDim _RangeDefs(0)
            Return _RangeDefs
        End If

        'Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForRangeDefs
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True

        Dim s As String = rc.AsString
        ' Every path that finds no data leaves this same one-slot array, so callers test the
        ' element rather than the array length.
        ReDim _RangeDefs(0)

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, "12", "07", "00", "N", s)
        _MySocketProxy.SendCommand(STI, SCI)

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _RangeDefs
    End Function

    Private Shared Sub ProcessCallForRangeDefs(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        ' Filters on the codes only, not on the task path.
        If MH.strCmd <> "12" Or MH.strOption <> "07" Then Exit Sub

        'Setup message handlers
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForRangeDefs
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Get Records (if any)
        Dim records() As String
        records = _SCB.Records
        ' An empty first cached record means no data, so the one-slot array is restored and the
        ' wait released.
        If records(LBound(records)) Is Nothing Then
            ReDim _RangeDefs(0)
            _IsProcessing = False
            Exit Sub
        End If

        'Split out records
        Dim rlist() As String
        rlist = modGlobal.SplitRecords(records, CInt(MH.strRec_Size))

        Try
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    ReDim _RangeDefs(UBound(rlist))
                    For i As Integer = 0 To UBound(rlist)
                        Dim rd As TELTANORSystem.Databases.PERPAY.D_PC_RANGE_DEF = Nothing
                        ' Each split record is cut to D_PC_RANGE_DEF.GetSize for the server data
                        ' type before FromString, so characters beyond one definition are not
                        ' parsed.
                        rd = rd.FromString(Mid(rlist(i), 1, TELTANORSystem.Databases.PERPAY.D_PC_RANGE_DEF.GetSize(_MySocketProxy.ServerDataType)), _MySocketProxy.ServerDataType)
                        _RangeDefs(i) = rd
                    Next i

                Case STR_04 'No Record Found
                    ReDim _RangeDefs(0)

                Case STR_05
            End Select

            _LastMessageHeader = MH
        Catch ex As Exception
            ' Any exception while parsing resets the result to the one-slot array, so a partly
            ' filled array is never returned.
            ReDim _RangeDefs(0)
        End Try

        _IsProcessing = False
    End Sub

#End Region

#Region "District Commands"

    ''' <summary>
    ''' Fetches one district record from the GLD/GLD/GENERAL task with command STR_04 and option 06.
    ''' The key is the district left-padded with '0' to 3 characters followed by getFullYear of the
    ''' year, so "5" gives "005" and then the year.
    ''' </summary>
    Public Shared Function CallForDistrictRecord(Di As String, Yr As String) As TELTANORSystem.Databases.GLDSYS.DISTRICT
        'Setup callback
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForDistrictRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True

        Dim s As String = Di.PadLeft(3, "0"c) & getFullYear(Yr)
        ' The result starts as a DISTRICT built from Nothing. The caller receives it on timeout,
        ' or when the reply is found but empty, has an unexpected status or fails to parse.
        _District = New TELTANORSystem.Databases.GLDSYS.DISTRICT(Nothing)

        'Send Command
        Dim STI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("GLD", "GLD", "GENERAL")
        Dim SCI As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(STI, STR_04, "06", "00", "N", s)
        _MySocketProxy.SendCommand(STI, SCI)

        'Wait for processing to complete
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        'Return Value 
        Return _District
    End Function

    Private Shared Sub ProcessCallForDistrictRecord(ByVal sender As Object,
        ByRef MH As MessageHeaderNET, ByVal strInfo As String,
        ByVal ServerReqStatus As ServerRequestStatus)

        ' Checks the codes only; the GLD task path is not checked here.
        If MH.strCmd <> STR_04 Or MH.strOption <> "06" Then Exit Sub

        'Setup message handlers
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForDistrictRecord
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Get Records (if any)
        Dim records() As String
        records = _SCB.Records
        ' Only a found status with an empty first record exits early, keeping the initial
        ' DISTRICT. A not-found status continues so the Select can set the result to Nothing.
        If records(LBound(records)) Is Nothing AndAlso MH.strStatus = STR_03 Then
            _IsProcessing = False
            Exit Sub
        End If

        Try
            Select Case MH.strStatus
                Case STR_03 'Request Successful, Record Found; Process Response
                    _District = New TELTANORSystem.Databases.GLDSYS.DISTRICT(Nothing)
                    ' The first cached record is fitted with spaces to DISTRICT.GetSize for the
                    ' server data type before parsing, so a short record is read as if padded to
                    ' full width.
                    _District = _District.FromString(GetFixedLengthString(records(0), TELTANORSystem.Databases.GLDSYS.DISTRICT.GetSize(_MySocketProxy.ServerDataType), " "c, True), _MySocketProxy.ServerDataType)

                Case STR_04 'No Record Found
                    ' Not found gives Nothing, unlike the empty DISTRICT returned on the other
                    ' no-data paths.
                    _District = Nothing

                Case STR_05
            End Select
        Catch ex As Exception
        End Try

        _IsProcessing = False
    End Sub

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Shared timeout handler for every command. It detaches every reply handler in this class and
    ''' then itself, and clears both flags, so whichever wait loop is running ends with its initial
    ''' result.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try
            ' RemoveHandler on a handler that is not attached has no effect, so all of them are
            ' listed without checking which command is running.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTESystemParms
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTESystemParms
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessDeleteBFTESystemParms
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlTransRecords
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTECtlTransRecords
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBFTECtlSchedRecords
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTEControlHeader
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateBFTEControlHeader
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateBfteControlHeader
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlSched
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlMonthRecords
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetBFTECtlSSRange
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAllSalaryScheduleRecords
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForRangeDefs
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForDistrictRecord
        Catch ex As Exception
        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' Clearing both flags also lets the next BFTE call pass the busy guard.
        _IsSearching = False
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Cuts each non-empty string of A into pieces of reclen characters and returns all the pieces
    ''' in order. It returns Nothing when A is Nothing or no piece is produced.
    ''' </summary>
    Private Shared Function SplitRecords(A() As String, reclen As Integer, Optional IncludeEmptyRecords As Boolean = False) As String()
        Dim cnt As Integer = 0
        Dim result() As String = Nothing

        If A Is Nothing Then Return Nothing

        Dim pos As Integer
        For i As Integer = 0 To UBound(A)
            ' The double negation keeps an entry when IncludeEmptyRecords is True or the entry is
            ' non-empty.
            If Not (Not IncludeEmptyRecords And String.IsNullOrEmpty(A(i))) Then
                pos = 1
                ' The piece count is CInt of length / reclen, which rounds to the nearest integer
                ' with ties to even. So 178/89 gives 2 full pieces, 200/89 gives 2 and leaves the
                ' last 22 characters out, and 134/89 (about 1.51) gives 2, with the second piece
                ' only 45 characters long.
                For j As Integer = 0 To CInt(A(i).Length / reclen) - 1
                    cnt += 1
                    ' ReDim Preserve grows the result by one slot per piece and keeps the earlier
                    ' pieces.
                    ReDim Preserve result(cnt - 1)
                    result(cnt - 1) = Mid(A(i), pos, reclen)
                    pos += reclen
                Next j
            End If
        Next i

        Return result
    End Function

#End Region

    ''' <summary>
    ''' Request key for CallForRangeDefs, 12 characters in total: district, year, schedule number
    ''' and model of 2 characters each, then a 4-character range. Unlike the other request classes,
    ''' values are not trimmed before fitting.
    ''' </summary>
    Public Class PCRangeCall
        Private _Di As String
        Private _FY As String
        Private _SchedNo As String
        Private _Model As String
        Private _Range As String

        Private Const C_DI_LEN As Integer = 2
        Private Const C_FY_LEN As Integer = 2
        Private Const C_SCHEDNO_LEN As Integer = 2
        Private Const C_MODEL_LEN As Integer = 2
        Private Const C_RANGE_LEN As Integer = 4

        Public Property Di() As String
            Get
                Return GetFixedLengthString(_Di, C_DI_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _Di = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return GetFixedLengthString(_FY, C_FY_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Property SchedNo() As String
            Get
                Return GetFixedLengthString(_SchedNo, C_SCHEDNO_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _SchedNo = Value
            End Set
        End Property

        Public Property Model() As String
            Get
                Return GetFixedLengthString(_Model, C_MODEL_LEN, "0"c, False)
            End Get
            Set(ByVal Value As String)
                _Model = Value
            End Set
        End Property

        Public Property Range() As String
            Get
                ' A numeric range is filled with '0' to 4 characters and anything else with
                ' spaces, so numeric and non-numeric ranges take different fills in the same slot.
                If IsNumeric(_Range) = True Then
                    Return GetFixedLengthString(_Range, C_RANGE_LEN, "0"c, False)
                Else
                    Return GetFixedLengthString(_Range, C_RANGE_LEN, " "c, True)
                End If

            End Get
            Set(ByVal Value As String)
                _Range = Value
            End Set
        End Property

        ''' <summary>
        ''' Fields are appended in the order district, year, schedule, model, range.
        ''' </summary>
        Public Function AsString() As String
            Dim BR As New System.Text.StringBuilder

            BR.Append(Di)
            BR.Append(FY)
            BR.Append(SchedNo)
            BR.Append(Model)
            BR.Append(Range)

            Return BR.ToString
        End Function
    End Class


    ''' <summary>
    ''' Fixed layout of 16 name/mnemonic pairs, each name 12 characters and each mnemonic 2, so
    ''' LENGTH is (12 + 2) x 16 = 224. The fields are read-only from outside and are filled only by
    ''' FromString.
    ''' </summary>
    Public Class AcctClassFieldMnemonic
        Public Const LENGTH As Integer = (_C_FIELDNAME_LEN + _C_FIELDMNEMONIC_LEN) * 16

        Private Const _C_FIELDNAME_LEN As Integer = 12
        Private Const _C_FIELDMNEMONIC_LEN As Integer = 2

        Private _FieldName1 As String = ""
        Private _FieldMnemonic1 As String = ""
        Private _FieldName2 As String = ""
        Private _FieldMnemonic2 As String = ""
        Private _FieldName3 As String = ""
        Private _FieldMnemonic3 As String = ""
        Private _FieldName4 As String = ""
        Private _FieldMnemonic4 As String = ""
        Private _FieldName5 As String = ""
        Private _FieldMnemonic5 As String = ""
        Private _FieldName6 As String = ""
        Private _FieldMnemonic6 As String = ""
        Private _FieldName7 As String = ""
        Private _FieldMnemonic7 As String = ""
        Private _FieldName8 As String = ""
        Private _FieldMnemonic8 As String = ""
        Private _FieldName9 As String = ""
        Private _FieldMnemonic9 As String = ""
        Private _FieldName10 As String = ""
        Private _FieldMnemonic10 As String = ""
        Private _FieldName11 As String = ""
        Private _FieldMnemonic11 As String = ""
        Private _FieldName12 As String = ""
        Private _FieldMnemonic12 As String = ""
        Private _FieldName13 As String = ""
        Private _FieldMnemonic13 As String = ""
        Private _FieldName14 As String = ""
        Private _FieldMnemonic14 As String = ""
        Private _FieldName15 As String = ""
        Private _FieldMnemonic15 As String = ""
        Private _FieldName16 As String = ""
        Private _FieldMnemonic16 As String = ""

        Public ReadOnly Property FieldName1() As String
            Get
                ' Each getter trims the stored text and fits it back to its width with spaces, so
                ' callers always get 12-character names and 2-character mnemonics.
                Return GetFixedLengthString(Trim(_FieldName1), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic1() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic1), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName2() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName2), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic2() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic2), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName3() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName3), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic3() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic3), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName4() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName4), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic4() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic4), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName5() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName5), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic5() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic5), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName6() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName6), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic6() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic6), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName7() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName7), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic7() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic7), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName8() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName8), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic8() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic8), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName9() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName9), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic9() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic9), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName10() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName10), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic10() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic10), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName11() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName11), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic11() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic11), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName12() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName12), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic12() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic12), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName13() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName13), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic13() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic13), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName14() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName14), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic14() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic14), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName15() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName15), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic15() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic15), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldName16() As String
            Get
                Return GetFixedLengthString(Trim(_FieldName16), _C_FIELDNAME_LEN, " "c, True)
            End Get
        End Property
        Public ReadOnly Property FieldMnemonic16() As String
            Get
                Return GetFixedLengthString(Trim(_FieldMnemonic16), _C_FIELDMNEMONIC_LEN, " "c, True)
            End Get
        End Property

        ''' <summary>
        ''' Accepts only a string of exactly 224 characters, treating Nothing as 224 spaces, and
        ''' reads the pairs in order at 14 characters per pair. Pair n starts at 1 + 14 x (n - 1),
        ''' so pair 2 starts at 15 and pair 16 at 211.
        ''' </summary>
        Public Function FromString(s As String) As AcctClassFieldMnemonic
            If s Is Nothing Then s = Space(LENGTH)
            ' Any other length returns Nothing and leaves the fields as they were.
            If s.Length <> LENGTH Then Return Nothing
            Dim i As Integer = 1

            _FieldName1 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic1 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName2 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic2 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName3 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic3 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName4 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic4 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName5 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic5 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName6 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic6 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName7 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic7 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName8 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic8 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName9 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic9 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName10 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic10 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName11 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic11 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName12 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic12 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName13 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic13 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName14 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic14 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName15 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic15 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN
            _FieldName16 = Mid(s, i, _C_FIELDNAME_LEN)
            i += _C_FIELDNAME_LEN

            _FieldMnemonic16 = Mid(s, i, _C_FIELDMNEMONIC_LEN)
            i += _C_FIELDMNEMONIC_LEN

            ' After the last mnemonic, i is 225, one past the end of the 224 characters read.
            Return Me
        End Function
    End Class
End Class
