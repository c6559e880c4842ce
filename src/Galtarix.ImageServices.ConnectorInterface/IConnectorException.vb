''' <summary>
''' An error of the connector, with the item it concerns and details for the log.
''' </summary>
Public Interface IConnectorException
    ''' <summary>
    ''' Details and OffendingItemName can be set, so the code that raises the error can fill them in
    ''' after the error object exists, while Message can only be read.
    ''' </summary>
    Property Details As String
    Property OffendingItemName As String
    ReadOnly Property Message As String
End Interface

''' <summary>
''' Each interface from here down adds no member to IConnectorException. It only marks a kind of
''' error, so a caller can tell one kind from another with a TypeOf test or a Catch ... When filter,
''' and still read Details, OffendingItemName and Message through the base interface.
''' </summary>
Public Interface IAccessDeniedException : Inherits IConnectorException : End Interface
Public Interface IAuthenticationException : Inherits IConnectorException : End Interface
Public Interface IBadValueException : Inherits IConnectorException : End Interface
Public Interface IClassNotFoundException : Inherits IConnectorException : End Interface
Public Interface IConnectException : Inherits IConnectorException : End Interface
Public Interface IConversionException : Inherits IConnectorException : End Interface
Public Interface ICreateDocumentException : Inherits IConnectorException : End Interface
Public Interface IDocumentClassAccessDeniedException : Inherits IConnectorException : End Interface
Public Interface IFolderAccessDeniedException : Inherits IConnectorException : End Interface
Public Interface IFolderNotFoundException : Inherits IConnectorException : End Interface
Public Interface IIndexValueTooLongException : Inherits IConnectorException : End Interface
Public Interface IInvalidFolderNameException : Inherits IConnectorException : End Interface
Public Interface IInvalidTitleException : Inherits IConnectorException : End Interface
Public Interface IMissingRequiredPropertyException : Inherits IConnectorException : End Interface
Public Interface INoAccessToObjectStoreException : Inherits IConnectorException : End Interface
Public Interface INotUniqueException : Inherits IConnectorException : End Interface
Public Interface IObjectClassNotFoundException : Inherits IConnectorException : End Interface
Public Interface IObjectNotFoundException : Inherits IConnectorException : End Interface
Public Interface IObjectStoreNotFoundException : Inherits IConnectorException : End Interface
Public Interface IPropertyNotFoundException : Inherits IConnectorException : End Interface
Public Interface IReleaseException : Inherits IConnectorException : End Interface
Public Interface ITitleTooLongException : Inherits IConnectorException : End Interface
Public Interface IUnmanageConnectedException : Inherits IConnectorException : End Interface
