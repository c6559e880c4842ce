' Wraps a SetupForm as a singleton and exposes its controls as typed properties and methods, so
' callers read and write setup values without touching the controls directly. GetInstance with
' arguments must run first: the constructor binds the document link grid to the setup data and
' stores both. Until then, or after ClearInstance, the parameterless GetInstance returns Nothing.
' Some setters also adjust dependent controls, such as the folder-name controls that follow the
' release-to-folder box. Before saving, CheckForUnusedIndexFields and CheckForUnusedBatchFields
' scan the folder-name text and every link row for {@name} and {$name} tokens, then ask the user
' to confirm when some defined fields appear in none of them.
Imports Galtarix.ImageServices.ConnectorInterface
Imports System.ComponentModel
Imports Galtarix.TAPCommon.TAPLib
Imports System.Text.RegularExpressions
Imports Galtarix.TAPCommon.TAPControls

Public Class BackendForm

    Private m_oSetupForm As SetupForm

    ''' <summary>
    ''' Protected, so instances come only through GetInstance. The link grid is initialised with the
    ''' setup data before that data is stored here for the unused-field checks.
    ''' </summary>
    Protected Sub New(ByRef setupForm As SetupForm, ByVal _setupData As IReleaseSetupDataNet)
        m_oSetupForm = setupForm
        m_oSetupForm.tplDocument.Init(_setupData)
        m_oSetupData = _setupData
    End Sub

    Public ReadOnly Property SetupForm() As SetupForm
        Get
            Return m_oSetupForm
        End Get
    End Property

