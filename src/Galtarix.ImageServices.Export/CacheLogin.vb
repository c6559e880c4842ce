''' <summary>
''' Holds a username, password and domain as plain get/set values with no checks. Release fills one
''' after a successful login prompt, and keeps one that connected so the retries in ReleaseDoc log
''' in with it again.
''' </summary>
Public Class CacheLogin
    Private strUsername As String
    Private strPassword As String
    Private strDomain As String

    Public Property Username() As String
        Get
            Return strUsername
        End Get
        Set(ByVal value As String)
            strUsername = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return strPassword
        End Get
        Set(ByVal value As String)
            strPassword = value
        End Set
    End Property

    Public Property Domain() As String
        Get
            Return strDomain
        End Get
        Set(ByVal value As String)
            strDomain = value
        End Set
    End Property
End Class
