' Stand-in for the helper library's Windows Forms controls (TAPControls): a list of link rows
' (destination label + editable source box) and a single value box, both offering the batch
' class's index fields as {@Name} and batch fields as {$Name}.

Namespace TAPControls

    ''' <summary>Where a link goes: the destination of a TAPLinks row.</summary>
    Public Class Destination
        Public Property ID As String
        Public Property DisplayName As String
        Public Property Required As Boolean
    End Class

    Public Class TAPLinksRow
        Friend Sub New(destination As Destination, source As ComboBox)
            Me.Destination = destination : Me.Source = source
        End Sub

        Public ReadOnly Property Destination As Destination
        ''' <summary>The row's edit box.</summary>
        Public ReadOnly Property Source As ComboBox

        Public Property SourceText As String
            Get
                Return Source.Text
            End Get
            Set(value As String)
                Source.Text = value
            End Set
        End Property
    End Class

    Friend Module FieldChoiceList
        ''' <summary>{@Index} for each index field, then {$Batch} for each batch field of the setup data.</summary>
        Function Build(setupData As TAPLib.IReleaseSetupDataNet) As String()
            If setupData Is Nothing Then Return {}
            Dim choices As List(Of String) = setupData.IndexFields.Select(Function(f) "{@" & f.Name & "}").ToList()
            Dim host As IReleaseSetupData = TryCast(setupData, TAPLib.ReleaseSetupDataAdapter)?.IReleaseSetupData
            If host IsNot Nothing Then choices.AddRange(host.BatchFields.Select(Function(f) "{$" & f.Name & "}"))
            Return choices.ToArray()
        End Function

        ''' <summary>Makes the box offer these choices, keeping what it shows.</summary>
        Sub Fill(box As ComboBox, choices As IEnumerable(Of String))
            Dim text As String = box.Text
            box.Items.Clear()
            box.Items.AddRange(choices.Cast(Of Object)().ToArray())
            If box.Text <> text Then box.Text = text
        End Sub
    End Module

    ''' <summary>One row per destination: its name (prefixed when required) and an editable source box.</summary>
    Public Class TAPLinks
        Inherits UserControl

        Public Event RowTextChanged(row As TAPLinksRow)

        Private ReadOnly m_table As New TableLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .ColumnCount = 2}
        Private ReadOnly m_destinationHeading As New Label With {.AutoSize = True}
        Private ReadOnly m_sourceHeading As New Label With {.AutoSize = True}
        Private m_choices As String() = {}

        Public Sub New()
            AutoScroll = True
            m_table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 40))
            m_table.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 60))
            Controls.Add(m_table)
            RemoveAllRows()
        End Sub

        ''' <summary>The rows, in the order added.</summary>
        Public ReadOnly Property Rows As New List(Of TAPLinksRow)
        Public Property RequiredAttributePrefix As String = ""
        Public Property CustomMenuCaption As String = ""
        ''' <summary>Constants offered in every source box after the fields.</summary>
        Public Property CustomMenuItems As String()
        Public Property MaxEditTextLength As Integer = 254

        Public Property DestinationHeadingText As String
            Get
                Return m_destinationHeading.Text
            End Get
            Set(value As String)
                m_destinationHeading.Text = value
            End Set
        End Property

        Public Property SourceHeadingText As String
            Get
                Return m_sourceHeading.Text
            End Get
            Set(value As String)
                m_sourceHeading.Text = value
            End Set
        End Property

        Private ReadOnly Property Choices As IEnumerable(Of String)
            Get
                Return m_choices.Concat(If(CustomMenuItems, {}))
            End Get
        End Property

        ''' <summary>Takes the fields that the source boxes offer from the setup data.</summary>
        Public Sub Init(setupData As TAPLib.IReleaseSetupDataNet)
            m_choices = FieldChoiceList.Build(setupData)
            For Each row In Rows
                Fill(row.Source, Choices)
            Next
        End Sub

        Public Sub AddRow(destination As Destination, sourceText As String)
            Dim label As New Label With {.AutoSize = True, .Anchor = AnchorStyles.Left,
                .Text = If(destination.Required, RequiredAttributePrefix, "") & destination.DisplayName}
            Dim box As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown, .MaxLength = MaxEditTextLength,
                .Anchor = AnchorStyles.Left Or AnchorStyles.Right}
            Fill(box, Choices)
            box.Text = sourceText
            Dim row As New TAPLinksRow(destination, box)
            AddHandler box.TextChanged, Sub() RaiseEvent RowTextChanged(row)
            Rows.Add(row)
            Dim r As Integer = m_table.RowCount
            m_table.RowCount = r + 1
            m_table.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            m_table.Controls.Add(label, 0, r)
            m_table.Controls.Add(box, 1, r)
        End Sub

        Public Sub RemoveAllRows()
            m_table.SuspendLayout()
            For Each c As Control In m_table.Controls.Cast(Of Control)().ToList()
                If c IsNot m_destinationHeading AndAlso c IsNot m_sourceHeading Then c.Dispose()
            Next
            Rows.Clear()
            m_table.RowStyles.Clear()
            m_table.RowCount = 1
            m_table.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            m_table.Controls.Add(m_destinationHeading, 0, 0)
            m_table.Controls.Add(m_sourceHeading, 1, 0)
            m_table.ResumeLayout()
        End Sub

        ''' <summary>Scrolls to the row of this destination and puts the cursor in its source box.</summary>
        Public Sub SetLinkFocus(destinationID As String)
            Dim row As TAPLinksRow = Rows.FirstOrDefault(Function(x) x.Destination.ID = destinationID)
            If row Is Nothing Then Return
            ScrollControlIntoView(row.Source)
            row.Source.Focus()
            row.Source.SelectAll()
        End Sub
    End Class

    ''' <summary>One editable value box that offers the fields of the setup data.</summary>
    Public Class KCValueBox
        Inherits UserControl

        Public Event KCValueChanged As EventHandler
        Private m_setupData As TAPLib.IReleaseSetupDataNet

        Public Sub New()
            Source = New ComboBox With {.Dock = DockStyle.Top, .DropDownStyle = ComboBoxStyle.DropDown}
            Controls.Add(Source)
            Height = Source.Height
            AddHandler Source.TextChanged, Sub(sender, e) RaiseEvent KCValueChanged(Me, e)
        End Sub

        ''' <summary>The edit box.</summary>
        Public ReadOnly Property Source As ComboBox

        Public Property oSetupData As TAPLib.IReleaseSetupDataNet
            Get
                Return m_setupData
            End Get
            Set(value As TAPLib.IReleaseSetupDataNet)
                m_setupData = value
                Fill(Source, FieldChoiceList.Build(value))
            End Set
        End Property
    End Class

End Namespace
