' Stand-in for the absent TELTANORSystem framework: personal settings objects, server-side blobs
' (the stand-in keeps them as files BLOB-<name>-<object> in its data folder, one char a byte)
' and report presets (PRESETS: user 12, app 4, masterfile id 4, two keys 2 and 4, tag 8, value).
Imports System.IO
Imports System.Text

Namespace TELTANORNetBase

    Public Class ApplicationSettings
        Public Enum ApplicationSettingsCategory
            PersonalSettings
            TemplateSettings
        End Enum

        Friend _Manager As ApplicationSettingsManager
        Public ReadOnly Property Category As ApplicationSettingsCategory
        Public ReadOnly Property SubCategory As String

        Public Sub New(ByVal category As ApplicationSettingsCategory, ByVal subCategory As String)
            Me.Category = category : Me.SubCategory = subCategory
        End Sub

        Friend ReadOnly Property Key As String
            Get
                Return Category.ToString & "|" & SubCategory
            End Get
        End Property

        ''' <summary>Puts this settings object into its manager (the one it was last saved to or loaded from).</summary>
        Public Sub Save()
            If _Manager IsNot Nothing Then _Manager.SettingsDictionary(Key) = Me
        End Sub

        Public Function Clone() As ApplicationSettings
            Return New ApplicationSettings(Category, SubCategory) With {._Manager = _Manager}
        End Function
    End Class

    Public Class ApplicationSettingsManager
        Private _curr As ApplicationSettings
        Public ReadOnly Property SettingsDictionary As New Dictionary(Of String, ApplicationSettings)
        Public Property LastSettings As ApplicationSettings
        Public Property CurrTemplate As ApplicationSettings

        Public Property CurrSettings As ApplicationSettings
            Get
                Return _curr
            End Get
            Set(ByVal value As ApplicationSettings)
                _curr = value
                If value IsNot Nothing Then value._Manager = Me
            End Set
        End Property

        Public Sub LoadSettings(ByVal s As ApplicationSettings)
            CurrSettings = s.Clone
        End Sub

        Public Function SaveCurrentAs(ByVal category As ApplicationSettings.ApplicationSettingsCategory, ByVal subCategory As String) As ApplicationSettings
            Dim s As New ApplicationSettings(category, subCategory) With {._Manager = Me}
            s.Save()
            Return s
        End Function

        Public Shared ReadOnly Property SerializationFolder As String
            Get
                Dim f As String = Path.Combine(Path.GetTempPath, "TELTANORSettings") & Path.DirectorySeparatorChar
                Directory.CreateDirectory(f)
                Return f
            End Get
        End Property

        ''' <summary>Writes the global (G), district (D) and user (U) files: one settings key a line, current and last marked.</summary>
        Public Shared Sub Serialize(ByVal mgr As ApplicationSettingsManager)
            Dim user As New List(Of String)
            For Each s As ApplicationSettings In mgr.SettingsDictionary.Values
                user.Add(s.Key & "|" & If(s Is mgr.CurrSettings, "C", "") & If(s Is mgr.LastSettings, "L", ""))
            Next
            File.WriteAllText(SerializationFolder & "ApplicationSettingsManagerG.asm", "")
            File.WriteAllText(SerializationFolder & "ApplicationSettingsManagerD.asm", "")
            File.WriteAllLines(SerializationFolder & "ApplicationSettingsManagerU.asm", user)
        End Sub

        Public Shared Function Deserialize() As ApplicationSettingsManager
            Dim mgr As New ApplicationSettingsManager
            For Each name As String In {"G", "D", "U"}
                Dim p As String = SerializationFolder & "ApplicationSettingsManager" & name & ".asm"
                If Not File.Exists(p) Then Continue For
                For Each l As String In File.ReadAllLines(p)
                    Dim f As String() = l.Split("|"c)
                    If f.Length < 3 Then Continue For
                    Dim s As New ApplicationSettings(CType([Enum].Parse(GetType(ApplicationSettings.ApplicationSettingsCategory), f(0)), ApplicationSettings.ApplicationSettingsCategory), f(1)) With {._Manager = mgr}
                    s.Save()
                    If f(2).Contains("C") Then mgr.CurrSettings = s
                    If f(2).Contains("L") Then mgr.LastSettings = s
                Next
            Next
            Return mgr
        End Function
    End Class

    Public Class SerializedObjectSaver
        Public __id As String

        Public Sub New(ByVal proxy As TELTANORSocketProxy)
        End Sub

        Private Shared Function BlobPath(ByVal fileName As String, ByVal objectName As String) As String
            Dim name As String = "BLOB-" & fileName & "-" & objectName
            For Each c As Char In Path.GetInvalidFileNameChars
                name = name.Replace(c, "_"c)
            Next
            Return Path.Combine(StandInServer.DataFolder, name)
        End Function

        Public Function RetrieveSerializedObject(ByVal fileName As String, ByVal objectName As String, ByVal expectedLength As Integer) As String
            Dim p As String = BlobPath(fileName, objectName)
            Return If(File.Exists(p), File.ReadAllText(p, Encoding.GetEncoding(28591)), Nothing)
        End Function

        Public Sub SaveSerializedObject(ByVal fileName As String, ByVal objectName As String, ByVal data As String)
            File.WriteAllText(BlobPath(fileName, objectName), data, Encoding.GetEncoding(28591))
        End Sub
    End Class

    Public Class LargeStringSaver
    End Class

    Public Class ProcessPreset
        Private ReadOnly _queued As New SortedDictionary(Of String, String)
        Public ReadOnly Property BulkTags As New SortedDictionary(Of String, String)

        Public Sub AddBulkTagValue(ByVal tag As String, ByVal value As String, ByVal b As Boolean)
            _queued(tag) = value
        End Sub

        Private Shared Function Head(ByVal app As String, ByVal masterFileId As String, ByVal p3 As String, ByVal p4 As String) As String
            Return TELTANORClass.UserName.PadRight(12) & app.PadRight(4) & Trim(masterFileId).PadRight(4) & p3.PadRight(2) & p4.PadRight(4)
        End Function

        Public Function SaveBulkTags(ByVal app As String, ByVal masterFileId As String, ByVal p3 As String, ByVal p4 As String) As Boolean
            Dim h As String = Head(app, masterFileId, p3, p4)
            Dim lines As List(Of String) = StandInServer.ReadLines("PRESETS")
            lines.RemoveAll(Function(l) l.StartsWith(h, StringComparison.OrdinalIgnoreCase))
            lines.AddRange(_queued.Select(Function(t) h & t.Key.PadRight(8) & t.Value))
            StandInServer.WriteLines("PRESETS", lines)
            _queued.Clear()
            Return True
        End Function

        Public Function GetBulkTags(ByVal app As String, ByVal masterFileId As String, ByVal p3 As String, ByVal p4 As String) As Boolean
            Dim h As String = Head(app, masterFileId, p3, p4)
            BulkTags.Clear()
            For Each l As String In StandInServer.ReadLines("PRESETS").Where(Function(x) x.StartsWith(h, StringComparison.OrdinalIgnoreCase))
                BulkTags(l.Substring(h.Length, 8).Trim) = l.Substring(h.Length + 8)
            Next
            Return BulkTags.Count > 0
        End Function
    End Class

End Namespace
