' Saved link target for a document row, stored as XML.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization


Public Class DocumentDestination

    Public Property TypeID() As Integer
    Public Property Name() As String
    Public Property Order() As Integer

End Class
