' Drives the document tab of the export setup: it lists the document classes the connector offers,
' builds one link row per attribute of the chosen class, and saves each row as a link whose
' destination is a DocumentDestination serialized to XML. LoadData calls Init, which fetches the
' classes and builds rows for the backend's current class; only when the saved class name is among
' them are the rows rebuilt and their sources restored from saved links. Save writes the class
' name and one numbered link per row, so LoadTAPLinksFields can restore the same order.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Linq
Imports Galtarix.TAPCommon.TAPControls
Imports Galtarix.TAPCommon.TAPLib
Imports Galtarix.ImageServices.Export.My.Resources
Imports Galtarix.ReleaseLib

Imports Galtarix.ImageServices.Connector
Imports Galtarix.ImageServices.ConnectorInterface

Public Class DocumentSetup
    Inherits TabSetup


    Private m_oDocumentClasses As List(Of IBackendObjectClass)
    ''' <summary>
    ''' Name of the class the link rows last came from; SetDocumentClass compares against it and
    ''' sets it back when existing links may not be removed.
    ''' </summary>
    Private m_strSelectedDocumentClass As String

    Public Sub New(ByVal releaseSetupDataNet As IReleaseSetupDataNet)
        MyBase.New(releaseSetupDataNet)
    End Sub


    Public Overrides Sub Init()
        UpdateDocumentClasses()
    End Sub

    Public Overrides Sub LoadData()
        'Initialize tabpage 
        Init()

        ' Nothing when Init has not filled the class list; then no saved class or links are
        ' loaded.
        If m_oDocumentClasses Is Nothing Then
            Return
        End If

        Dim strDocumentClass As String = CustomPropsUtil.ReadCustomProperty(m_oSetupData.CustomProperties, Constants.CP_DOC_OBJ_CLASS)
        Dim bDocumentClassIsValid As Boolean

        ' The saved name must match a class the connector returned; otherwise the rows stay as
        ' Init built them and saved sources are not restored.
        If (m_oDocumentClasses.Any(Function(o) o.Name = strDocumentClass)) Then 'does the setup class exist in QuavoZa? 
            bDocumentClassIsValid = True
        End If

        If bDocumentClassIsValid Then
            m_oBackend.DocumentClassId = strDocumentClass
            InitDocumentTAPLinks()
            LoadTAPLinksFields()
        End If
    End Sub

    Public Sub InitDocumentTAPLinks()

        Dim oClass As BackendObjectClass = m_oBackend.DocumentClass

        If Not oClass Is Nothing Then
            AddAttributesToTapLinks(oClass)
            ' Updated only when a class exists, so a backend without a class keeps the previous
            ' name.
            m_strSelectedDocumentClass = oClass.Name
        End If

    End Sub

    ''' <summary>
    ''' Called when the class selection changes: the same class does nothing, a refused link removal
    ''' sets the selection back to the previous class, and otherwise the rows are rebuilt and Apply
    ''' is enabled.
    ''' </summary>
    Public Sub SetDocumentClass()
        If (m_oBackend.DocumentClassName.Equals(m_strSelectedDocumentClass)) Then
            Exit Sub           'no sense setting the same value
        ElseIf (Not m_oBackend.OkToRemoveLinks()) Then
            m_oBackend.DocumentClassName = m_strSelectedDocumentClass
            Exit Sub
        End If

        'new class, init the tap list and update the fields on disk
        InitDocumentTAPLinks()
        m_oBackend.EnableApplyButton()

    End Sub

    Private Sub AddAttributesToTAPLinks(ByVal documentClass As BackendObjectClass)
        ' Each attribute becomes a destination whose ID and display name are both the attribute
        ' name, so saved links later match rows by name.
        Dim documentAttributes = _
            (From attribute In m_oConnector.GetDocumentPropertyClass(documentClass.Name)
            Select New QuavoZaDestination With _
            {.ID = attribute.Name, _
            .Type = attribute.TypeID, _
            .DisplayName = attribute.Name, _
            .Required = attribute.IsRequired}).AsEnumerable

        ' Existing rows are cleared first, so the grid holds only the new class's attributes.
        m_oBackend.RemoveAllDocumentTapLink()
        For Each documentAttribute As QuavoZaDestination In documentAttributes
            m_oBackend.AddEmptyDocumentLinkRow(documentAttribute)
        Next
    End Sub

    Private Sub LoadTAPLinksFields()

        ' Links that don't deserialize to a DocumentDestination are skipped; the rest are sorted
        ' by their saved Order, so links saved as 0, 1, 2 come back in that order.
        Dim linksKey = (From destination In
                                (From link In m_oSetupData.Links
                                   Let o = DestinationSerializer.Deserialize(link.Destination)
                                   Where TypeOf o Is DocumentDestination
                                   Select link, o, d = CType(o, DocumentDestination))
                            Order By destination.d.Order
                            Select Id = destination.d.Name, SymbolicName = destination.d.Name, destination.link.SourceType, destination.link.Source, destination.link.Destination)


        For Each row In linksKey

            Dim strDestinationKey As String = row.Id

            ' Matches by attribute name; a saved link whose attribute no longer exists in the
            ' class finds no row.
            Dim oRow = (From r In m_oBackend.DocumentLinkRows Where r.Destination.ID = strDestinationKey).FirstOrDefault()

            If Not oRow Is Nothing Then
                oRow.SourceText = row.Source
            Else
                ' Such a link is dropped from the setup data and the user is told; IsChanged lets
                ' that removal be saved.
                m_oSetupData.Links.Remove(row.Destination)
                m_oBackend.ShowError(String.Format(Resources.DocPropMissing, row.Id.ToString))

                'we want to save data to IRS so old reference is removed from IRS 
                'let’s make the save button enabled
                Me.IsChanged = True
            End If

        Next
    End Sub

    Public Overrides Sub VerifyData()
        For Each row In m_oBackend.DocumentLinkRows
            ' Stops at the first required row whose source is empty or only spaces; the exception
            ' carries that row's display name and ID.
            If row.Destination.Required And String.IsNullOrEmpty(row.Source.Text.Trim()) Then
                Throw New RequiredAttributeMissingException("Required attribute not supplied.", row.Destination.DisplayName, row.Destination.ID)
            End If
        Next

    End Sub

    Public Overrides Sub Save()


        ' Trimming first keeps surrounding spaces out of the stored source text.
        TrimPropertyFields()

        Dim documentClass As BackendObjectClass = m_oBackend.DocumentClass

        ' The class must be set here, since its Name is read; LoadData later looks this name up
        ' among the connector's classes.
        CustomPropsUtil.WriteCustomProperty(m_oSetupData.CustomProperties, Constants.CP_DOC_OBJ_CLASS, documentClass.Name)

        Dim serialized As String
        Dim quavoZaDest As QuavoZaDestination

        ' Zero-based position of each row, stored in Order for LoadTAPLinksFields to sort by.
        Dim order As Integer = 0
        For Each tapLineDocument As TAPLinksRow In m_oBackend.DocumentLinkRows

            quavoZaDest = DirectCast(tapLineDocument.Destination, QuavoZaDestination)

            Dim destination As New DocumentDestination() With {
                        .Name = quavoZaDest.DisplayName,
                        .Order = order
                    }
            order += 1

            ' Serialize the attribute
            serialized = DestinationSerializer.Serialize(destination)

            If serialized.Length > MAX_LINK_LENGTH Then
                ' Try to generate errors with a user-friendly name
                Dim length As Integer = MAX_LINK_LENGTH - (serialized.Length - destination.Name.Length)
                If length > 0 Then
                    Throw New ArgumentOutOfRangeException(String.Format(Resources.FieldTooLong, destination.Name, length))
                Else
                    Throw New ArgumentOutOfRangeException(String.Format(Resources.FieldTooLongCantFix, destination.Name))
                End If
            End If

            ' Add the serialized attributes
            m_oSetupData.Links.Add(tapLineDocument.Source.Text, KfxLinkSourceType.KFX_REL_INDEXFIELD, serialized)

        Next
    End Sub

    Private Sub TrimPropertyFields()
        For Each link As TAPLinksRow In m_oBackend.DocumentLinkRows
            link.SourceText = link.SourceText.Trim
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the class list shown to the user, keeps it for LoadData's check, then rebuilds the
    ''' rows for whichever class the backend now holds.
    ''' </summary>
    Public Sub UpdateDocumentClasses()
        Dim documentClasses As List(Of IBackendObjectClass) = m_oConnector.GetDocumentClasses(True) 'get only those classes the user can see, and set the class
        m_oBackend.UpdateDocumentClassSource(documentClasses) 'set up source and destination columns
        m_oDocumentClasses = documentClasses

        InitDocumentTAPLinks() 'initialize the TAPLinks based on the attribute type
    End Sub
End Class
