' Describes a backend object class by a name fixed at construction and a list of the property
' classes that belong to it.
Imports Galtarix.ImageServices.ConnectorInterface

Public Class BackendObjectClass
    Implements IBackendObjectClass

    Private m_strName As String
    Private m_oPropertyClassesList As List(Of IBackendPropertyClass)

    Public Sub New(strName As String)
        m_strName = strName

        ' The list is created empty here and never replaced, so PropertyClasses never returns
        ' Nothing and callers fill it in place.
        m_oPropertyClassesList = New List(Of IBackendPropertyClass)
    End Sub

    Public ReadOnly Property Name As String Implements IBackendObjectClass.Name
        Get
            Return m_strName
        End Get
    End Property

    Public ReadOnly Property PropertyClasses As System.Collections.Generic.List(Of IBackendPropertyClass) Implements IBackendObjectClass.PropertyClasses
        Get
            Return m_oPropertyClassesList
        End Get
    End Property
End Class
