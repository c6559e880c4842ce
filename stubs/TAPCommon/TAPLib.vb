' Stand-in for the helper library's TAPLib utilities: custom property access, image types,
' working folders, the help folder, and the exception base class used by export scripts.

Namespace TAPLib

    Public NotInheritable Class CustomPropsUtil
        Private Sub New()
        End Sub

        ''' <summary>The value saved under key, or empty text when there is none.</summary>
        Public Shared Function ReadCustomProperty(properties As CustomPropertiesAdapter, key As String) As String
            Dim p As CustomProperty = properties.Properties(key)
            Return If(p?.Value, "")
        End Function

        ''' <summary>Adds the key, or replaces its value.</summary>
        Public Shared Sub WriteCustomProperty(properties As CustomPropertiesAdapter, key As String, value As String)
            Dim p As CustomProperty = properties.Properties(key)
            If p Is Nothing Then properties.Add(key, value) Else p.Value = value
        End Sub

        Public Shared Sub DeleteCustomProperty(properties As CustomPropertiesAdapter, key As String)
            properties.Properties.Remove(key)
        End Sub
    End Class

    ''' <summary>
    ''' Image types offered to the user. The values are the host's image type codes
    ''' (ReleaseLib ImageFiles.ImageTypeExtension): 1-5 multipage TIFF, 11-15 single-page TIFF,
    ''' 100 PCX, 101 JPEG, 102 PDF.
    ''' </summary>
    Public Enum AC_IMAGE_TYPE
        AC_IMAGE_TIF_G4 = 1
        AC_IMAGE_TIF_G3 = 2
        AC_IMAGE_TIF_G3_2D = 3
        AC_IMAGE_TIF_UNCOMPRESSED = 4
        AC_IMAGE_TIF_JPEG = 5
        AC_IMAGE_SINGLE_TIF_G4 = 11
        AC_IMAGE_SINGLE_TIF_G3 = 12
        AC_IMAGE_SINGLE_TIF_G3_2D = 13
        AC_IMAGE_SINGLE_TIF_UNCOMPRESSED = 14
        AC_IMAGE_SINGLE_TIF_JPEG = 15
        AC_IMAGE_PCX = 100
        AC_IMAGE_JPEG = 101
        TYPE_GALTARIX_PDF = 102
    End Enum

    Public NotInheritable Class TAPConstants
        Private Sub New()
        End Sub

        ''' <summary>How a document's pages are stored: one file per page, one multipage file, or a PDF.</summary>
        Public Enum DocumentStructure
            TIFF_PER_DOC
            TIFF_MULTIFILE
            TIFF_PDF
        End Enum
    End Class

    ''' <summary>An image type entry of a combo box: shows its text.</summary>
    Public Class ImageTypeDef
        Private ReadOnly m_text As String

        Public Sub New(text As String, type As AC_IMAGE_TYPE, index As Integer)
            m_text = text : ACValue = type : Me.Index = index
        End Sub

        Public ReadOnly Property ACValue As AC_IMAGE_TYPE
        Public ReadOnly Property Index As Integer

        Public Overrides Function ToString() As String
            Return m_text
        End Function
    End Class

    Public NotInheritable Class GeneralUtil
        Private Sub New()
        End Sub

        ''' <summary>Creates a new, uniquely named folder under parentFolder and returns its path.</summary>
        Public Shared Function TAPCreateUniqueSubDir(parentFolder As String) As String
            Dim folder As String = Path.Combine(parentFolder, "TAP" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(folder)
            Return folder
        End Function

        Public Shared Function GetDocumentType(imageType As AC_IMAGE_TYPE) As TAPConstants.DocumentStructure
            Select Case imageType
                Case AC_IMAGE_TYPE.TYPE_GALTARIX_PDF
                    Return TAPConstants.DocumentStructure.TIFF_PDF
                Case AC_IMAGE_TYPE.AC_IMAGE_TIF_G4 To AC_IMAGE_TYPE.AC_IMAGE_TIF_JPEG
                    Return TAPConstants.DocumentStructure.TIFF_MULTIFILE
                Case Else
                    Return TAPConstants.DocumentStructure.TIFF_PER_DOC
            End Select
        End Function

        ''' <summary>"tif", "pcx", "jpg" or "pdf".</summary>
        Public Shared Function GetImageExtension(imageType As AC_IMAGE_TYPE) As String
            Return ImageFiles.ImageTypeExtension(imageType)
        End Function

        ''' <summary>The folder of this library + "\" + subFolder (e.g. "Help\").</summary>
        Public Shared Function GetHelpFilePath(subFolder As String) As String
            Return Path.GetDirectoryName(GetType(GeneralUtil).Assembly.Location) & "\" & subFolder
        End Function
    End Class

    ''' <summary>Base of the export scripts' exceptions: a message plus the name and ID of the item at fault.</summary>
    <Serializable>
    Public Class TAPLibException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, offendingItemName As String, offendingItemID As String)
            Me.New(message, Nothing, offendingItemName, offendingItemID)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub

        Public Sub New(message As String, innerException As Exception, offendingItemName As String, offendingItemID As String)
            MyBase.New(message, innerException)
            Me.OffendingItemName = offendingItemName
            Me.OffendingItemID = offendingItemID
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
            OffendingItemName = info.GetString(NameOf(OffendingItemName))
            OffendingItemID = info.GetString(NameOf(OffendingItemID))
        End Sub

        Public Overrides Sub GetObjectData(info As SerializationInfo, context As StreamingContext)
            MyBase.GetObjectData(info, context)
            info.AddValue(NameOf(OffendingItemName), OffendingItemName)
            info.AddValue(NameOf(OffendingItemID), OffendingItemID)
        End Sub

        Public ReadOnly Property OffendingItemName As String
        Public ReadOnly Property OffendingItemID As String

        ''' <summary>The message, the offending item (if any) and the inner exception's message (if any).</summary>
        Public ReadOnly Property Details As String
            Get
                Dim text As String = Message
                If Not String.IsNullOrEmpty(OffendingItemName) OrElse Not String.IsNullOrEmpty(OffendingItemID) Then
                    text &= String.Format(" (item '{0}', ID '{1}')", OffendingItemName, OffendingItemID)
                End If
                If InnerException IsNot Nothing Then text &= " " & InnerException.Message
                Return text
            End Get
        End Property
    End Class

    ''' <summary>A required destination has no source.</summary>
    <Serializable>
    Public Class RequiredAttributeMissingException
        Inherits TAPLibException

        Public Sub New(message As String, offendingItemName As String, offendingItemID As String)
            MyBase.New(message, offendingItemName, offendingItemID)
        End Sub

        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

End Namespace
