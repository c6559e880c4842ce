' Turns link destination objects into compact XML strings and back. The module constructor runs
' once before first use and sets the writer to emit no XML declaration and no namespace
' attributes. The untyped Deserialize picks the type from the root element name and returns
' Nothing for text that isn't XML, which DocumentSetup uses to skip other links.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization


Module DestinationSerializer

    Private m_oWriterSettings As New XmlWriterSettings
    Private m_oNamespace As New XmlSerializerNamespaces

    ''' <summary>
    ''' The empty prefix mapped to the empty namespace keeps xsi and xsd declarations out of the
    ''' output.
    ''' </summary>
    Sub New()
        m_oWriterSettings.OmitXmlDeclaration = True
        ' Add the namespace entries
        m_oNamespace.Add(String.Empty, String.Empty)

    End Sub

    Public Function Serialize(Of T As Class)(ByVal destination As T) As String
        Dim serializer = New XmlSerializer(GetType(T))

        Dim strBuf As New StringWriter()
        Using writer = XmlWriter.Create(strBuf, m_oWriterSettings)
            serializer.Serialize(writer, destination, m_oNamespace)
        End Using

        Return strBuf.ToString()
    End Function

    Public Function Deserialize(Of T As Class)(ByVal destination As String) As T
        Dim serializer = New XmlSerializer(GetType(T))
        Return CType(serializer.Deserialize(CreateReader(destination)), T)
    End Function

    Public Function Deserialize(ByVal destination As String) As Object
        Dim serializer As XmlSerializer
        ' Text not starting with < and ending with > returns Nothing; the dot stops at line
        ' breaks, so multi-line XML returns Nothing too.
        If System.Text.RegularExpressions.Regex.Match(destination, "^<.*>$").Success Then
            Dim doc = XDocument.Load(CreateReader(destination))

            Dim deserializeType As Type
            ' The root name is compared with the class name, so only a DocumentDestination root is
            ' accepted and any other root throws.
            Select Case doc.Root.Name.ToString
                Case GetType(DocumentDestination).Name
                    deserializeType = GetType(DocumentDestination)
                Case Else
                    Throw New ArgumentException("Invalid type", "destination")
            End Select

            serializer = New XmlSerializer(deserializeType)
            Return serializer.Deserialize(CreateReader(destination))
        End If
        Return Nothing
    End Function
    Public Function Deserialize(Of T As Class)(ByVal destination As XDocument) As T
        Dim serializer = New XmlSerializer(GetType(T))
        Return CType(serializer.Deserialize(destination.CreateReader), T)
    End Function

    ''' <summary>
    ''' DTDs are prohibited and no resolver is set, so input carrying a DTD raises an XmlException
    ''' instead of being loaded.
    ''' </summary>
    Private Function CreateReader(ByVal destination As String) As XmlReader
        Dim settings As New XmlReaderSettings()
        settings.DtdProcessing = DtdProcessing.Prohibit
        settings.XmlResolver = Nothing
        Return XmlReader.Create(New StringReader(destination), settings)
    End Function
End Module
