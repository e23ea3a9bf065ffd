' Stand-in for Internet Explorer's mshtml document library. No page is loaded here: a document holds
' the elements the code asks for by id or form, each keeping the values set on it.
Namespace mshtml
    Public Interface IHTMLElement
        Property innerText As String
        Sub setAttribute(strAttributeName As String, AttributeValue As Object, Optional lFlags As Integer = 1)
        Sub click()
    End Interface

    Public Interface IHTMLElementCollection
        Inherits IEnumerable
    End Interface

    Public Interface IHTMLDocument3
        Function getElementById(v As String) As IHTMLElement
        Function getElementsByName(v As String) As IHTMLElementCollection
    End Interface

    Public Interface DispHTMLDocument
        Function getElementById(v As String) As IHTMLElement
        Function getElementsByName(v As String) As IHTMLElementCollection
        Function getElementsByTagName(v As String) As IHTMLElementCollection
    End Interface

    Public Class HTMLDocument
        Implements IHTMLDocument3, DispHTMLDocument
        Private ReadOnly _elements As New List(Of HTMLGenericElementClass)

        Public ReadOnly Property url As String = ""
        Public ReadOnly Property body As New HTMLGenericElementClass("BODY")
        Public ReadOnly Property parentWindow As New HTMLWindow2Class

        Public Sub New()
        End Sub

        Public Sub New(url As String)
            _url = url
        End Sub

        ''' <summary>The element with this id; one is made (and kept) when the document has none.</summary>
        Public Function getElementById(v As String) As IHTMLElement Implements IHTMLDocument3.getElementById, DispHTMLDocument.getElementById
            Dim e = _elements.FirstOrDefault(Function(x) String.Equals(x.id, v, StringComparison.OrdinalIgnoreCase))
            ' Real mshtml returns null for an id that is not on the page, so code here that checks
            ' for Nothing never sees a missing element.
            If e Is Nothing Then e = New HTMLGenericElementClass With {.id = v, .name = v} : _elements.Add(e)
            Return e
        End Function

        Public Function getElementsByName(v As String) As IHTMLElementCollection Implements IHTMLDocument3.getElementsByName, DispHTMLDocument.getElementsByName
            Return New HTMLElementCollectionClass(_elements.Where(Function(x) String.Equals(x.name, v, StringComparison.OrdinalIgnoreCase)))
        End Function

        Public Function getElementsByTagName(v As String) As IHTMLElementCollection Implements DispHTMLDocument.getElementsByTagName
            Return New HTMLElementCollectionClass(_elements.Where(Function(x) String.Equals(x.tagName, v, StringComparison.OrdinalIgnoreCase)))
        End Function

        Public ReadOnly Property all As IHTMLElementCollection
            Get
                Return New HTMLElementCollectionClass(_elements, AddressOf getElementById)
            End Get
        End Property

        ''' <summary>The forms, made on first use by index or name.</summary>
        Public ReadOnly Property forms As New HTMLElementCollectionClass(New List(Of HTMLGenericElementClass),
                                                                         Function(n) New HTMLGenericElementClass("FORM") With {.name = n, .id = n})
    End Class

    Public Class HTMLWindow2Class
        ''' <summary>
        ''' No script runs and Nothing comes back, unlike the real window, which executes the code
        ''' in the page.
        ''' </summary>
        Public Function execScript(code As String, Optional language As String = "JScript") As Object
            Return Nothing
        End Function
    End Class

    Public Class HTMLElementCollectionClass
        Implements IHTMLElementCollection
        Private ReadOnly _items As List(Of HTMLGenericElementClass)
        Private ReadOnly _make As Func(Of String, IHTMLElement)

        Friend Sub New(items As IEnumerable(Of HTMLGenericElementClass), Optional make As Func(Of String, IHTMLElement) = Nothing)
            _items = If(TypeOf items Is List(Of HTMLGenericElementClass), CType(items, List(Of HTMLGenericElementClass)), items.ToList())
            _make = make
        End Sub

        ''' <summary>An element by index, id or name; where the collection makes elements, a missing one is made.</summary>
        Default Public ReadOnly Property Items(name As Object) As Object
            Get
                Return item(name)
            End Get
        End Property

        Public Function item(Optional name As Object = Nothing) As Object
            If TypeOf name Is String Then
                Dim e = _items.FirstOrDefault(Function(x) String.Equals(x.id, CStr(name), StringComparison.OrdinalIgnoreCase) OrElse
                                                          String.Equals(x.name, CStr(name), StringComparison.OrdinalIgnoreCase))
                ' A missing form or control is made here, where the real collection's item returns
                ' null.
                If e Is Nothing AndAlso _make IsNot Nothing Then e = CType(_make(CStr(name)), HTMLGenericElementClass) : _items.Add(e)
                Return e
            End If
            Dim i = If(name Is Nothing, 0, CInt(name))
            While i >= _items.Count AndAlso _make IsNot Nothing
                _items.Add(CType(_make(CStr(_items.Count)), HTMLGenericElementClass))
            End While
            Return If(i < _items.Count, _items(i), Nothing)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class HTMLGenericElementClass
        Implements IHTMLElement
        Public Property id As String = ""
        Public Property innerText As String = "" Implements IHTMLElement.innerText
        Public Property innerHTML As String = ""
        Public ReadOnly Property tagName As String
        Public Property name As String = ""
        Public Property value As String = ""
        Public Property checked As Boolean
        Public Property disabled As Boolean
        Public Property selectedIndex As Integer = -1
        Public Property onchange As Object
        ''' <summary>The controls of a form element, made on first use.</summary>
        Public ReadOnly Property elements As New HTMLElementCollectionClass(New List(Of HTMLGenericElementClass),
                                                                            Function(n) New HTMLGenericElementClass With {.name = n, .id = n})

        Public Sub New(Optional tagName As String = "INPUT")
            _tagName = tagName
        End Sub

        Public Sub setAttribute(strAttributeName As String, AttributeValue As Object, Optional lFlags As Integer = 1) Implements IHTMLElement.setAttribute
            ' Only the value attribute is kept. Any other name is ignored, unlike the real
            ' element, which sets every attribute.
            If String.Equals(strAttributeName, "value", StringComparison.OrdinalIgnoreCase) Then value = Convert.ToString(AttributeValue)
        End Sub

        ''' <summary>
        ''' Nothing happens, unlike the real element, whose click fires the click event and can
        ''' submit its form.
        ''' </summary>
        Public Sub click() Implements IHTMLElement.click
        End Sub

        ''' <summary>
        ''' The real element moves focus, and blur removes it; in this stub both do nothing.
        ''' </summary>
        Public Sub focus()
        End Sub

        Public Sub blur()
        End Sub
    End Class
End Namespace