#Region "Singleton pattern Code"

    ''' <summary>
    ''' Shared for the whole process and bound to whichever form was passed first. A later
    ''' GetInstance call with a different form still returns this instance, tied to the old form,
    ''' until ClearInstance resets it.
    ''' </summary>
    Private Shared m_oThisInstance As BackendForm
    Dim m_oSetupData As IReleaseSetupDataNet

    Public Shared Function GetInstance() As BackendForm
        Return m_oThisInstance
    End Function

    ''' <summary>
    ''' Creates the instance only when none exists. Otherwise both arguments are ignored and the
    ''' existing instance is returned.
    ''' </summary>
    Public Shared Function GetInstance(ByRef setupForm As SetupForm, ByVal _setupData As IReleaseSetupDataNet) As BackendForm
        If (m_oThisInstance Is Nothing) Then
            m_oThisInstance = New BackendForm(setupForm, _setupData)
        End If
        Return m_oThisInstance
    End Function

    Public Shared Sub ClearInstance()
        m_oThisInstance = Nothing
    End Sub

#End Region

#Region "Property"

    Public Property Domain() As String
        Get
            Return m_oSetupForm.gbLibrary.Text
        End Get
        Set(ByVal value As String)
            m_oSetupForm.gbLibrary.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads only the checkbox, while the setter also enables or disables the
    ''' folder-name label and box so they stay in step with it.
    ''' </summary>
    Public Property IsReleaseToFolder() As Boolean
        Get
            Return m_oSetupForm.chkReleaseToFolder.Checked
        End Get
        Set(ByVal value As Boolean)
            m_oSetupForm.chkReleaseToFolder.Checked = value
            m_oSetupForm.lblFolderName.Enabled = value
            m_oSetupForm.kvbFolderName.Enabled = value
        End Set
    End Property

    Public Property FolderName() As String
        Get
            Return m_oSetupForm.kvbFolderName.Source.Text
        End Get
        Set(ByVal value As String)
            m_oSetupForm.kvbFolderName.Source.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Casts the combo's selected item and yields Nothing when no item is selected.
    ''' </summary>
    Public ReadOnly Property DocumentClass() As Connector.BackendObjectClass
        Get
            Return CType(m_oSetupForm.cboDocumentClass.SelectedItem, Galtarix.ImageServices.Connector.BackendObjectClass)
        End Get
    End Property

    Public Property DocumentClassName() As String
        Get
            Return m_oSetupForm.cboDocumentClass.Text
        End Get
        Set(ByVal value As String)
            m_oSetupForm.cboDocumentClass.Text = value
        End Set
    End Property

    Public ReadOnly Property DocumentLinkRows() As List(Of TAPLinksRow)
        Get
            Return m_oSetupForm.tplDocument.Rows
        End Get
    End Property

    ''' <summary>
    ''' Selects whichever item's bound value equals the given id, rather than matching on the
    ''' displayed name as DocumentClassName does.
    ''' </summary>
    Public WriteOnly Property DocumentClassId() As String
        Set(ByVal value As String)
            m_oSetupForm.cboDocumentClass.SelectedValue = value
        End Set
    End Property

    ''' <summary>
    ''' Index 0 needs at least one bound class; on an empty list, setting it throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub ResetDocumentClass()
        m_oSetupForm.cboDocumentClass.SelectedIndex = 0
    End Sub

    Public Sub UpdateDocumentClassSource(ByVal backendObjectClass As List(Of IBackendObjectClass))
        ' The old list is detached first. The query then only sorts by Name, and ToList
        ' materialises it so the binding source gets a concrete list rather than a deferred query.
        m_oSetupForm.DocumentClassBindingSource.DataSource = Nothing
        Dim bindingSource = From documentclass In backendObjectClass.OrderBy(Function(b) b.Name)
        m_oSetupForm.DocumentClassBindingSource.DataSource = bindingSource.ToList()
    End Sub

    Public Sub RemoveAllDocumentTapLink()
        Call m_oSetupForm.tplDocument.RemoveAllRows()
    End Sub

    ''' <summary>
    ''' The row starts with empty source text, so OkToRemoveLinks does not count it as filled in.
    ''' </summary>
    Public Sub AddEmptyDocumentLinkRow(ByVal destination As Destination)
        Call m_oSetupForm.tplDocument.AddRow(destination, String.Empty)
    End Sub

#End Region

    ''' <summary>
    ''' Returns True without prompting when no rows exist or every row's source text is empty.
    ''' Otherwise it returns the user's Yes/No answer to the change-class warning.
    ''' </summary>
    Public Function OkToRemoveLinks() As Boolean
        Dim hasItems As Boolean = m_oSetupForm.tplDocument.Rows.Any(Function(row) Not String.IsNullOrEmpty(row.Source.Text))

        If (hasItems) Then
            Return ShowWarning(My.Resources.ChangeDocumentClass)
        End If

        Return True
    End Function

    Public ReadOnly Property ImageType() As ImageTypeDef
        Get
            Return CType(m_oSetupForm.cboImageSetting.SelectedItem, ImageTypeDef)
        End Get
    End Property

    ''' <summary>
    ''' Compares typeName with each item's ACValue string and selects by the item's stored Index,
    ''' which equals its combo position because InitImageTypeCombobox assigns it at insertion. A
    ''' name that matches nothing falls back to the first entry.
    ''' </summary>
    Public Sub SetImageType(ByVal typeName As String)
        Dim result = False
        For Each imagetypeDef As ImageTypeDef In m_oSetupForm.cboImageSetting.Items
            If imagetypeDef.ACValue.ToString() = typeName Then
                m_oSetupForm.cboImageSetting.SelectedIndex = imagetypeDef.Index
                result = True
                Exit For
            End If
        Next

        If (Not result) Then
            m_oSetupForm.cboImageSetting.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Each entry receives Items.Count before it is added, so the 13 entries get indexes 0 to 12
    ''' matching their positions. SetImageType depends on this, so new entries must be appended the
    ''' same way, never inserted midway.
    ''' </summary>
    Public Sub InitImageTypeCombobox()
        m_oSetupForm.cboImageSetting.Items.Clear()

        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.MultipageTiffG4, AC_IMAGE_TYPE.AC_IMAGE_TIF_G4, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.MultipageTiffG3, AC_IMAGE_TYPE.AC_IMAGE_TIF_G3, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.MultipageTiffG32D, AC_IMAGE_TYPE.AC_IMAGE_TIF_G3_2D, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.MultipageTiffUncompressed, AC_IMAGE_TYPE.AC_IMAGE_TIF_UNCOMPRESSED, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.MultipageTiffJPEG, AC_IMAGE_TYPE.AC_IMAGE_TIF_JPEG, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.TiffG4, AC_IMAGE_TYPE.AC_IMAGE_SINGLE_TIF_G4, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.TiffG3, AC_IMAGE_TYPE.AC_IMAGE_SINGLE_TIF_G3, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.TiffUncompressed, AC_IMAGE_TYPE.AC_IMAGE_SINGLE_TIF_UNCOMPRESSED, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.TiffG32D, AC_IMAGE_TYPE.AC_IMAGE_SINGLE_TIF_G3_2D, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.TiffJPEGCompression, AC_IMAGE_TYPE.AC_IMAGE_SINGLE_TIF_JPEG, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.PCXPackBytes, AC_IMAGE_TYPE.AC_IMAGE_PCX, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.JPGJPEGCompression, AC_IMAGE_TYPE.AC_IMAGE_JPEG, m_oSetupForm.cboImageSetting.Items.Count))
        m_oSetupForm.cboImageSetting.Items.Add(New ImageTypeDef(My.Resources.GaltarixPDF, AC_IMAGE_TYPE.TYPE_GALTARIX_PDF, m_oSetupForm.cboImageSetting.Items.Count))

        ' Defaults to the first entry, the multipage G4 TIFF, so ImageType never starts out as
        ' Nothing.
        m_oSetupForm.cboImageSetting.SelectedIndex = 0
    End Sub

    Public Property WorkingFolder() As String
        Get
            Return m_oSetupForm.txtWorkingFolder.Text
        End Get
        Set(ByVal value As String)
            m_oSetupForm.txtWorkingFolder.Text = value
        End Set
    End Property

    Public Property IsSkipFirstPage() As Boolean
        Get
            Return m_oSetupForm.chkSkipFirstPage.Checked
        End Get
        Set(ByVal value As Boolean)
            m_oSetupForm.chkSkipFirstPage.Checked = value
        End Set
    End Property

    Public Sub EnableApplyButton()
        Call m_oSetupForm.EnableApplyButton()
    End Sub

    ''' <summary>
    ''' The pattern captures {@...} tokens that contain no braces. The folder-name text counts only
    ''' while release to folder is checked. Match values keep their braces, which is why the field
    ''' names are wrapped the same way before comparison.
    ''' </summary>
    Public Function CheckForUnusedIndexFields() As Boolean
        Dim usedIndexFields = (From row In New List(Of String) From {m_oSetupForm.kvbFolderName.Source.Text}
                               Let t = Regex.Matches(row, "{@([^{}]+)}", RegexOptions.IgnoreCase)
                               Where IsReleaseToFolder AndAlso t.Count > 0
                               Select t) _
            .Union(From row In DocumentLinkRows
                   Let t = Regex.Matches(row.Source.Text, "{@([^{}]+)}", RegexOptions.IgnoreCase)
                   Where t.Count > 0
                   Select t)

        Dim strIndexFields As List(Of String) = New List(Of String)

        For Each match In usedIndexFields
            strIndexFields.AddRange(From cmatch As Match In match Select cmatch.Value)
        Next

        Dim moreItems As Boolean = False
        ' The check is case-sensitive, so {@invoice} does not count as a use of a field named
        ' Invoice. The query is deferred and runs again on Count, Take and Aggregate.
        Dim indexFields = From field In m_oSetupData.IndexFields Let strIndexField As String = "{@" + field.Name + "}" Where Not strIndexFields.Contains(strIndexField) Select field.Name

        ' Caps the listed names at ten. For example, with 14 unused fields the first 10 are shown,
        ' followed by the AndMore line.
        If indexFields.Count > 10 Then
            indexFields = indexFields.Take(10)
            moreItems = True
        End If

        ' Puts each name on its own tab-indented line. An empty result means every field is used,
        ' so the method returns True without asking.
        Dim message As String = indexFields.Aggregate(String.Empty, Function(current, s) current & vbTab & s & vbCrLf)

        If (Not String.IsNullOrEmpty(message)) Then
            ' True means the user chose OK and the settings may be saved; Cancel returns False.
            Return ShowQuestion(My.Resources.ResMsgIndexFieldNotBeingUsed & vbCrLf & message & IIf(moreItems, vbTab & My.Resources.AndMore & vbCrLf, String.Empty) & My.Resources.ResMsgAskSaveSetting)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Mirrors CheckForUnusedIndexFields for {$name} tokens; the dollar sign is escaped because it
    ''' is an end anchor in a regex.
    ''' </summary>
    Public Function CheckForUnusedBatchFields() As Boolean
        Dim usedBatchFields = (From row In New List(Of String) From {m_oSetupForm.kvbFolderName.Source.Text}
                               Let t = Regex.Matches(row, "{\$([^{}]+)}", RegexOptions.IgnoreCase)
                               Where IsReleaseToFolder AndAlso t.Count > 0
                               Select t) _
            .Union(From row In DocumentLinkRows
                   Let t = Regex.Matches(row.Source.Text, "{\$([^{}]+)}", RegexOptions.IgnoreCase)
                   Where t.Count > 0
                   Select t)

        Dim strBatchFields As List(Of String) = New List(Of String)

        For Each match In usedBatchFields
            strBatchFields.AddRange(From cmatch As Match In match Select cmatch.Value)
        Next

        Dim moreItems As Boolean = False
        ' Batch fields come through a cast to ReleaseSetupDataAdapter, which throws
        ' InvalidCastException if the setup data is another implementation.
        Dim batchFields = From field In CType(m_oSetupData, ReleaseSetupDataAdapter).IReleaseSetupData.BatchFields Let strBatchField = "{$" & field.Name & "}" Where Not strBatchFields.Contains(strBatchField) Select field.Name

        If batchFields.Count > 10 Then
            batchFields = batchFields.Take(10)
            moreItems = True
        End If

        ' Builds the same tab-indented list as the index-field check, and an empty list again
        ' skips the prompt.
        Dim message As String = batchFields.Aggregate(String.Empty, Function(current, s) current + (vbTab + s + vbCrLf))

        If (Not String.IsNullOrEmpty(message)) Then
            Return ShowQuestion(My.Resources.ResMsgBatchFieldNotBeingUsed & vbCrLf & message & IIf(moreItems, vbTab & My.Resources.AndMore & vbCrLf, String.Empty) & My.Resources.ResMsgAskSaveSetting)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Uses the release script name as the caption, like the other two dialogs, and returns the raw
    ''' DialogResult instead of a Boolean.
    ''' </summary>
    Public Function ShowError(ByVal message As String) As System.Windows.Forms.DialogResult
        Return MessageBox.Show(message, My.Resources.ReleaseScriptName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Function

    ''' <summary>
    ''' Maps Yes to True and No to False.
    ''' </summary>
    Public Function ShowWarning(ByVal message As String) As Boolean
        Return MessageBox.Show(message, My.Resources.ReleaseScriptName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes
    End Function

    ''' <summary>
    ''' Maps OK to True and Cancel to False.
    ''' </summary>
    Public Function ShowQuestion(ByVal message As String) As Boolean
        Return MessageBox.Show(message, My.Resources.ReleaseScriptName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.OK
    End Function

End Class
