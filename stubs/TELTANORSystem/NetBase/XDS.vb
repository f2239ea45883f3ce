' Stand-in for the absent TELTANORSystem framework's XDS client (settings, master files, user
' security), answered from the stand-in's data files: SETTINGS (user 12, section 12, key 40,
' value), SECURITY (user 12, app 12, module 12, task 12, access flag 1, enabled flag 1) and the
' master files named after their record types.
Imports TELTANORSystem.Databases

Namespace TELTANORNetBase

    Public Class QSSXDSProxy

        Public Structure SettingsEntryNET
            Public Section, Key, Value As String
        End Structure

        Private Shared _user As String = ""
        Private Shared ReadOnly _settings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly _updates As New List(Of String())
        Private Shared ReadOnly _requestedMF As New List(Of String)

        ''' <summary>Loads the user's stored settings and gives them as entries.</summary>
        Friend Shared Function LoadSettings(ByVal userName As String) As SettingsEntryNET()
            _user = Trim(userName) : _settings.Clear()
            Dim entries As New List(Of SettingsEntryNET)
            For Each l As String In StandInServer.ReadLines("SETTINGS")
                Dim f As String() = StandInServer.Cut(l, 12, 12, 40, 0)
                If Not String.Equals(f(0), _user, StringComparison.OrdinalIgnoreCase) Then Continue For
                _settings(f(1) & "|" & f(2)) = f(3)
                entries.Add(New SettingsEntryNET With {.Section = f(1), .Key = f(2), .Value = f(3)})
            Next
            Return entries.ToArray
        End Function

        Public Shared Function SettingValue(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
            Dim v As String = Nothing
            Return If(_settings.TryGetValue(section & "|" & key, v), v, defaultValue)
        End Function

        Public Shared Sub AddSettingsUpdate(ByVal section As String, ByVal key As String, ByVal value As String, ByVal description As String, ByVal flag As Boolean)
            _updates.Add(New String() {section, key, value, description})
        End Sub

        ''' <summary>Stores the queued writes; ("", "", "", "True") removes all of the user's settings.</summary>
        Public Shared Sub UpdateSettings()
            Dim lines As List(Of String) = StandInServer.ReadLines("SETTINGS")
            For Each u As String() In _updates
                If u(0) = "" AndAlso u(1) = "" Then
                    lines.RemoveAll(Function(l) String.Equals(StandInServer.Cut(l, 12, 0)(0), _user, StringComparison.OrdinalIgnoreCase))
                    _settings.Clear()
                Else
                    Dim head As String = _user.PadRight(12) & u(0).PadRight(12) & u(1).PadRight(40)
                    lines.RemoveAll(Function(l) String.Equals(l.PadRight(64).Substring(0, 64), head, StringComparison.OrdinalIgnoreCase))
                    lines.Add(head & u(2))
                    _settings(u(0) & "|" & u(1)) = u(2)
                End If
            Next
            _updates.Clear()
            StandInServer.WriteLines("SETTINGS", lines)
        End Sub

        Public Shared Sub AddMF(ByVal mfName As String, ByVal key As String)
            _requestedMF.Add(mfName)
        End Sub

        Public Shared Sub GetRequestedMF(ByVal flag As Boolean)
            _requestedMF.Clear()
            StandInServer.Post(Sub() TELTANORGlobal._XDSCallBack.RaiseDoneGettingMF())
        End Sub

        ''' <summary>Key-field descriptor: field name, 1-based start, length.</summary>
        Public Shared Function SetListDisplay(ByVal fieldName As String, ByVal start As Integer, ByVal length As Integer) As Object
            Return New Tuple(Of String, Integer, Integer)(fieldName, start, length)
        End Function

        Public Shared Sub SetupMF(ByVal mfName As String, ByVal queryName As String, ByRef queryDescriptors As Dictionary(Of String, Object), ByVal p4 As String, ByVal p5 As String, ByVal p6 As String, ByVal p7 As String, ByVal p8 As String, ByVal p9 As String, ByVal p10 As String, ByVal p11 As String, ByVal p12 As String, ByVal p13 As String)
            queryDescriptors("MasterFile") = mfName
            queryDescriptors("QueryName") = queryName
        End Sub

        ''' <summary>The master file's records, keyed by the key field (leading zeroes dropped) or, without one, by the whole line.</summary>
        Public Shared Function ReturnMFAsObjectDictionary(ByVal queryDescriptors As Dictionary(Of String, Object), ByVal template As IMasterfileRetriever, ByVal serverDataType As String) As Dictionary(Of String, IMasterfileRetriever)
            Dim result As New Dictionary(Of String, IMasterfileRetriever)
            Dim keyField As Tuple(Of String, Integer, Integer) = Nothing
            If queryDescriptors.ContainsKey("KeyFieldsNET") Then keyField = CType(queryDescriptors("KeyFieldsNET"), Tuple(Of String, Integer, Integer))
            For Each l As String In StandInServer.ReadLines(CStr(queryDescriptors("MasterFile")))
                Dim key As String = l
                If keyField IsNot Nothing Then key = Mid(l, keyField.Item2, keyField.Item3).Trim.TrimStart("0"c)
                result(key) = template.FromMasterfileRecord(l, serverDataType)
            Next
            Return result
        End Function

        Private Shared Function UserField(ByVal i As Integer) As String
            Return If(TELTANORClass._UserRecord(i), "")
        End Function

        ''' <summary>User-security pages of the signed-in user.</summary>
        Public Shared Function ProcessRequestForUSERSEC(ByVal pageName As String) As String
            Select Case pageName
                Case "CHGDIS0" : Return Left(UserField(5), 50)
                Case "CHGDIS1" : Return Mid(UserField(5), 51)
                Case "EMPMASK" : Return UserField(6)
                Case "GUIEMPID" : Return UserField(7)
                Case "GETEMX" : Return UserField(8)
            End Select
            Return ""
        End Function

        Public Shared ReadOnly Property GlobalWriteAccess As Boolean
            Get
                Return UserField(4) = "Y"
            End Get
        End Property

        Public Shared Sub SecurityRequestForModule(ByVal app As String, ByVal moduleName As String)
            TELTANORGlobal.AddStatus(1, "Security requested for " & app & "." & moduleName)
        End Sub

        Public Shared Sub SecurityRetrieveForModule(ByVal app As String, ByVal moduleName As String, ByVal b1 As Boolean, ByVal b2 As Boolean)
            TELTANORGlobal.AddStatus(1, "Security retrieved for " & app & "." & moduleName)
        End Sub

        Private Shared Function Rights(ByVal app As String, ByVal moduleName As String, ByVal taskName As String) As String()
            For Each l As String In StandInServer.ReadLines("SECURITY")
                Dim f As String() = StandInServer.Cut(l, 12, 12, 12, 12, 1, 1)
                If String.Equals(f(0), TELTANORClass.UserName, StringComparison.OrdinalIgnoreCase) AndAlso f(1) = Trim(app) AndAlso
                   (Trim(moduleName) = "" OrElse f(2) = Trim(moduleName)) AndAlso f(3) = Trim(taskName) Then Return f
            Next
            Return New String() {"", "", "", "", "", ""}
        End Function

        Public Shared Function SecurityRetrieveAccessFlag(ByVal app As String, ByVal moduleName As String, ByVal taskName As String, ByVal isModule As Boolean) As String
            Return Rights(app, moduleName, taskName)(4)
        End Function

        Public Shared Function SecurityRetrieveEnabledFlag(ByVal app As String, ByVal moduleName As String, ByVal taskName As String, ByVal isModule As Boolean) As String
            Return Rights(app, moduleName, taskName)(5)
        End Function

    End Class

End Namespace
