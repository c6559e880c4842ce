''' <summary>
''' A document class and its index fields.
''' </summary>
Public Interface IBackendObjectClass
    ReadOnly Property Name As String
    ReadOnly Property PropertyClasses As List(Of IBackendPropertyClass)

    ''' <summary>
    ''' Field types of the library; the values are those of IDMObjects.idmTypeID, so a
    ''' PropertyDescription.TypeID converts to it as is.
    ''' </summary>
    Enum DataType
        Numeric = 5
        [Date] = 7
        [String] = 8
        OptionLetter = 16
    End Enum
End Interface

''' <summary>
''' An index field: name, type, value and whether it is required.
''' </summary>
Public Interface IBackendPropertyClass
    Property Name As String
    ReadOnly Property TypeID As IBackendObjectClass.DataType
    Property Value As String
    Property IsRequired As Boolean
End Interface
