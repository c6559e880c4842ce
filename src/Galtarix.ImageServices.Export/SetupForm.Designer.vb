<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupForm
    Inherits Galtarix.ImageServices.Export.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim nameLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupForm))
        Me.imageTab = New System.Windows.Forms.TabPage
        Me.cboImageSetting = New System.Windows.Forms.ComboBox
        Me.releaseImageAsLabel = New System.Windows.Forms.Label
        Me.txtConnectorName = New System.Windows.Forms.TextBox
        Me.bindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.contentTypeLabel = New System.Windows.Forms.Label
        Me.generalTab = New System.Windows.Forms.TabPage
        Me.browseWorkingFolderButton = New System.Windows.Forms.Button
        Me.txtWorkingFolder = New System.Windows.Forms.TextBox
        Me.workingFolderLabel = New System.Windows.Forms.Label
        Me.chkSkipFirstPage = New System.Windows.Forms.CheckBox
        Me.tplDocument = New Galtarix.TAPCommon.TAPControls.TAPLinks
        Me.cboDocumentClass = New System.Windows.Forms.ComboBox
        Me.DocumentClassBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.documentTab = New System.Windows.Forms.TabPage
        Me.lblAsterisk = New System.Windows.Forms.Label
        Me.gbDocumentAttributes = New System.Windows.Forms.GroupBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.SetupTabControl = New System.Windows.Forms.TabControl
        Me.tabStorageSettings = New System.Windows.Forms.TabPage
        Me.gbLibrary = New System.Windows.Forms.GroupBox
        Me.kvbFolderName = New KCValueBox
        Me.lblFolderName = New System.Windows.Forms.Label
        Me.chkReleaseToFolder = New System.Windows.Forms.CheckBox
        nameLabel = New System.Windows.Forms.Label
        Me.imageTab.SuspendLayout()
        CType(Me.bindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.generalTab.SuspendLayout()
        CType(Me.DocumentClassBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.documentTab.SuspendLayout()
        Me.gbDocumentAttributes.SuspendLayout()
        Me.SetupTabControl.SuspendLayout()
        Me.tabStorageSettings.SuspendLayout()
        Me.gbLibrary.SuspendLayout()
        Me.SuspendLayout()
        '
        'nameLabel
        '
        resources.ApplyResources(nameLabel, "nameLabel")
        nameLabel.Name = "nameLabel"
        '
        'imageTab
        '
        Me.imageTab.Controls.Add(Me.cboImageSetting)
        Me.imageTab.Controls.Add(Me.releaseImageAsLabel)
        resources.ApplyResources(Me.imageTab, "imageTab")
        Me.imageTab.Name = "imageTab"
        Me.imageTab.UseVisualStyleBackColor = True
        '
        'cboImageSetting
        '
        Me.cboImageSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImageSetting.FormattingEnabled = True
        resources.ApplyResources(Me.cboImageSetting, "cboImageSetting")
        Me.cboImageSetting.Name = "cboImageSetting"
        '
        'releaseImageAsLabel
        '
        resources.ApplyResources(Me.releaseImageAsLabel, "releaseImageAsLabel")
        Me.releaseImageAsLabel.Name = "releaseImageAsLabel"
        '
        'txtConnectorName
        '
        resources.ApplyResources(Me.txtConnectorName, "txtConnectorName")
        Me.txtConnectorName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bindingSource, "Name", True))
        Me.txtConnectorName.Name = "txtConnectorName"
        '
        'bindingSource
        '
        Me.bindingSource.DataSource = GetType(Galtarix.TAPCommon.TAPLib.IReleaseSetupDataNet)
        '
        'contentTypeLabel
        '
        resources.ApplyResources(Me.contentTypeLabel, "contentTypeLabel")
        Me.contentTypeLabel.Name = "contentTypeLabel"
        '
        'generalTab
        '
        Me.generalTab.Controls.Add(Me.browseWorkingFolderButton)
        Me.generalTab.Controls.Add(Me.txtWorkingFolder)
        Me.generalTab.Controls.Add(Me.workingFolderLabel)
        Me.generalTab.Controls.Add(Me.chkSkipFirstPage)
        resources.ApplyResources(Me.generalTab, "generalTab")
        Me.generalTab.Name = "generalTab"
        Me.generalTab.UseVisualStyleBackColor = True
        '
        'browseWorkingFolderButton
        '
        resources.ApplyResources(Me.browseWorkingFolderButton, "browseWorkingFolderButton")
        Me.browseWorkingFolderButton.Name = "browseWorkingFolderButton"
        Me.browseWorkingFolderButton.UseVisualStyleBackColor = True
        '
        'txtWorkingFolder
        '
        resources.ApplyResources(Me.txtWorkingFolder, "txtWorkingFolder")
        Me.txtWorkingFolder.Name = "txtWorkingFolder"
        '
        'workingFolderLabel
        '
        resources.ApplyResources(Me.workingFolderLabel, "workingFolderLabel")
        Me.workingFolderLabel.Name = "workingFolderLabel"
        '
        'chkSkipFirstPage
        '
        resources.ApplyResources(Me.chkSkipFirstPage, "chkSkipFirstPage")
        Me.chkSkipFirstPage.Name = "chkSkipFirstPage"
        Me.chkSkipFirstPage.UseVisualStyleBackColor = True
        '
        'tplDocument
        '
        resources.ApplyResources(Me.tplDocument, "tplDocument")
        Me.tplDocument.CustomMenuCaption = "Custom Constants"
        Me.tplDocument.CustomMenuItems = Nothing
        Me.tplDocument.DestinationHeadingText = "Document Properties"
        Me.tplDocument.MaxEditTextLength = 254
        Me.tplDocument.Name = "tplDocument"
        Me.tplDocument.RequiredAttributePrefix = "*"
        Me.tplDocument.SourceHeadingText = "Galtarix Mappings"
        Me.tplDocument.TabStop = False
        '
        'cboDocumentClass
        '
        Me.cboDocumentClass.DataSource = Me.DocumentClassBindingSource
        Me.cboDocumentClass.DisplayMember = "Name"
        Me.cboDocumentClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDocumentClass.FormattingEnabled = True
        resources.ApplyResources(Me.cboDocumentClass, "cboDocumentClass")
        Me.cboDocumentClass.Name = "cboDocumentClass"
        Me.cboDocumentClass.ValueMember = "Name"
        '
        'DocumentClassBindingSource
        '
        Me.DocumentClassBindingSource.DataSource = GetType(Galtarix.ImageServices.Connector.BackendObjectClass)
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'documentTab
        '
        Me.documentTab.Controls.Add(Me.lblAsterisk)
        Me.documentTab.Controls.Add(Me.gbDocumentAttributes)
        Me.documentTab.Controls.Add(Me.cboDocumentClass)
        Me.documentTab.Controls.Add(Me.contentTypeLabel)
        resources.ApplyResources(Me.documentTab, "documentTab")
        Me.documentTab.Name = "documentTab"
        Me.documentTab.UseVisualStyleBackColor = True
        '
        'lblAsterisk
        '
        Me.lblAsterisk.BackColor = System.Drawing.Color.Transparent
        Me.lblAsterisk.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.lblAsterisk, "lblAsterisk")
        Me.lblAsterisk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAsterisk.Name = "lblAsterisk"
        '
        'gbDocumentAttributes
        '
        Me.gbDocumentAttributes.Controls.Add(Me.tplDocument)
        resources.ApplyResources(Me.gbDocumentAttributes, "gbDocumentAttributes")
        Me.gbDocumentAttributes.Name = "gbDocumentAttributes"
        Me.gbDocumentAttributes.TabStop = False
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        resources.ApplyResources(Me.btnApply, "btnApply")
        Me.btnApply.Name = "btnApply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'SetupTabControl
        '
        Me.SetupTabControl.Controls.Add(Me.tabStorageSettings)
        Me.SetupTabControl.Controls.Add(Me.documentTab)
        Me.SetupTabControl.Controls.Add(Me.imageTab)
        Me.SetupTabControl.Controls.Add(Me.generalTab)
        resources.ApplyResources(Me.SetupTabControl, "SetupTabControl")
        Me.SetupTabControl.Name = "SetupTabControl"
        Me.SetupTabControl.SelectedIndex = 0
        '
        'tabStorageSettings
        '
        Me.tabStorageSettings.Controls.Add(Me.gbLibrary)
        resources.ApplyResources(Me.tabStorageSettings, "tabStorageSettings")
        Me.tabStorageSettings.Name = "tabStorageSettings"
        Me.tabStorageSettings.UseVisualStyleBackColor = True
        '
        'gbLibrary
        '
        Me.gbLibrary.Controls.Add(Me.kvbFolderName)
        Me.gbLibrary.Controls.Add(Me.lblFolderName)
        Me.gbLibrary.Controls.Add(Me.chkReleaseToFolder)
        resources.ApplyResources(Me.gbLibrary, "gbLibrary")
        Me.gbLibrary.Name = "gbLibrary"
        Me.gbLibrary.TabStop = False
        '
        'kvbFolderName
        '
        resources.ApplyResources(Me.kvbFolderName, "kvbFolderName")
        Me.kvbFolderName.Name = "kvbFolderName"
        '
        'lblFolderName
        '
        resources.ApplyResources(Me.lblFolderName, "lblFolderName")
        Me.lblFolderName.Name = "lblFolderName"
        '
        'chkReleaseToFolder
        '
        resources.ApplyResources(Me.chkReleaseToFolder, "chkReleaseToFolder")
        Me.chkReleaseToFolder.Name = "chkReleaseToFolder"
        Me.chkReleaseToFolder.UseVisualStyleBackColor = True
        '
        'SetupForm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.txtConnectorName)
        Me.Controls.Add(nameLabel)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.SetupTabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.imageTab.ResumeLayout(False)
        Me.imageTab.PerformLayout()
        CType(Me.bindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.generalTab.ResumeLayout(False)
        Me.generalTab.PerformLayout()
        CType(Me.DocumentClassBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.documentTab.ResumeLayout(False)
        Me.documentTab.PerformLayout()
        Me.gbDocumentAttributes.ResumeLayout(False)
        Me.gbDocumentAttributes.PerformLayout()
        Me.SetupTabControl.ResumeLayout(False)
        Me.tabStorageSettings.ResumeLayout(False)
        Me.gbLibrary.ResumeLayout(False)
        Me.gbLibrary.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents imageTab As System.Windows.Forms.TabPage
    Friend WithEvents cboImageSetting As System.Windows.Forms.ComboBox
    Friend WithEvents releaseImageAsLabel As System.Windows.Forms.Label
    Friend WithEvents txtConnectorName As System.Windows.Forms.TextBox
    Friend WithEvents contentTypeLabel As System.Windows.Forms.Label
    Friend WithEvents generalTab As System.Windows.Forms.TabPage
    Friend WithEvents browseWorkingFolderButton As System.Windows.Forms.Button
    Friend WithEvents txtWorkingFolder As System.Windows.Forms.TextBox
    Friend WithEvents workingFolderLabel As System.Windows.Forms.Label
    Friend WithEvents chkSkipFirstPage As System.Windows.Forms.CheckBox
    Friend WithEvents tplDocument As Galtarix.TAPCommon.TAPControls.TAPLinks
    Friend WithEvents cboDocumentClass As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents documentTab As System.Windows.Forms.TabPage
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents SetupTabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabStorageSettings As System.Windows.Forms.TabPage
    Friend WithEvents DocumentClassBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents bindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gbLibrary As System.Windows.Forms.GroupBox
    Friend WithEvents lblFolderName As System.Windows.Forms.Label
    Friend WithEvents chkReleaseToFolder As System.Windows.Forms.CheckBox
    Friend WithEvents gbDocumentAttributes As System.Windows.Forms.GroupBox
    Friend WithEvents kvbFolderName As KCValueBox
    Public WithEvents lblAsterisk As System.Windows.Forms.Label
End Class
