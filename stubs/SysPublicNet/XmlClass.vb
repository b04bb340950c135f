' Stand-in for the maker's shared library (GatherWealthSysPublicNet, also spelled CyteVelSysPublicNet), which can't be had.
' XML helpers; CreateXmlDoc gives a small MSXML-like DOM (async, loadXML, selectNodes) over System.Xml.
Imports System.Xml

Namespace GatherWealthSysPublicNet
    Public Class XmlClass
        Public Shared Function CreateXmlDoc() As Object
            Return New XmlDom()
        End Function

        ''' <summary>Attribute key of the first node at xpath ("" when the node lacks it); raises an error when no node matches.</summary>
        Public Shared Function GetXmlDocData(ByVal doc As Object, ByVal key As String, ByVal xpath As String) As String
            Dim n As XmlNode = DirectCast(doc, XmlDom).Doc.SelectSingleNode(xpath)
            If n Is Nothing Then Throw New XmlException("No node " & xpath)
            Return GetXmlDocItemData(n, key)
        End Function

        ''' <summary>Attribute key of a node taken from selectNodes; "" when absent.</summary>
        Public Shared Function GetXmlDocItemData(ByVal node As Object, ByVal key As String) As String
            Dim a As XmlAttribute = DirectCast(node, XmlNode).Attributes?(key)
            Return If(a Is Nothing, "", a.Value)
        End Function
    End Class

    ''' <summary>The MSXML-style document the callers use late-bound.</summary>
    Public Class XmlDom
        Public Doc As New XmlDocument()
        Public [async] As Boolean

        ''' <summary>Parses s as the whole document; False (document left empty) when it is not well-formed XML.</summary>
        Public Function loadXML(ByVal s As Object) As Boolean
            Doc = New XmlDocument()
            If s Is Nothing OrElse IsDBNull(s) Then Return False
            Try
                Doc.LoadXml(CStr(s))
                Return True
            Catch ex As XmlException
                Doc = New XmlDocument()
                Return False
            End Try
        End Function

        Public Function selectNodes(ByVal xpath As String) As XmlDomNodeList
            Return New XmlDomNodeList(Doc.SelectNodes(xpath))
        End Function
    End Class

    Public Class XmlDomNodeList
        Private ReadOnly List As XmlNodeList
        Sub New(ByVal l As XmlNodeList)
            List = l
        End Sub
        Public ReadOnly Property Length As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function Item(ByVal i As Integer) As XmlNode
            Return List.Item(i)
        End Function
    End Class
End Namespace
