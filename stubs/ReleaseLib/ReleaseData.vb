' Stand-in for the capture host's release data: one document handed to the release script,
' built from the saved setup XML (see ReleaseSetupData.vb) and a folder that holds the document:
'   - page files *.tif / *.tiff, in ordinal name order, together with electronic files (any other
'     extension, e.g. .txt or .docx), which become entries with a NonImageFileExtension;
'   - at most one *.pdf: the document's PDF (CopyPDFFileToPath);
'   - values.txt (UTF-8): one field value a line, "@Name=value" for an index field and
'     "$Name=value" for a batch field; other lines are ignored.
' The document ID is the folder name when that is a whole number (e.g. folder "255"), otherwise
' a fixed hash (FNV-1a, 31 bits) of the folder name. If the setup has SkipFirstPage <> 0, the first
' page file is left out.

Public Class ReleaseData
    Implements IReleaseData

    Private ReadOnly m_setup As ReleaseSetupData
    Private ReadOnly m_values As New List(Of Value)
    Private ReadOnly m_pdf As String

    Public Sub New(setupFile As String, documentFolder As String)
        m_setup = New ReleaseSetupData(setupFile)

        Dim fields As New Dictionary(Of String, String)
        Dim valuesFile As String = Path.Combine(documentFolder, "values.txt")
        If File.Exists(valuesFile) Then
            For Each line In File.ReadAllLines(valuesFile)
                Dim eq As Integer = line.IndexOf("="c)
                If eq > 1 AndAlso (line(0) = "@"c OrElse line(0) = "$"c) Then fields(line.Substring(0, eq)) = line.Substring(eq + 1)
            Next
        End If
        ' Every {@Index} and {$Batch} token of a link's source becomes that field's value (empty if unknown).
        For Each l In m_setup.Links
            Dim text As String = Regex.Replace(If(l.Source, ""), "\{([@$])([^{}]+)\}",
                Function(m)
                    Dim v As String = Nothing
                    fields.TryGetValue(m.Groups(1).Value & m.Groups(2).Value, v)
                    Return If(v, "")
                End Function)
            m_values.Add(New Value(l.Destination, text))
        Next

        Dim files As List(Of String) = Directory.GetFiles(documentFolder).
            Where(Function(f) Not String.Equals(Path.GetFileName(f), "values.txt", StringComparison.OrdinalIgnoreCase)).
            OrderBy(Function(f) Path.GetFileName(f), StringComparer.Ordinal).ToList()
        m_pdf = files.FirstOrDefault(Function(f) IsExt(f, ".pdf"))
        files.Remove(m_pdf)
        If m_setup.SkipFirstPage <> 0 Then files.Remove(files.FirstOrDefault(Function(f) IsExt(f, ".tif", ".tiff")))
        ImageFiles = New ImageFiles(Me, files.Select(Function(f) New ImageFile(f, If(IsExt(f, ".tif", ".tiff"), "", Path.GetExtension(f).TrimStart("."c)))))

        Dim folderName As String = Path.GetFileName(Path.GetFullPath(documentFolder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar))
        Dim id As Integer
        If Not Integer.TryParse(folderName, id) OrElse id < 0 Then
            Dim h As Long = 2166136261L
            For Each c In folderName : h = ((h Xor AscW(c)) * 16777619L) And &HFFFFFFFFL : Next
            id = CInt(h And &H7FFFFFFFL)
        End If
        UniqueDocumentID = id
    End Sub

    Private Shared Function IsExt(file As String, ParamArray extensions As String()) As Boolean
        Return extensions.Contains(Path.GetExtension(file), StringComparer.OrdinalIgnoreCase)
    End Function

    Public ReadOnly Property UserName As String Implements IReleaseData.UserName
        Get
            Return m_setup.UserName
        End Get
    End Property

    Public ReadOnly Property Password As String Implements IReleaseData.Password
        Get
            Return m_setup.Password
        End Get
    End Property

    Public ReadOnly Property ImageFilePath As String Implements IReleaseData.ImageFilePath
        Get
            Return m_setup.ImageFilePath
        End Get
    End Property

    Public ReadOnly Property CustomProperties As CustomProperties Implements IReleaseData.CustomProperties
        Get
            Return m_setup.CustomProperties
        End Get
    End Property

    Public ReadOnly Property Values As IEnumerable(Of Value) Implements IReleaseData.Values
        Get
            Return m_values.AsReadOnly()
        End Get
    End Property

    Public ReadOnly Property ImageFiles As ImageFiles Implements IReleaseData.ImageFiles
    Public ReadOnly Property UniqueDocumentID As Integer Implements IReleaseData.UniqueDocumentID
    ''' <summary>Nonzero names the copied files after their originals; this host keeps 0.</summary>
    Public ReadOnly Property UseOriginalFileNames As Integer Implements IReleaseData.UseOriginalFileNames
    ''' <summary>What the script sent with SendMessage, for the host to show.</summary>
    Public ReadOnly Property Messages As New List(Of String)

    Public Sub SendMessage(text As String) Implements IReleaseData.SendMessage
        Messages.Add(text)
    End Sub

    Public Sub CopyPDFFileToPath(folder As String) Implements IReleaseData.CopyPDFFileToPath
        If m_pdf Is Nothing Then Return
        Directory.CreateDirectory(folder)
        File.Copy(m_pdf, Path.Combine(folder, UniqueDocumentID.ToString("X8") & ".pdf"), True)
    End Sub

