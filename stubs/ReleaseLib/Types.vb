' Stand-in for the capture host's type library: the return, action and link enums and the
' collections (custom properties, links, fields, values) that the setup and release data expose.

''' <summary>Result of a script call. Anything other than KFX_REL_SUCCESS is a failure.</summary>
Public Enum KfxReturnValue
    KFX_REL_SUCCESS = 0
    KFX_REL_ERROR = -1
End Enum

''' <summary>Action events the host sends to the setup script.</summary>
Public Enum KfxActionValue
    KFX_REL_INDEXFIELD_DELETE = 1
    KFX_REL_INDEXFIELD_RENAME = 2
    KFX_REL_BATCHFIELD_DELETE = 3
    KFX_REL_BATCHFIELD_RENAME = 4
    KFX_REL_DOCCLASS_RENAME = 5
    KFX_REL_START = 6
    KFX_REL_END = 7
End Enum

Public Enum KfxLinkSourceType
    KFX_REL_INDEXFIELD = 0
End Enum

Public Interface ILink
    ReadOnly Property Source As String
    ReadOnly Property SourceType As KfxLinkSourceType
    ReadOnly Property Destination As String
End Interface

Friend Class Link
    Implements ILink
    Friend Sub New(source As String, sourceType As KfxLinkSourceType, destination As String)
        Me.Source = source : Me.SourceType = sourceType : Me.Destination = destination
    End Sub
    Public ReadOnly Property Source As String Implements ILink.Source
    Public ReadOnly Property SourceType As KfxLinkSourceType Implements ILink.SourceType
    Public ReadOnly Property Destination As String Implements ILink.Destination
End Class

''' <summary>The saved links, in the order added. Enumerating gives a snapshot.</summary>
Public Class Links
    Implements IEnumerable(Of ILink)
    Private ReadOnly m_items As New List(Of ILink)

    Public Sub Add(source As String, sourceType As KfxLinkSourceType, destination As String)
        m_items.Add(New Link(source, sourceType, destination))
    End Sub

    ''' <summary>Removes every link with this destination.</summary>
    Public Sub Remove(destination As String)
        m_items.RemoveAll(Function(l) l.Destination = destination)
    End Sub

    Public Sub RemoveAll()
        m_items.Clear()
    End Sub

    Public Function GetEnumerator() As IEnumerator(Of ILink) Implements IEnumerable(Of ILink).GetEnumerator
        Return m_items.ToList().GetEnumerator()
    End Function
    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Public Class CustomProperty
    Friend Sub New(name As String, value As String)
        Me.Name = name : Me.Value = value
    End Sub
    Public ReadOnly Property Name As String
    Public Property Value As String
End Class

''' <summary>Name/value pairs saved by the script, in the order added. Names are unique.</summary>
Public Class CustomProperties
    Implements IEnumerable(Of CustomProperty)
    Private ReadOnly m_items As New List(Of CustomProperty)

    ''' <summary>Throws ArgumentException when the name is already there.</summary>
    Public Function Add(name As String, value As String) As CustomProperty
        If Item(name) IsNot Nothing Then Throw New ArgumentException("Custom property already exists: " & name, NameOf(name))
        Dim p As New CustomProperty(name, value)
        m_items.Add(p)
        Return p
    End Function

    ''' <summary>The property with this name, or Nothing.</summary>
    Default Public ReadOnly Property Item(name As String) As CustomProperty
        Get
            Return m_items.Find(Function(p) p.Name = name)
        End Get
    End Property

    Public Sub Remove(name As String)
        m_items.RemoveAll(Function(p) p.Name = name)
    End Sub

    Public Sub RemoveAll()
        m_items.Clear()
    End Sub

    Public Function GetEnumerator() As IEnumerator(Of CustomProperty) Implements IEnumerable(Of CustomProperty).GetEnumerator
        Return m_items.ToList().GetEnumerator()
    End Function
    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

''' <summary>An index field or batch field of the batch class.</summary>
Public Class Field
    Friend Sub New(name As String)
        Me.Name = name
    End Sub
    Public ReadOnly Property Name As String
End Class

''' <summary>One link resolved for a document: its destination and the source with field values filled in.</summary>
Public Class Value
    Friend Sub New(destination As String, value As String)
        Me.Destination = destination : Me.Value = value
    End Sub
    Public ReadOnly Property Destination As String
    Public ReadOnly Property Value As String
End Class

''' <summary>What the host hands the setup script: one export setup of a batch class.</summary>
Public Interface IReleaseSetupData
    Property Name As String
    ''' <summary>Nonzero while nothing has been saved for this setup.</summary>
    ReadOnly Property [New] As Integer
    Property UserName As String
    Property Password As String
    Property ImageFilePath As String
    Property SkipFirstPage As Integer
    ReadOnly Property CustomProperties As CustomProperties
    ReadOnly Property Links As Links
    ReadOnly Property IndexFields As IEnumerable(Of Field)
    ReadOnly Property BatchFields As IEnumerable(Of Field)
    ''' <summary>Saves the setup.</summary>
    Sub Apply()
End Interface

''' <summary>What the host hands the release script for one document.</summary>
Public Interface IReleaseData
    ReadOnly Property UserName As String
    ReadOnly Property Password As String
    ReadOnly Property ImageFilePath As String
    ReadOnly Property CustomProperties As CustomProperties
    ReadOnly Property Values As IEnumerable(Of Value)
    ReadOnly Property ImageFiles As ImageFiles
    ReadOnly Property UniqueDocumentID As Integer
    ReadOnly Property UseOriginalFileNames As Integer
    ''' <summary>Passes a message to the host, which shows it with the document.</summary>
    Sub SendMessage(text As String)
    ''' <summary>Copies the document's PDF, if it has one, to folder as 8 hex digits of the ID + ".pdf".</summary>
    Sub CopyPDFFileToPath(folder As String)
End Interface
