' Holds one backend document: an Id, a name, a metadata list of property classes and a list of
' document parts, all exposed through IBackendDocument.
Imports Galtarix.ImageServices.ConnectorInterface
Imports System.Collections.Generic
Imports Microsoft.VisualBasic

Public Class BackendDocument
    Implements IBackendDocument
    ''' <summary>
    ''' Both lists are created with the object and are never replaced, since their properties have
    ''' no setters, so callers add and remove entries on these same instances.
    ''' </summary>
    Private _metaData As New List(Of IBackendPropertyClass)
    Private _documentParts As New List(Of IBackendDocumentPart)
    Private _documentClassName As String
    Private _releaseDuplicate As Boolean

    Private _id As String
    Public Property Id() As String Implements Galtarix.ImageServices.ConnectorInterface.IBackendDocument.Id
        Get
            Return _id
        End Get
        Set(ByVal Value As String)
            _id = Value
        End Set
    End Property

    ''' <summary>
    ''' Name reads and writes _documentClassName; the class has no separate name field.
    ''' </summary>
    Public Property Name() As String Implements IBackendDocument.Name
        Get
            Return _documentClassName
        End Get
        Set(value As String)
            _documentClassName = value
        End Set
    End Property

    Public ReadOnly Property MetaData() As List(Of IBackendPropertyClass) Implements IBackendDocument.MetaData
        Get
            Return _metaData
        End Get
    End Property

    Public ReadOnly Property DocumentParts() As List(Of IBackendDocumentPart) Implements IBackendDocument.DocumentParts
        Get
            Return _documentParts
        End Get
    End Property
End Class
