' Stand-in for Internet Explorer's "htmlfile" HTML document (a COM class; there is no COM here).
' CreateObject("htmlfile") finds this class by its ProgId in the program's folder. Only the members
' that Util.ConvertHTML2Text calls late-bound are here; HtmlAgilityPack does the parsing.
Imports System.Runtime.InteropServices
Imports Hap = HtmlAgilityPack

<ProgId("htmlfile")>
Public Class HTMLDocument
    Private _html As String = ""
    Private _doc As New Hap.HtmlDocument

    Public Sub Open()
        _html = ""
        _doc = New Hap.HtmlDocument
    End Sub

    Public Sub Write(ByVal html As String)
        _html &= html
        _doc.LoadHtml(_html)
    End Sub

    ''' <summary>The document's a elements that have an href, in document order.</summary>
    Public ReadOnly Property links() As HTMLElementCollection
        Get
            Dim found = _doc.DocumentNode.Descendants("a").Where(Function(a) a.Attributes.Contains("href"))
            Return New HTMLElementCollection(found.Select(Function(a) New HTMLElement(a)).ToList)
        End Get
    End Property

    Public ReadOnly Property Body() As HTMLElement
        Get
            Return New HTMLElement(If(_doc.DocumentNode.SelectSingleNode("//body"), _doc.DocumentNode))
        End Get
    End Property
End Class

Public Class HTMLElementCollection
    Private _items As List(Of HTMLElement)

    Friend Sub New(ByVal items As List(Of HTMLElement))
        _items = items
    End Sub

    Public ReadOnly Property Length() As Integer
        Get
            Return _items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As HTMLElement
        Get
            Return _items(index)
        End Get
    End Property
End Class

Public Class HTMLElement
    Private _node As Hap.HtmlNode

    Friend Sub New(ByVal node As Hap.HtmlNode)
        _node = node
    End Sub

    Public ReadOnly Property innerHtml() As String
        Get
            Return _node.InnerHtml
        End Get
    End Property

    Private Shared ReadOnly BlockNames As String() = {"p", "div", "li", "tr", "h1", "h2", "h3", "h4", "h5", "h6"}

    ''' <summary>The element's text, a line break for each br and between blocks; setting it replaces the element's content with that text.</summary>
    Public Property innerText() As String
        Get
            Return TextOf(_node).TrimEnd(vbCrLf.ToCharArray)
        End Get
        Set(ByVal value As String)
            _node.RemoveAllChildren()
            _node.AppendChild(_node.OwnerDocument.CreateTextNode(Hap.HtmlDocument.HtmlEncode(value)))
        End Set
    End Property

    Private Shared Function TextOf(ByVal node As Hap.HtmlNode) As String
        If node.NodeType = Hap.HtmlNodeType.Text Then Return Hap.HtmlEntity.DeEntitize(node.InnerText)
        If node.Name = "br" Then Return vbCrLf
        Dim text As String = String.Concat(node.ChildNodes.Select(AddressOf TextOf))
        Return If(BlockNames.Contains(node.Name), text & vbCrLf, text)
    End Function

    Public ReadOnly Property href() As String
        Get
            Return _node.GetAttributeValue("href", "")
        End Get
    End Property
End Class
