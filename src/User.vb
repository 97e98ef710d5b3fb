' Holds one user's credentials and admin endpoint, and records when two operations last ran.
' AdminUrl is worked out on each read from the stored URL and the SSL flag, so the value given to
' the constructor is never changed. GetAdminEnviron packages the ID and password into a new
' Environ. The two timestamps keep DateTime's default value until their Update methods are called.
Imports DorvaDor.DCAdmin

Friend Class User

    Public Sub New(ByVal userID As String, ByVal password As String, ByVal adminUrl As String, ByVal sslMode As Boolean)
        userID_ = userID
        password_ = password
        adminUrl_ = adminUrl
        sslMode_ = sslMode
    End Sub

    #Region " Properties "

    Public ReadOnly Property UserID() As String
        Get
            Return Me.userID_
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return Me.password_
        End Get
    End Property

    Public ReadOnly Property AdminUrl() As String
        Get
            ' Utilities.ChangeProtocol is applied on every read, so callers get a URL whose
            ' protocol follows SslMode while adminUrl_ keeps its original text.
            Return Utilities.ChangeProtocol(Me.adminUrl_, Me.SslMode)
        End Get
    End Property

    Public ReadOnly Property SslMode() As Boolean
        Get
            Return Me.sslMode_
        End Get
    End Property

    Public ReadOnly Property LastDCTime() As DateTime
        Get
            Return Me.lastDCTime_
        End Get
    End Property

    Public ReadOnly Property LastGCTime() As DateTime
        Get
            Return Me.lastGCTime_
        End Get
    End Property

    #End Region

    #Region " Methods "

    Public Function GetAdminEnviron() As Environ
        ' A new Environ is built on each call, and the password is placed in its UUID member.
        Return New Environ With {
            .UserID = Me.UserID,
            .UUID = Me.Password
        }
    End Function

    Public Sub UpdateLastDCTime()
        ' Records local time, not UTC, as does UpdateLastGCTime.
        lastDCTime_ = DateTime.Now
    End Sub

    Public Sub UpdateLastGCTime()
        lastGCTime_ = DateTime.Now
    End Sub

    #End Region

    #Region " Field "

    Private userID_ As String
    Private password_ As String
    Private adminUrl_ As String
    Private sslMode_ As Boolean
    Private lastDCTime_ As DateTime
    Private lastGCTime_ As DateTime

    #End Region

    #Region " WS-Addressing パラメータ "
    ''' <summary>
    ''' The constructor does not set these, so they are Nothing until something assigns them.
    ''' </summary>
    Public Property NWInfo As DCAdmin.NWInfo
    Public Property UserInfo As DCAdmin.UserInformation2
    #End Region

End Class
