' Saves and loads user settings as XML with DataContractSerializer. The shared constructor works
' out, once, the paths of the settings file and the guide PDF in the executable's folder. Only
' members marked DataMember are written, so Password is never saved and is Nothing after Load.
' Save writes UTF-8 without a byte order mark, and Load reads the same encoding. Both throw for a
' blank path, but other failures come back as False from Save and as Nothing from Load.
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Text
Imports System.Xml

<DataContract()>
Friend Class UserSettings

    Public Sub New()
    End Sub

    Shared Sub New()
        AppPathDirectoryName = IO.Path.GetDirectoryName(Windows.Forms.Application.ExecutablePath)
        SettingFileName = "SearchAddress.config"
        UsersGuideFileName = "サンプルツール・ユーザーズガイド.pdf"

        SettingFilePath = IO.Path.Combine(AppPathDirectoryName, SettingFileName)
        UsersGuideFilePath = IO.Path.Combine(AppPathDirectoryName, UsersGuideFileName)
    End Sub

    Public Shared ReadOnly SettingFilePath As String
    Public Shared ReadOnly UsersGuideFilePath As String

    Private Shared ReadOnly AppPathDirectoryName As String
    Private Shared ReadOnly SettingFileName As String
    Private Shared ReadOnly UsersGuideFileName As String

    #Region " Properties "

    <DataMember()>
    Public Property UserID As String

    ''' <summary>
    ''' This has no DataMember attribute, so it is left out of the XML.
    ''' </summary>
    Public Property Password As String

    <DataMember()>
    Public Property AdminUrl As String

    <DataMember()>
    Public Property InputFilePath As String

    <DataMember()>
    Public Property OutputFilePath As String

    #End Region

    #Region " Methods "

    Public Function Save(ByVal filePath As String) As Boolean
        If String.IsNullOrWhiteSpace(filePath) Then
            Throw New ArgumentNullException("filePath")
        End If

        Dim directoryName As String = Path.GetDirectoryName(filePath)
        ' A bare file name gives an empty directory name, which Directory.Exists reports as
        ' missing, so this throws instead of writing to the current folder.
        If Not Directory.Exists(directoryName) Then
            Throw New DirectoryNotFoundException(filePath & "は存在しません")
        End If

        Try
            ' Passing False overwrites any existing file rather than appending to it.
            Using writer As New StreamWriter(filePath, False, New UTF8Encoding(False))
                Using xmlWriter As XmlWriter = XmlWriter.Create(writer)
                    Dim serializer As New DataContractSerializer(GetType(UserSettings))
                    serializer.WriteObject(xmlWriter, Me)
                End Using
            End Using
        Catch
            ' Any write or serialization exception is dropped here, and only False reaches the
            ' caller.
            Return False
        End Try

        Return True
    End Function

    Public Shared Function Load(ByVal filePath As String) As UserSettings
        If String.IsNullOrWhiteSpace(filePath) Then
            Throw New ArgumentNullException("filePath")
        End If

        Dim settings As UserSettings = Nothing

        Try
            ' A missing file, malformed XML or XML that does not match the contract all land in
            ' the empty Catch below.
            Using reader As New StreamReader(filePath, New UTF8Encoding(False))
                Using xmlReader As XmlReader = XmlReader.Create(reader)
                    Dim serializer As New DataContractSerializer(GetType(UserSettings))
                    settings = DirectCast(serializer.ReadObject(xmlReader), UserSettings)
                End Using
            End Using
        Catch
        End Try

        ' This is Nothing whenever reading failed, so callers must check it before use.
        Return settings
    End Function

    #End Region

End Class
