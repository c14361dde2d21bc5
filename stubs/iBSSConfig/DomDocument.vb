' Stand-in for the MSXML2.DomDocument COM class, which this machine does not have: no COM here, so
' CreateObject("MSXML2.DomDocument") makes this class through its ProgId. It holds only the members
' that modGeneral.GetI18NString_XML calls, over System.Xml.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

<ProgId("MSXML2.DomDocument")> _
Public Class DomDocument
    Private ReadOnly oDocument As New System.Xml.XmlDocument

    Public Property [async] As Boolean
    Public Property resolveExternals As Boolean

    ''' <summary>True when the file was read and parsed.</summary>
    Public Function Load(ByVal sPath As String) As Boolean
        If Not resolveExternals Then oDocument.XmlResolver = Nothing
        Try
            oDocument.Load(sPath)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>The first node the XPath expression selects, or Nothing.</summary>
    Public Function selectSingleNode(ByVal sPath As String) As DomNode
        Dim oNode As System.Xml.XmlNode = oDocument.SelectSingleNode(sPath)
        If oNode Is Nothing Then Return Nothing
        Return New DomNode(oNode)
    End Function
End Class

''' <summary>A node as MSXML shows it: its text is the concatenated text of its content.</summary>
Public Class DomNode
    Private ReadOnly oNode As System.Xml.XmlNode

    Friend Sub New(ByVal oXmlNode As System.Xml.XmlNode)
        oNode = oXmlNode
    End Sub

    Public ReadOnly Property Text As String
        Get
            Return oNode.InnerText
        End Get
    End Property
End Class
