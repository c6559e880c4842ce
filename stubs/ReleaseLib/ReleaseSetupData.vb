' Stand-in for the capture host's setup data: one export setup of a batch class, kept in a plain
' XML file (the host side of IReleaseSetupData).
'
' File format (every attribute optional; the host writes the IndexField/BatchField elements,
' Apply writes the rest and sets saved="true"):
'   <ReleaseSetup saved="true" name="..." userName="..." password="..." imageFilePath="..." skipFirstPage="0">
'     <IndexField name="InvoiceNo" />
'     <BatchField name="BatchDate" />
'     <CustomProperty name="Domain" value="LIB1" />
'     <Link source="{@InvoiceNo}" sourceType="KFX_REL_INDEXFIELD" destination="..." />
'   </ReleaseSetup>
' A missing file, or one without saved="true", gives New = 1.

Public Class ReleaseSetupData
    Implements IReleaseSetupData

    Private ReadOnly m_file As String
    Private m_saved As Boolean
    Private ReadOnly m_indexFields As New List(Of Field)
    Private ReadOnly m_batchFields As New List(Of Field)

    Public Sub New(setupFile As String)
        m_file = setupFile
        If Not File.Exists(setupFile) Then Return
        Dim root As XElement = XDocument.Load(setupFile).Root
        m_saved = Attr(root, "saved") = "true"
        Name = Attr(root, "name")
        UserName = Attr(root, "userName")
        Password = Attr(root, "password")
        ImageFilePath = Attr(root, "imageFilePath")
        Dim skip As Integer
        Integer.TryParse(Attr(root, "skipFirstPage"), skip)
        SkipFirstPage = skip
        For Each e In root.Elements("IndexField") : m_indexFields.Add(New Field(Attr(e, "name"))) : Next
        For Each e In root.Elements("BatchField") : m_batchFields.Add(New Field(Attr(e, "name"))) : Next
        For Each e In root.Elements("CustomProperty") : CustomProperties.Add(Attr(e, "name"), Attr(e, "value")) : Next
        For Each e In root.Elements("Link")
            Dim sourceType As KfxLinkSourceType
            [Enum].TryParse(Attr(e, "sourceType"), sourceType)
            Links.Add(Attr(e, "source"), sourceType, Attr(e, "destination"))
        Next
    End Sub

    Private Shared Function Attr(e As XElement, name As String) As String
        Return If(CStr(e.Attribute(name)), "")
    End Function

    Public Property Name As String = "" Implements IReleaseSetupData.Name
    Public Property UserName As String = "" Implements IReleaseSetupData.UserName
    Public Property Password As String = "" Implements IReleaseSetupData.Password
    Public Property ImageFilePath As String = "" Implements IReleaseSetupData.ImageFilePath
    Public Property SkipFirstPage As Integer Implements IReleaseSetupData.SkipFirstPage
    Public ReadOnly Property CustomProperties As New CustomProperties Implements IReleaseSetupData.CustomProperties
    Public ReadOnly Property Links As New Links Implements IReleaseSetupData.Links

    Public ReadOnly Property [New] As Integer Implements IReleaseSetupData.New
        Get
            Return If(m_saved, 0, 1)
        End Get
    End Property

    Public ReadOnly Property IndexFields As IEnumerable(Of Field) Implements IReleaseSetupData.IndexFields
        Get
            Return m_indexFields.AsReadOnly()
        End Get
    End Property

    Public ReadOnly Property BatchFields As IEnumerable(Of Field) Implements IReleaseSetupData.BatchFields
        Get
            Return m_batchFields.AsReadOnly()
        End Get
    End Property

    ''' <summary>Writes the whole setup to the file; New is 0 from then on.</summary>
    Public Sub Apply() Implements IReleaseSetupData.Apply
        Dim root As New XElement("ReleaseSetup",
            New XAttribute("saved", "true"), New XAttribute("name", If(Name, "")),
            New XAttribute("userName", If(UserName, "")), New XAttribute("password", If(Password, "")),
            New XAttribute("imageFilePath", If(ImageFilePath, "")), New XAttribute("skipFirstPage", SkipFirstPage))
        root.Add(m_indexFields.Select(Function(f) New XElement("IndexField", New XAttribute("name", f.Name))))
        root.Add(m_batchFields.Select(Function(f) New XElement("BatchField", New XAttribute("name", f.Name))))
        root.Add(CustomProperties.Select(Function(p) New XElement("CustomProperty",
            New XAttribute("name", If(p.Name, "")), New XAttribute("value", If(p.Value, "")))))
        root.Add(Links.Select(Function(l) New XElement("Link", New XAttribute("source", If(l.Source, "")),
            New XAttribute("sourceType", l.SourceType.ToString()), New XAttribute("destination", If(l.Destination, "")))))
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(m_file)))
        root.Save(m_file)
        m_saved = True
    End Sub

End Class
