' Stand-in for the helper library's .NET adapters over the capture host's setup and release data:
' they hand each member on to the host object they wrap.

Namespace TAPLib

    ''' <summary>The host's setup data, as the setup script sees it.</summary>
    Public Interface IReleaseSetupDataNet
        Property Name As String
        ReadOnly Property [New] As Integer
        Property UserName As String
        Property Password As String
        Property ImageFilePath As String
        Property SkipFirstPage As Integer
        ReadOnly Property CustomProperties As CustomPropertiesAdapter
        ReadOnly Property Links As Links
        ReadOnly Property IndexFields As IEnumerable(Of Field)
        Sub Apply()
    End Interface

    ''' <summary>The host's data of one document, as the release script sees it.</summary>
    Public Interface IReleaseDataNet
        ReadOnly Property UserName As String
        ReadOnly Property Password As String
        ReadOnly Property ImageFilePath As String
        ReadOnly Property CustomProperties As CustomPropertiesAdapter
        ReadOnly Property Values As IEnumerable(Of Value)
        ReadOnly Property ImageFiles As ImageFiles
        ReadOnly Property UniqueDocumentID As Integer
        ReadOnly Property UseOriginalFileNames As Integer
        Sub SendMessage(text As String)
        ''' <summary>Copies the document's PDF to folder as 8 hex digits of UniqueDocumentID + ".pdf".</summary>
        Sub CopyGaltarixPDFFileToPath(folder As String)
    End Interface

    ''' <summary>Wraps the host's custom properties; CustomPropsUtil reads and writes through it.</summary>
    Public Class CustomPropertiesAdapter
        Public Sub New(properties As CustomProperties)
            Me.Properties = properties
        End Sub

        Friend ReadOnly Property Properties As CustomProperties

        Public Sub Add(name As String, value As String)
            Properties.Add(name, value)
        End Sub

        Public Sub RemoveAll()
            Properties.RemoveAll()
        End Sub
    End Class

    ''' <summary>Dispose drops the host object; setting IReleaseSetupData again makes it usable.</summary>
    Public Class ReleaseSetupDataAdapter
        Implements IReleaseSetupDataNet, IDisposable

        Public Sub New(setupData As IReleaseSetupData)
            IReleaseSetupData = setupData
        End Sub

        Public Property IReleaseSetupData As IReleaseSetupData

        Public Property Name As String Implements IReleaseSetupDataNet.Name
            Get
                Return IReleaseSetupData.Name
            End Get
            Set(value As String)
                IReleaseSetupData.Name = value
            End Set
        End Property

        Public ReadOnly Property [New] As Integer Implements IReleaseSetupDataNet.New
            Get
                Return IReleaseSetupData.New
            End Get
        End Property

        Public Property UserName As String Implements IReleaseSetupDataNet.UserName
            Get
                Return IReleaseSetupData.UserName
            End Get
            Set(value As String)
                IReleaseSetupData.UserName = value
            End Set
        End Property

        Public Property Password As String Implements IReleaseSetupDataNet.Password
            Get
                Return IReleaseSetupData.Password
            End Get
            Set(value As String)
                IReleaseSetupData.Password = value
            End Set
        End Property

        Public Property ImageFilePath As String Implements IReleaseSetupDataNet.ImageFilePath
            Get
                Return IReleaseSetupData.ImageFilePath
            End Get
            Set(value As String)
                IReleaseSetupData.ImageFilePath = value
            End Set
        End Property

        Public Property SkipFirstPage As Integer Implements IReleaseSetupDataNet.SkipFirstPage
            Get
                Return IReleaseSetupData.SkipFirstPage
            End Get
            Set(value As Integer)
                IReleaseSetupData.SkipFirstPage = value
            End Set
        End Property

        Public ReadOnly Property CustomProperties As CustomPropertiesAdapter Implements IReleaseSetupDataNet.CustomProperties
            Get
                Return New CustomPropertiesAdapter(IReleaseSetupData.CustomProperties)
            End Get
        End Property

        Public ReadOnly Property Links As Links Implements IReleaseSetupDataNet.Links
            Get
                Return IReleaseSetupData.Links
            End Get
        End Property

        Public ReadOnly Property IndexFields As IEnumerable(Of Field) Implements IReleaseSetupDataNet.IndexFields
            Get
                Return IReleaseSetupData.IndexFields
            End Get
        End Property

        Public Sub Apply() Implements IReleaseSetupDataNet.Apply
            IReleaseSetupData.Apply()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            IReleaseSetupData = Nothing
        End Sub
    End Class

    ''' <summary>Dispose drops the host object; setting IReleaseData again makes it usable.</summary>
    Public Class ReleaseDataAdapter
        Implements IReleaseDataNet, IDisposable

        Public Sub New(releaseData As IReleaseData)
            IReleaseData = releaseData
        End Sub

        Public Property IReleaseData As IReleaseData

        Public ReadOnly Property UserName As String Implements IReleaseDataNet.UserName
            Get
                Return IReleaseData.UserName
            End Get
        End Property

        Public ReadOnly Property Password As String Implements IReleaseDataNet.Password
            Get
                Return IReleaseData.Password
            End Get
        End Property

        Public ReadOnly Property ImageFilePath As String Implements IReleaseDataNet.ImageFilePath
            Get
                Return IReleaseData.ImageFilePath
            End Get
        End Property

        Public ReadOnly Property CustomProperties As CustomPropertiesAdapter Implements IReleaseDataNet.CustomProperties
            Get
                Return New CustomPropertiesAdapter(IReleaseData.CustomProperties)
            End Get
        End Property

        Public ReadOnly Property Values As IEnumerable(Of Value) Implements IReleaseDataNet.Values
            Get
                Return IReleaseData.Values
            End Get
        End Property

        Public ReadOnly Property ImageFiles As ImageFiles Implements IReleaseDataNet.ImageFiles
            Get
                Return IReleaseData.ImageFiles
            End Get
        End Property

        Public ReadOnly Property UniqueDocumentID As Integer Implements IReleaseDataNet.UniqueDocumentID
            Get
                Return IReleaseData.UniqueDocumentID
            End Get
        End Property

        Public ReadOnly Property UseOriginalFileNames As Integer Implements IReleaseDataNet.UseOriginalFileNames
            Get
                Return IReleaseData.UseOriginalFileNames
            End Get
        End Property

        Public Sub SendMessage(text As String) Implements IReleaseDataNet.SendMessage
            IReleaseData.SendMessage(text)
        End Sub

        Public Sub CopyGaltarixPDFFileToPath(folder As String) Implements IReleaseDataNet.CopyGaltarixPDFFileToPath
            IReleaseData.CopyPDFFileToPath(folder)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            IReleaseData = Nothing
        End Sub
    End Class

End Namespace