End Class

''' <summary>One entry of a document: a page, or an electronic file when NonImageFileExtension is set.</summary>
Public Class ImageFile
    Friend Sub New(sourcePath As String, nonImageFileExtension As String)
        Me.SourcePath = sourcePath
        Me.NonImageFileExtension = nonImageFileExtension
        RawOriginalFileName = Path.GetFileNameWithoutExtension(sourcePath)
    End Sub
    Friend ReadOnly Property SourcePath As String
    ''' <summary>Extension (without dot) of an electronic file; empty for a page.</summary>
    Public ReadOnly Property NonImageFileExtension As String
    ''' <summary>The original file name without extension.</summary>
    Public ReadOnly Property RawOriginalFileName As String
End Class

''' <summary>The entries of a document, 1-based.</summary>
Public Class ImageFiles
    Private ReadOnly m_owner As ReleaseData
    Private ReadOnly m_files As List(Of ImageFile)

    Friend Sub New(owner As ReleaseData, files As IEnumerable(Of ImageFile))
        m_owner = owner
        m_files = files.ToList()
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_files.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(index As Integer) As ImageFile
        Get
            Return m_files(index - 1)
        End Get
    End Property

    ''' <summary>Where the last Copy put the pages (folder\Images); empty before.</summary>
    Public ReadOnly Property ReleasedDirectory As String = ""
    ''' <summary>Where the last Copy put the electronic files (folder\NonImageFiles); empty before.</summary>
    Public ReadOnly Property NonImageFilesReleasedDirectory As String = ""

    ''' <summary>
    ''' Copies entry n as Hex(n) (or its RawOriginalFileName when UseOriginalFileNames is nonzero):
    ''' pages into ReleasedDirectory with the extension of imageType (see ImageTypeExtension),
    ''' electronic files into NonImageFilesReleasedDirectory with their own extension.
    ''' The page files are copied as they are; there is no image conversion.
    ''' </summary>
    Public Sub Copy(folder As String, Optional imageType As Integer = 0)
        _ReleasedDirectory = Path.Combine(folder, "Images")
        _NonImageFilesReleasedDirectory = Path.Combine(folder, "NonImageFiles")
        Directory.CreateDirectory(ReleasedDirectory)
        Directory.CreateDirectory(NonImageFilesReleasedDirectory)
        For n As Integer = 1 To Count
            Dim f As ImageFile = Item(n)
            Dim baseName As String = If(m_owner.UseOriginalFileNames <> 0, f.RawOriginalFileName, Hex(n))
            If f.NonImageFileExtension = "" Then
                File.Copy(f.SourcePath, Path.Combine(ReleasedDirectory, baseName & "." & ImageTypeExtension(imageType)), True)
            Else
                File.Copy(f.SourcePath, Path.Combine(NonImageFilesReleasedDirectory, baseName & "." & f.NonImageFileExtension), True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' File extension of a host image type: 100 PCX ("pcx"), 101 JPEG ("jpg"), 102 PDF ("pdf"),
    ''' any other value (0 and 1-99 are the TIFF types) "tif".
    ''' </summary>
    Public Shared Function ImageTypeExtension(imageType As Integer) As String
        Select Case imageType
            Case 100 : Return "pcx"
            Case 101 : Return "jpg"
            Case 102 : Return "pdf"
            Case Else : Return "tif"
        End Select
    End Function
End Class
