' Stands in for AccountRight itself, as the MYOB AccountRight SDK reaches it: the company-file library.
' A company file is a JSON file in the library folder (or a folder below it). The folder is named by
' the environment variable MYOB_LIBRARY_PATH; without it, the folder "Library" beside this assembly,
' where the build copies the sample company file. Every base URL (local, network or online) resolves
' to that folder. Inserts and updates are written back to the file.

Imports MYOB.AccountRight.SDK.Contracts
Imports MYOB.AccountRight.SDK.Services.Config
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Converters
Imports Newtonsoft.Json.Linq

Namespace MYOB.AccountRight.SDK.Services.Config

    ''' <summary>Where the company-file library is.</summary>
    Public NotInheritable Class LibrarySetting
        Public Const EnvironmentVariable As String = "MYOB_LIBRARY_PATH"

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Folder As String
            Get
                Dim configured As String = Environment.GetEnvironmentVariable(EnvironmentVariable)
                If Not String.IsNullOrWhiteSpace(configured) Then Return configured
                Return Path.Combine(Path.GetDirectoryName(GetType(LibrarySetting).Assembly.Location), "Library")
            End Get
        End Property
    End Class

End Namespace

Namespace MYOB.AccountRight.SDK.Communication

    ''' <summary>
    ''' The library as AccountRight serves it: lists the company files and opens one for a user.
    ''' </summary>
    Public NotInheritable Class CompanyFileLibrary
        Private Shared ReadOnly Gate As New Object

        Private Sub New()
        End Sub

        ''' <summary>Every company file in the library, with its URI under baseUrl.</summary>
        Friend Shared Function List(ByVal baseUrl As String) As List(Of CompanyFile)
            Dim result As New List(Of CompanyFile)
            For Each entry As KeyValuePair(Of String, JObject) In ReadAll()
                Dim json As JObject = entry.Value
                Dim file As New CompanyFile With {
                    .Id = json.Value(Of String)("Id").ToGuid(),
                    .Name = json.Value(Of String)("Name"),
                    .LibraryPath = RelativeName(entry.Key),
                    .ProductVersion = json.Value(Of String)("ProductVersion"),
                    .ProductLevel = New ProductLevel With {.Name = If(json.SelectToken("ProductLevel.Name")?.ToString(), "")}}
                file.Uri = New Uri(baseUrl.TrimEnd("/"c) & "/" & file.Id.ToString())
                result.Add(file)
            Next
            Return result
        End Function

        ''' <summary>
        ''' Opens the file that cf names (by its Id) for the user in credentials; a user not in the
        ''' file or a wrong password is refused with 401, an unknown file with 404.
        ''' </summary>
        Friend Shared Function Open(ByVal cf As CompanyFile, ByVal credentials As CompanyFileCredentials) As CompanyFileData
            If cf Is Nothing Then Throw ApiCommunicationException.NotFound()
            For Each entry As KeyValuePair(Of String, JObject) In ReadAll()
                If entry.Value.Value(Of String)("Id").ToGuid() = cf.Id Then
                    Dim data As New CompanyFileData(entry.Key, entry.Value)
                    If Not data.Accepts(credentials) Then Throw ApiCommunicationException.Unauthorized()
                    Return data
                End If
            Next
            Throw ApiCommunicationException.NotFound()
        End Function

        ''' <summary>Runs a read-change-write of one company file so that two writers never mix.</summary>
        Friend Shared Function Change(Of TResult)(ByVal cf As CompanyFile, ByVal credentials As CompanyFileCredentials,
                                                 ByVal work As Func(Of CompanyFileData, TResult)) As TResult
            SyncLock Gate
                Dim data As CompanyFileData = Open(cf, credentials)
                Dim result As TResult = work(data)
                data.Write()
                Return result
            End SyncLock
        End Function

        Private Shared Iterator Function ReadAll() As IEnumerable(Of KeyValuePair(Of String, JObject))
            Dim folder As String = LibrarySetting.Folder
            If Not Directory.Exists(folder) Then
                Dim text As String = "Unable to connect to the remote server (no company file library at " & folder & ")"
                Throw New ApiCommunicationException("An error occurred while sending the request.",
                                                    New WebException(text, WebExceptionStatus.ConnectFailure))
            End If
            Dim files As String() = Directory.GetFiles(folder, "*.json", SearchOption.AllDirectories)
            Array.Sort(files, StringComparer.Ordinal)
            For Each path As String In files
                Dim json As JObject = Nothing
                SyncLock Gate
                    json = CompanyFileData.Load(path)
                End SyncLock
                ' Only JSON files that name a company file (an Id and a Name) belong to the library.
                If json IsNot Nothing AndAlso json.Value(Of String)("Id").ToGuid() <> Guid.Empty AndAlso json("Name") IsNot Nothing Then
                    Yield New KeyValuePair(Of String, JObject)(path, json)
                End If
            Next
        End Function

        ''' <summary>The file's path inside the library without ".json", folders joined with "\".</summary>
        Private Shared Function RelativeName(ByVal path As String) As String
            Dim root As String = System.IO.Path.GetFullPath(LibrarySetting.Folder).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
            Dim full As String = System.IO.Path.GetFullPath(path)
            Dim relative As String = If(full.StartsWith(root, StringComparison.Ordinal), full.Substring(root.Length), System.IO.Path.GetFileName(full))
            relative = relative.Substring(0, relative.Length - System.IO.Path.GetExtension(relative).Length)
            Return relative.Replace(System.IO.Path.DirectorySeparatorChar, "\"c)
        End Function
    End Class

    ''' <summary>One company file read from the library: its JSON and the lists in it.</summary>
    Friend Class CompanyFileData
        Private ReadOnly _path As String
        Private ReadOnly _json As JObject

        Friend Shared ReadOnly Serializer As JsonSerializer = JsonSerializer.Create(New JsonSerializerSettings With {
            .NullValueHandling = NullValueHandling.Ignore,
            .DateFormatString = "yyyy-MM-ddTHH:mm:ss",
            .DateParseHandling = DateParseHandling.None,
            .Converters = New List(Of JsonConverter) From {New StringEnumConverter()}})

        Friend Sub New(ByVal path As String, ByVal json As JObject)
            _path = path
            _json = json
        End Sub

        Friend Shared Function Load(ByVal path As String) As JObject
            Try
                Using reader As New JsonTextReader(New StreamReader(path)) With {.DateParseHandling = DateParseHandling.None}
                    Return TryCast(JToken.ReadFrom(reader), JObject)
                End Using
            Catch ex As JsonException
                Return Nothing
            End Try
        End Function

        Friend ReadOnly Property Id As Guid
            Get
                Return _json.Value(Of String)("Id").ToGuid()
            End Get
        End Property

        ''' <summary>True when the user is one of the file's users and the password is theirs.</summary>
        Friend Function Accepts(ByVal credentials As CompanyFileCredentials) As Boolean
            If credentials Is Nothing Then Return False
            Dim users As JArray = TryCast(_json("Users"), JArray)
            If users Is Nothing Then Return False
            For Each user As JToken In users
                If String.Equals(user.Value(Of String)("Name"), credentials.Username, StringComparison.OrdinalIgnoreCase) Then
                    Return String.Equals(If(user.Value(Of String)("Password"), ""), credentials.Password, StringComparison.Ordinal)
                End If
            Next
            Return False
        End Function

        ''' <summary>The records of the list named key (an empty list when the file has none).</summary>
        Friend Function Records(Of T)(ByVal key As String) As List(Of T)
            Dim list As JArray = TryCast(_json(key), JArray)
            If list Is Nothing Then Return New List(Of T)
            Return list.ToObject(Of List(Of T))(Serializer)
        End Function

        ''' <summary>The single record named key, e.g. the company details.</summary>
        Friend Function Record(Of T As New)(ByVal key As String) As T
            Dim token As JToken = _json(key)
            If token Is Nothing OrElse token.Type = JTokenType.Null Then Return New T()
            Return token.ToObject(Of T)(Serializer)
        End Function

        ''' <summary>Puts the list back under key; Write saves the file.</summary>
        Friend Sub Replace(Of T)(ByVal key As String, ByVal records As List(Of T))
            _json(key) = JArray.FromObject(records, Serializer)
        End Sub

        Friend Sub Write()
            Dim temporary As String = _path & ".saving"
            Try
                File.WriteAllText(temporary, _json.ToString(Formatting.Indented))
                File.Replace(temporary, _path, Nothing)
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Throw New ApiOperationException("The company file could not be saved: " & ex.Message, ex)
            End Try
        End Sub
    End Class

    Friend Module GuidText
        ''' <summary>The Guid written in text, or Guid.Empty for none or a malformed one.</summary>
        <System.Runtime.CompilerServices.Extension>
        Friend Function ToGuid(ByVal text As String) As Guid
            Dim value As Guid
            If text IsNot Nothing AndAlso Guid.TryParse(text, value) Then Return value
            Return Guid.Empty
        End Function
    End Module

End Namespace
