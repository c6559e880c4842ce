' Exception types for the export setup, each derived from TAPLibException. Every class forwards
' the same constructors to the base: message only, message with the offending item's name and ID,
' each of those with an inner exception, and the serialization constructor used when an exception
' is rebuilt from serialized data. LoginException alone adds state, a LoginFailureType read
' through FailureType. GeneralSetup.VerifyData throws ReleaseWorkingFolderInvalidException when
' the working folder is empty, is a bare slash, cannot be created, or the user declines to create
' it.
Imports System.Runtime.Serialization
Imports System.Security.Permissions
Imports Galtarix.TAPCommon.TAPLib

''' <summary>
''' Public, unlike the other types here, so it can be caught by type outside this assembly.
''' </summary>
<Serializable()>
Public Class FolderNameInvalidException : Inherits TAPLibException
    Public Sub New(ByVal strMessage As String)
        MyBase.New(strMessage)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, offendingItemName, offendingItemID)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception)
        MyBase.New(strMessage, innerException)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, innerException, offendingItemName, offendingItemID)
    End Sub
    ''' <summary>
    ''' Called during deserialization of a Serializable exception to restore the state kept by the
    ''' base class.
    ''' </summary>
    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

<Serializable()>
Friend Class LoginException : Inherits TAPLibException
    ''' <summary>
    ''' Set only by the two constructors that take a failure; every other constructor leaves it at
    ''' 0, which matches no LoginFailureType member.
    ''' </summary>
    Private _failureType As LoginFailureType

    Public Sub New(ByVal strMessage As String)
        MyBase.New(strMessage)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, offendingItemName, offendingItemID)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception)
        MyBase.New(strMessage, innerException)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, innerException, offendingItemName, offendingItemID)
    End Sub
    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

    ''' <summary>
    ''' Pairs the message with the kind of failure, Unauthorized or ConnectionTarget, so a caller
    ''' can branch on FailureType instead of the message text.
    ''' </summary>
    Public Sub New(ByVal message As String, ByVal failure As LoginFailureType)
        MyBase.New(message)
        _failureType = failure
    End Sub

    Public Sub New(ByVal message As String, ByVal failure As LoginFailureType, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(message, offendingItemName, offendingItemID)
        _failureType = failure
    End Sub

    ''' <summary>
    ''' Returns 0 rather than a named member when the exception was built without a failure type.
    ''' </summary>
    Public ReadOnly Property FailureType() As LoginFailureType
        Get
            Return _failureType
        End Get
    End Property

End Class

<Serializable()>
Friend Class MissingImageTypeException : Inherits TAPLibException
    Public Sub New(ByVal strMessage As String)
        MyBase.New(strMessage)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, offendingItemName, offendingItemID)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception)
        MyBase.New(strMessage, innerException)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, innerException, offendingItemName, offendingItemID)
    End Sub
    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

<Serializable()>
Friend Class NothingToReleaseException : Inherits TAPLibException
    Public Sub New(ByVal strMessage As String)
        MyBase.New(strMessage)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, offendingItemName, offendingItemID)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception)
        MyBase.New(strMessage, innerException)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, innerException, offendingItemName, offendingItemID)
    End Sub
    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class

''' <summary>
''' Raised from GeneralSetup.VerifyData, so the setup refuses to save until the working folder is
''' valid.
''' </summary>
<Serializable()>
 Friend Class ReleaseWorkingFolderInvalidException
    Inherits TAPLibException
    Public Sub New(ByVal strMessage As String)
        MyBase.New(strMessage)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, offendingItemName, offendingItemID)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception)
        MyBase.New(strMessage, innerException)
    End Sub
    Public Sub New(ByVal strMessage As String, ByVal innerException As Exception, ByVal offendingItemName As String, ByVal offendingItemID As String)
        MyBase.New(strMessage, innerException, offendingItemName, offendingItemID)
    End Sub
    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
    End Sub

End Class
