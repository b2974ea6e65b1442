Imports AlriTia.midalix.浏览器.应用程序
Imports AlriTia.midalix.浏览器.扩展部件

Partial Public Class Web浏览器页面窗体
    Inherits 页面窗体


    Partial Friend Class priteviadocument扩展对象
        Implements mshtml.IHTMLDocument2, mshtml.IHTMLDocument3

        ''' <summary>
        ''' Event slots are forwarded both ways and no copy is kept here. A read returns whatever
        ''' the page currently holds, including handlers its own script assigned after the wrapper
        ''' was made.
        ''' </summary>
        Public Property onafterupdate As Object Implements mshtml.IHTMLDocument2.onafterupdate
            Get
                ' Each read goes through the wrapped document at the moment of the call. If that
                ' reference is Nothing, this member and every other one in the class throws
                ' NullReferenceException rather than returning a default.
                Return _document.onafterupdate
            End Get
            Set(value As Object)
                ' Whatever object the caller supplies, including Nothing, is handed to the page
                ' untouched. The wrapper does not check its type, and it keeps no reference to it
                ' after the assignment.
                _document.onafterupdate = value
            End Set
        End Property

        ''' <summary>
        ''' onbeforeupdate and onafterupdate are separate slots on the page. Assigning one through
        ''' this class leaves the other exactly as the page had it.
        ''' </summary>
        Public Property onbeforeupdate As Object Implements mshtml.IHTMLDocument2.onbeforeupdate
            Get
                Return _document.onbeforeupdate
            End Get
            Set(value As Object)
                _document.onbeforeupdate = value
            End Set
        End Property

        Public Property onclick As Object Implements mshtml.IHTMLDocument2.onclick
            Get
                ' The page has a single onclick slot, so this getter shows only the handler
                ' assigned last, whether this class or page script assigned it.
                Return _document.onclick
            End Get
            Set(value As Object)
                ' Assigning here replaces any handler already in the slot, including one set by
                ' page script. attachEvent, further down, adds a handler alongside the others
                ' instead of replacing them.
                _document.onclick = value
            End Set
        End Property

        Public Property ondblclick As Object Implements mshtml.IHTMLDocument2.ondblclick
            Get
                Return _document.ondblclick
            End Get
            Set(value As Object)
                _document.ondblclick = value
            End Set
        End Property

        Public Property ondragstart As Object Implements mshtml.IHTMLDocument2.ondragstart
            Get
                Return _document.ondragstart
            End Get
            Set(value As Object)
                _document.ondragstart = value
            End Set
        End Property

        Public Property onerrorupdate As Object Implements mshtml.IHTMLDocument2.onerrorupdate
            Get
                Return _document.onerrorupdate
            End Get
            Set(value As Object)
                _document.onerrorupdate = value
            End Set
        End Property

        Public Property onhelp As Object Implements mshtml.IHTMLDocument2.onhelp
            Get
                Return _document.onhelp
            End Get
            Set(value As Object)
                _document.onhelp = value
            End Set
        End Property

        ''' <summary>
        ''' The key slots follow the same single-slot rule as onclick. Assigning through this class
        ''' overwrites the page's existing key handler of that kind.
        ''' </summary>
        Public Property onkeydown As Object Implements mshtml.IHTMLDocument2.onkeydown
            Get
                Return _document.onkeydown
            End Get
            Set(value As Object)
                _document.onkeydown = value
            End Set
        End Property

        Public Property onkeypress As Object Implements mshtml.IHTMLDocument2.onkeypress
            Get
                Return _document.onkeypress
            End Get
            Set(value As Object)
                _document.onkeypress = value
            End Set
        End Property

        Public Property onkeyup As Object Implements mshtml.IHTMLDocument2.onkeyup
            Get
                Return _document.onkeyup
            End Get
            Set(value As Object)
                _document.onkeyup = value
            End Set
        End Property

        ''' <summary>
        ''' The five mouse slots from here to onmouseup each map one-to-one to the same-named slot
        ''' on the page. None of them is combined, filtered or reordered by this wrapper.
        ''' </summary>
        Public Property onmousedown As Object Implements mshtml.IHTMLDocument2.onmousedown
            Get
                Return _document.onmousedown
            End Get
            Set(value As Object)
                _document.onmousedown = value
            End Set
        End Property

        Public Property onmousemove As Object Implements mshtml.IHTMLDocument2.onmousemove
            Get
                Return _document.onmousemove
            End Get
            Set(value As Object)
                _document.onmousemove = value
            End Set
        End Property

        Public Property onmouseout As Object Implements mshtml.IHTMLDocument2.onmouseout
            Get
                Return _document.onmouseout
            End Get
            Set(value As Object)
                _document.onmouseout = value
            End Set
        End Property

        Public Property onmouseover As Object Implements mshtml.IHTMLDocument2.onmouseover
            Get
                Return _document.onmouseover
            End Get
            Set(value As Object)
                _document.onmouseover = value
            End Set
        End Property

        Public Property onmouseup As Object Implements mshtml.IHTMLDocument2.onmouseup
            Get
                Return _document.onmouseup
            End Get
            Set(value As Object)
                _document.onmouseup = value
            End Set
        End Property

        Public Property onreadystatechange As Object Implements mshtml.IHTMLDocument2.onreadystatechange
            Get
                ' The getter only reports which handler is set, not the current loading state. Use
                ' readyState below for the state.
                Return _document.onreadystatechange
            End Get
            Set(value As Object)
                _document.onreadystatechange = value
            End Set
        End Property

        Public Property onrowenter As Object Implements mshtml.IHTMLDocument2.onrowenter
            Get
                Return _document.onrowenter
            End Get
            Set(value As Object)
                _document.onrowenter = value
            End Set
        End Property

        Public Property onrowexit As Object Implements mshtml.IHTMLDocument2.onrowexit
            Get
                Return _document.onrowexit
            End Get
            Set(value As Object)
                _document.onrowexit = value
            End Set
        End Property

        Public Property onselectstart As Object Implements mshtml.IHTMLDocument2.onselectstart
            Get
                Return _document.onselectstart
            End Get
            Set(value As Object)
                _document.onselectstart = value
            End Set
        End Property

        ''' <summary>
        ''' Called with no arguments, this passes the string "text/html" as the first argument and
        ''' Nothing for the other three. Whatever the page returns is handed back unwrapped.
        ''' </summary>
        Public Function open(Optional ByVal url As String = "text/html", Optional ByVal name As Object = Nothing, Optional ByVal features As Object = Nothing, Optional ByVal replace As Object = Nothing) As Object Implements mshtml.IHTMLDocument2.open
            ' Inside this method url refers to the parameter, so the url property further down is
            ' neither read nor changed by open. The four values go to the page in the same order
            ' they were received.
            Return _document.open(url, name, features, replace)
        End Function

        ''' <summary>
        ''' Returned unwrapped. Members reached through the window act on the page directly, not
        ''' through this class.
        ''' </summary>
        Public ReadOnly Property parentWindow As mshtml.IHTMLWindow2 Implements mshtml.IHTMLDocument2.parentWindow
            Get
                Return _document.parentWindow
            End Get
        End Property

        Public ReadOnly Property plugins As mshtml.IHTMLElementCollection Implements mshtml.IHTMLDocument2.plugins
            Get
                ' The page's own collection is returned as is. Nothing here copies it, filters it
                ' or wraps its items.
                Return _document.plugins
            End Get
        End Property

        Public ReadOnly Property protocol As String Implements mshtml.IHTMLDocument2.protocol
            Get
                ' This property is ReadOnly and declares no setter, so code that assigns to it
                ' through this class does not compile.
                Return _document.protocol
            End Get
        End Property

        Public Function queryCommandEnabled(ByVal cmdID As String) As Boolean Implements mshtml.IHTMLDocument2.queryCommandEnabled
            ' cmdID is passed on unchanged and there is no Try block. Any error the page raises
            ' for an unknown command therefore reaches the caller directly.
            Return _document.queryCommandEnabled(cmdID)
        End Function

        Public Function queryCommandIndeterm(ByVal cmdID As String) As Boolean Implements mshtml.IHTMLDocument2.queryCommandIndeterm
            Return _document.queryCommandIndeterm(cmdID)
        End Function

        Public Function queryCommandState(ByVal cmdID As String) As Boolean Implements mshtml.IHTMLDocument2.queryCommandState
            Return _document.queryCommandState(cmdID)
        End Function

        Public Function queryCommandSupported(ByVal cmdID As String) As Boolean Implements mshtml.IHTMLDocument2.queryCommandSupported
            ' Like the other queryCommand members, this adds no check of its own, so its answer is
            ' exactly what the page reports.
            Return _document.queryCommandSupported(cmdID)
        End Function

        Public Function queryCommandText(ByVal cmdID As String) As String Implements mshtml.IHTMLDocument2.queryCommandText
            ' The string comes back exactly as the page produced it.
            Return _document.queryCommandText(cmdID)
        End Function

        Public Function queryCommandValue(ByVal cmdID As String) As Object Implements mshtml.IHTMLDocument2.queryCommandValue
            ' The result is typed Object. The caller must convert it to the type the command
            ' produces, because no conversion happens here.
            Return _document.queryCommandValue(cmdID)
        End Function

        ''' <summary>
        ''' Read from the page on every call and never cached, so two reads during loading can
        ''' differ.
        ''' </summary>
        Public ReadOnly Property readyState As String Implements mshtml.IHTMLDocument2.readyState
            Get
                Return _document.readyState
            End Get
        End Property

        Public ReadOnly Property referrer As String Implements mshtml.IHTMLDocument2.referrer
            Get
                Return _document.referrer
            End Get
        End Property

        Public ReadOnly Property scripts As mshtml.IHTMLElementCollection Implements mshtml.IHTMLDocument2.scripts
            Get
                ' Returns the page's collection of script elements. Its items are raw page
                ' elements, not element wrappers.
                Return _document.scripts
            End Get
        End Property

        Public ReadOnly Property security As String Implements mshtml.IHTMLDocument2.security
            Get
                ' Read-only, and passed straight through like protocol and referrer.
                Return _document.security
            End Get
        End Property

        Public ReadOnly Property selection As mshtml.IHTMLSelectionObject Implements mshtml.IHTMLDocument2.selection
            Get
                ' This is the page's own selection object. Changing the selection through it
                ' changes the page directly, and this class is not told.
                Return _document.selection
            End Get
        End Property

        Public ReadOnly Property styleSheets As mshtml.HTMLStyleSheetsCollection Implements mshtml.IHTMLDocument2.styleSheets
            Get
                ' The page's collection is returned directly, so sheets reached through it are
                ' edited on the page itself.
                Return _document.styleSheets
            End Get
        End Property

        Public Property title As String Implements mshtml.IHTMLDocument2.title
            Get
                Return _document.title
            End Get
            Set(value As String)
                ' The new title goes to the page at once. A later read returns the page's value,
                ' not a copy kept here.
                _document.title = value
            End Set
        End Property

        Public Property url As String Implements mshtml.IHTMLDocument2.url
            Get
                Return _document.url
            End Get
            Set(value As String)
                ' The value is passed on unchanged; this setter neither validates nor normalizes
                ' it. Whatever the page does with the assignment happens exactly as if the page
                ' had been called directly.
                _document.url = value
            End Set
        End Property

        Public Property vlinkColor As Object Implements mshtml.IHTMLDocument2.vlinkColor
            Get
                Return _document.vlinkColor
            End Get
            Set(value As Object)
                ' The value is typed Object and passed without conversion. A color name or a
                ' number reaches the page exactly as the caller gave it.
                _document.vlinkColor = value
            End Set
        End Property

        ''' <summary>
        ''' The ParamArray is handed on as a single array, so each argument reaches the page as its
        ''' own item rather than as one nested array. A call with no arguments passes an empty
        ''' array.
        ''' </summary>
        Public Sub write(ByVal ParamArray psarray() As Object) Implements mshtml.IHTMLDocument2.write
            _document.write(psarray)
        End Sub

        ''' <summary>
        ''' Uses the same ParamArray handling as write, so each argument reaches the page as its own
        ''' item.
        ''' </summary>
        Public Sub writeln(ByVal ParamArray psarray() As Object) Implements mshtml.IHTMLDocument2.writeln
            _document.writeln(psarray)
        End Sub

        ''' <summary>
        ''' VB names ignore case, so this declaration also hides the inherited Object.ToString
        ''' without overriding it. A call made through a variable of this class, or through
        ''' IHTMLDocument2, reaches the page. A call made through an Object reference, such as
        ''' string formatting or a debugger display, runs Object.ToString instead.
        ''' </summary>
        Public Function toString() As String Implements mshtml.IHTMLDocument2.toString
            Return _document.toString()
        End Function

        Public Function attachEvent([event] As String, pdisp As Object) As Boolean Implements mshtml.IHTMLDocument3.attachEvent
            ' Each IHTMLDocument3 member casts at call time rather than keeping a second field. If
            ' the wrapped object lacks that interface, the failure is an InvalidCastException on
            ' the first such call, while the IHTMLDocument2 members keep working.
            Return CType(_document, mshtml.IHTMLDocument3).attachEvent([event], pdisp)
        End Function

        Public Property baseUrl As String Implements mshtml.IHTMLDocument3.baseUrl
            Get
                ' The getter and the setter each cast on their own. A failed cast therefore shows
                ' up on whichever of the two is used first.
                Return CType(_document, mshtml.IHTMLDocument3).baseUrl
            End Get
            Set(value As String)
                CType(_document, mshtml.IHTMLDocument3).baseUrl = value
            End Set
        End Property

        ''' <summary>
        ''' A property declared without an access modifier in a VB class is Public. This one,
        ''' documentElement, enableDownload, inheritStyleSheets and parentDocument are therefore as
        ''' visible as the members marked Public.
        ''' </summary>
        ReadOnly Property childNodes As Object Implements mshtml.IHTMLDocument3.childNodes
            Get
                ' Typed Object, so the caller must cast the result to a node collection before
                ' using it.
                Return CType(_document, mshtml.IHTMLDocument3).childNodes
            End Get
        End Property

        ''' <summary>
        ''' The new fragment is returned unwrapped, as the page's own IHTMLDocument2.
        ''' </summary>
        Public Function createDocumentFragment() As mshtml.IHTMLDocument2 Implements mshtml.IHTMLDocument3.createDocumentFragment
            Return CType(_document, mshtml.IHTMLDocument3).createDocumentFragment()
        End Function

        Public Function createTextNode(text As String) As mshtml.IHTMLDOMNode Implements mshtml.IHTMLDocument3.createTextNode
            ' The new node is created but not placed anywhere. It becomes part of the page only
            ' when the caller inserts it under an element.
            Return CType(_document, mshtml.IHTMLDocument3).createTextNode(text)
        End Function

        Public Sub detachEvent([event] As String, pdisp As Object) Implements mshtml.IHTMLDocument3.detachEvent
            ' pdisp must be the same object that was given to attachEvent with the same event
            ' name, for example "onclick". Any other object leaves the earlier handler in place.
            CType(_document, mshtml.IHTMLDocument3).detachEvent([event], pdisp)
        End Sub

        Public Property dir As String Implements mshtml.IHTMLDocument3.dir
            Get
                ' The setter and getter each forward to the page separately. The class keeps no
                ' direction value of its own.
                Return CType(_document, mshtml.IHTMLDocument3).dir
            End Get
            Set(value As String)
                CType(_document, mshtml.IHTMLDocument3).dir = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the raw page element, not an element wrapper. Calling parentElement on the
        ''' result therefore skips the wrapping done by this file's element class.
        ''' </summary>
        ReadOnly Property documentElement As mshtml.IHTMLElement Implements mshtml.IHTMLDocument3.documentElement
            Get
                Return CType(_document, mshtml.IHTMLDocument3).documentElement
            End Get
        End Property

        Property enableDownload As Boolean Implements mshtml.IHTMLDocument3.enableDownload
            Get
                ' Forwarded through the same call-time cast as the other IHTMLDocument3 members.
                Return CType(_document, mshtml.IHTMLDocument3).enableDownload
            End Get
            Set(value As Boolean)
                CType(_document, mshtml.IHTMLDocument3).enableDownload = value
            End Set
        End Property

        Public Function getElementById(v As String) As mshtml.IHTMLElement Implements mshtml.IHTMLDocument3.getElementById
            ' Returns the raw page element, or whatever the page gives when no id matches. To use
            ' the wrapper, pass the result to New priteviaElement扩展对象. A Nothing result must be
            ' checked first, because that constructor does not check for Nothing.
            Return CType(_document, mshtml.IHTMLDocument3).getElementById(v)
        End Function

        Public Function getElementsByName(v As String) As mshtml.IHTMLElementCollection Implements mshtml.IHTMLDocument3.getElementsByName
            ' The collection and its items are the page's own objects. None of them is wrapped.
            Return CType(_document, mshtml.IHTMLDocument3).getElementsByName(v)
        End Function

        Public Function getElementsByTagName(v As String) As mshtml.IHTMLElementCollection Implements mshtml.IHTMLDocument3.getElementsByTagName
            ' Same as getElementsByName: this returns the raw collection, and any wrapping is left
            ' to the caller.
            Return CType(_document, mshtml.IHTMLDocument3).getElementsByTagName(v)
        End Function

        Property inheritStyleSheets As Boolean Implements mshtml.IHTMLDocument3.inheritStyleSheets
            Get
                ' Forwarded unchanged in both directions.
                Return CType(_document, mshtml.IHTMLDocument3).inheritStyleSheets
            End Get
            Set(value As Boolean)
                CType(_document, mshtml.IHTMLDocument3).inheritStyleSheets = value
            End Set
        End Property

        Public Property onbeforeeditfocus As Object Implements mshtml.IHTMLDocument3.onbeforeeditfocus
            Get
                ' From here to onstop the event slots cast on both get and set, so each slot can
                ' raise the same InvalidCastException as attachEvent. Each one still has the
                ' single-slot replace behavior described at onclick.
                Return CType(_document, mshtml.IHTMLDocument3).onbeforeeditfocus
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).onbeforeeditfocus = value
            End Set
        End Property

        Public Property oncellchange As Object Implements mshtml.IHTMLDocument3.oncellchange
            Get
                Return CType(_document, mshtml.IHTMLDocument3).oncellchange
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).oncellchange = value
            End Set
        End Property

        Public Property oncontextmenu As Object Implements mshtml.IHTMLDocument3.oncontextmenu
            Get
                Return CType(_document, mshtml.IHTMLDocument3).oncontextmenu
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).oncontextmenu = value
            End Set
        End Property

        Public Property ondataavailable As Object Implements mshtml.IHTMLDocument3.ondataavailable
            Get
                Return CType(_document, mshtml.IHTMLDocument3).ondataavailable
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).ondataavailable = value
            End Set
        End Property

        Public Property ondatasetchanged As Object Implements mshtml.IHTMLDocument3.ondatasetchanged
            Get
                Return CType(_document, mshtml.IHTMLDocument3).ondatasetchanged
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).ondatasetchanged = value
            End Set
        End Property

        Public Property ondatasetcomplete As Object Implements mshtml.IHTMLDocument3.ondatasetcomplete
            Get
                Return CType(_document, mshtml.IHTMLDocument3).ondatasetcomplete
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).ondatasetcomplete = value
            End Set
        End Property

        Public Property onpropertychange As Object Implements mshtml.IHTMLDocument3.onpropertychange
            Get
                ' Forwards the handler slot only. Whether and when the page fires the event is
                ' decided by the page.
                Return CType(_document, mshtml.IHTMLDocument3).onpropertychange
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).onpropertychange = value
            End Set
        End Property

        Public Property onrowsdelete As Object Implements mshtml.IHTMLDocument3.onrowsdelete
            Get
                Return CType(_document, mshtml.IHTMLDocument3).onrowsdelete
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).onrowsdelete = value
            End Set
        End Property

        Public Property onrowsinserted As Object Implements mshtml.IHTMLDocument3.onrowsinserted
            Get
                Return CType(_document, mshtml.IHTMLDocument3).onrowsinserted
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).onrowsinserted = value
            End Set
        End Property

        Public Property onstop As Object Implements mshtml.IHTMLDocument3.onstop
            Get
                Return CType(_document, mshtml.IHTMLDocument3).onstop
            End Get
            Set(value As Object)
                CType(_document, mshtml.IHTMLDocument3).onstop = value
            End Set
        End Property

        ReadOnly Property parentDocument As mshtml.IHTMLDocument2 Implements mshtml.IHTMLDocument3.parentDocument
            Get
                ' Returned as the page's own IHTMLDocument2, not wrapped in this class.
                ' parentElement on the element wrapper does wrap its result, so the two parent
                ' members behave differently.
                Return CType(_document, mshtml.IHTMLDocument3).parentDocument
            End Get
        End Property

        ''' <summary>
        ''' fForce defaults to False and is passed on unchanged.
        ''' </summary>
        Public Sub recalc(Optional fForce As Boolean = False) Implements mshtml.IHTMLDocument3.recalc
            CType(_document, mshtml.IHTMLDocument3).recalc(fForce)
        End Sub

        Public Sub releaseCapture() Implements mshtml.IHTMLDocument3.releaseCapture
            ' Takes no argument and returns nothing, so the caller cannot see from this call
            ' whether any capture was active.
            CType(_document, mshtml.IHTMLDocument3).releaseCapture()
        End Sub

        Public ReadOnly Property uniqueID As String Implements mshtml.IHTMLDocument3.uniqueID
            Get
                ' Read through the cast on every call; this class stores nothing.
                Return CType(_document, mshtml.IHTMLDocument3).uniqueID
            End Get
        End Property
    End Class

    Partial Friend Class priteviaElement扩展对象
        Implements mshtml.IHTMLElement, mshtml.IHTMLAnchorElement

        ''' <summary>
        ''' The argument is stored as given with no Nothing check. A wrapper built on Nothing can be
        ''' created, and its first member call throws NullReferenceException.
        ''' </summary>
        Public Sub New(c As mshtml.IHTMLElement)
            ' This single reference is the wrapper's only state. Every member reads and writes
            ' through it, so the wrapper can never disagree with the page.
            _element = c
        End Sub

        Public ReadOnly Property all As Object Implements mshtml.IHTMLElement.all
            Get
                ' Typed Object. This is the page's raw collection of the element's descendants,
                ' and its items are not wrapped.
                Return _element.all
            End Get
        End Property

        Public ReadOnly Property children As Object Implements mshtml.IHTMLElement.children
            Get
                ' Also typed Object and returned raw, like all above.
                Return _element.children
            End Get
        End Property

        Public Property className As String Implements mshtml.IHTMLElement.className
            Get
                Return _element.className
            End Get
            Set(value As String)
                ' The whole class attribute is replaced. To add a class, read the value, append to
                ' it and write it back: for example, read "a", then write "a b".
                _element.className = value
            End Set
        End Property

        Public Sub click() Implements mshtml.IHTMLElement.click
            ' The click is raised on the page itself, so the page's own click handlers for this
            ' element run.
            _element.click()
        End Sub

        Public Function contains(pChild As mshtml.IHTMLElement) As Boolean Implements mshtml.IHTMLElement.contains
            ' pChild is forwarded as given, with no unwrapping or check.
            Return _element.contains(pChild)
        End Function

        ''' <summary>
        ''' Returns the raw page document, not the document wrapper, so anything reached from here
        ''' bypasses this file's forwarding classes.
        ''' </summary>
        ReadOnly Property document As Object Implements mshtml.IHTMLElement.document
            Get
                Return _element.document
            End Get
        End Property

        Public ReadOnly Property filters As mshtml.IHTMLFiltersCollection Implements mshtml.IHTMLElement.filters
            Get
                ' Returned as the page's collection, unwrapped.
                Return _element.filters
            End Get
        End Property

        ''' <summary>
        ''' The default lFlags here is 0, while removeAttribute and setAttribute default to 1. A
        ''' caller relying on defaults therefore sends different flag values when reading and when
        ''' writing the same attribute. The value is passed straight through either way.
        ''' </summary>
        Public Function getAttribute(strAttributeName As String, Optional lFlags As Integer = 0) As Object Implements mshtml.IHTMLElement.getAttribute
            Return _element.getAttribute(strAttributeName, lFlags)
        End Function

        Public Property id As String Implements mshtml.IHTMLElement.id
            Get
                Return _element.id
            End Get
            Set(value As String)
                ' Changes the id on the page immediately. An earlier getElementById lookup done
                ' with the old id is not updated.
                _element.id = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning here changes the live page at once. The wrapper keeps no copy, so a later read
        ''' returns the page's own serialization of the content.
        ''' </summary>
        Public Property innerHTML As String Implements mshtml.IHTMLElement.innerHTML
            Get
                Return _element.innerHTML
            End Get
            Set(value As String)
                _element.innerHTML = value
            End Set
        End Property

        Public Property innerText As String Implements mshtml.IHTMLElement.innerText
            Get
                Return _element.innerText
            End Get
            Set(value As String)
                ' The value is treated as plain text, so a "<" shows as a literal character.
                ' Assigning the same string to innerHTML would parse it as markup.
                _element.innerText = value
            End Set
        End Property

        Public Sub insertAdjacentHTML(where As String, html As String) Implements mshtml.IHTMLElement.insertAdjacentHTML
            ' where is passed unchanged, for example "beforeBegin", "afterBegin", "beforeEnd" or
            ' "afterEnd". This wrapper does no check, so an invalid position raises whatever error
            ' the page gives.
            _element.insertAdjacentHTML(where, html)
        End Sub

        Public Sub insertAdjacentText(where As String, text As String) Implements mshtml.IHTMLElement.insertAdjacentText
            ' Takes the same where values as insertAdjacentHTML, but the text is inserted without
            ' being parsed as markup.
            _element.insertAdjacentText(where, text)
        End Sub

        Public ReadOnly Property isTextEdit As Boolean Implements mshtml.IHTMLElement.isTextEdit
            Get
                ' Read from the page each time and never stored.
                Return _element.isTextEdit
            End Get
        End Property

        Public Property lang As String Implements mshtml.IHTMLElement.lang
            Get
                Return _element.lang
            End Get
            Set(value As String)
                _element.lang = value
            End Set
        End Property

        Public Property language As String Implements mshtml.IHTMLElement.language
            Get
                Return _element.language
            End Get
            Set(value As String)
                ' This is a separate property from lang above. Each one forwards only to its own
                ' same-named slot on the page.
                _element.language = value
            End Set
        End Property

        ''' <summary>
        ''' Layout values are read from the page on every access; a loop reading them repeatedly
        ''' queries the page each time.
        ''' </summary>
        Public ReadOnly Property offsetHeight As Integer Implements mshtml.IHTMLElement.offsetHeight
            Get
                Return _element.offsetHeight
            End Get
        End Property

        Public ReadOnly Property offsetLeft As Integer Implements mshtml.IHTMLElement.offsetLeft
            Get
                ' The value is relative to offsetParent, not to the page. To get a page position,
                ' add the offsets up the offsetParent chain. For example, 10 inside a parent at 30
                ' gives 40.
                Return _element.offsetLeft
            End Get
        End Property

        Public ReadOnly Property offsetParent As mshtml.IHTMLElement Implements mshtml.IHTMLElement.offsetParent
            Get
                ' Returned raw. Walking the offsetParent chain therefore moves onto the page's own
                ' elements and away from this wrapper.
                Return _element.offsetParent
            End Get
        End Property

        Public ReadOnly Property offsetTop As Integer Implements mshtml.IHTMLElement.offsetTop
            Get
                ' Also relative to offsetParent, so it is summed the same way as offsetLeft.
                Return _element.offsetTop
            End Get
        End Property

        Public ReadOnly Property offsetWidth As Integer Implements mshtml.IHTMLElement.offsetWidth
            Get
                ' An Integer read fresh from the page on every call, like the other offset values.
                Return _element.offsetWidth
            End Get
        End Property

        ''' <summary>
        ''' Same pass-through as the document's event slots. Nothing is cached, so a read reflects
        ''' the element's current handler.
        ''' </summary>
        Public Property onafterupdate As Object Implements mshtml.IHTMLElement.onafterupdate
            Get
                Return _element.onafterupdate
            End Get
            Set(value As Object)
                _element.onafterupdate = value
            End Set
        End Property

        Public Property onbeforeupdate As Object Implements mshtml.IHTMLElement.onbeforeupdate
            Get
                Return _element.onbeforeupdate
            End Get
            Set(value As Object)
                _element.onbeforeupdate = value
            End Set
        End Property

        Public Property onclick As Object Implements mshtml.IHTMLElement.onclick
            Get
                Return _element.onclick
            End Get
            Set(value As Object)
                ' An assignment replaces the element's single onclick slot, the same way the
                ' document's onclick does.
                _element.onclick = value
            End Set
        End Property

        Public Property ondataavailable As Object Implements mshtml.IHTMLElement.ondataavailable
            Get
                Return _element.ondataavailable
            End Get
            Set(value As Object)
                ' The data-binding event slots here forward to the element with no extra handling.
                _element.ondataavailable = value
            End Set
        End Property

        Public Property ondatasetchanged As Object Implements mshtml.IHTMLElement.ondatasetchanged
            Get
                Return _element.ondatasetchanged
            End Get
            Set(value As Object)
                _element.ondatasetchanged = value
            End Set
        End Property

        Public Property ondatasetcomplete As Object Implements mshtml.IHTMLElement.ondatasetcomplete
            Get
                Return _element.ondatasetcomplete
            End Get
            Set(value As Object)
                _element.ondatasetcomplete = value
            End Set
        End Property

        Public Property ondblclick As Object Implements mshtml.IHTMLElement.ondblclick
            Get
                Return _element.ondblclick
            End Get
            Set(value As Object)
                _element.ondblclick = value
            End Set
        End Property

        Public Property ondragstart As Object Implements mshtml.IHTMLElement.ondragstart
            Get
                Return _element.ondragstart
            End Get
            Set(value As Object)
                _element.ondragstart = value
            End Set
        End Property

        Public Property onerrorupdate As Object Implements mshtml.IHTMLElement.onerrorupdate
            Get
                Return _element.onerrorupdate
            End Get
            Set(value As Object)
                _element.onerrorupdate = value
            End Set
        End Property

        ''' <summary>
        ''' This slot exists only on the element class; the document class declares no
        ''' onfilterchange.
        ''' </summary>
        Public Property onfilterchange As Object Implements mshtml.IHTMLElement.onfilterchange
            Get
                Return _element.onfilterchange
            End Get
            Set(value As Object)
                _element.onfilterchange = value
            End Set
        End Property

        Public Property onhelp As Object Implements mshtml.IHTMLElement.onhelp
            Get
                Return _element.onhelp
            End Get
            Set(value As Object)
                _element.onhelp = value
            End Set
        End Property

        Public Property onkeydown As Object Implements mshtml.IHTMLElement.onkeydown
            Get
                Return _element.onkeydown
            End Get
            Set(value As Object)
                _element.onkeydown = value
            End Set
        End Property

        Public Property onkeypress As Object Implements mshtml.IHTMLElement.onkeypress
            Get
                Return _element.onkeypress
            End Get
            Set(value As Object)
                _element.onkeypress = value
            End Set
        End Property

        Public Property onkeyup As Object Implements mshtml.IHTMLElement.onkeyup
            Get
                Return _element.onkeyup
            End Get
            Set(value As Object)
                _element.onkeyup = value
            End Set
        End Property

        Public Property onmousedown As Object Implements mshtml.IHTMLElement.onmousedown
            Get
                Return _element.onmousedown
            End Get
            Set(value As Object)
                _element.onmousedown = value
            End Set
        End Property

        Public Property onmousemove As Object Implements mshtml.IHTMLElement.onmousemove
            Get
                Return _element.onmousemove
            End Get
            Set(value As Object)
                _element.onmousemove = value
            End Set
        End Property

        Public Property onmouseout As Object Implements mshtml.IHTMLElement.onmouseout
            Get
                Return _element.onmouseout
            End Get
            Set(value As Object)
                _element.onmouseout = value
            End Set
        End Property

        Public Property onmouseover As Object Implements mshtml.IHTMLElement.onmouseover
            Get
                Return _element.onmouseover
            End Get
            Set(value As Object)
                _element.onmouseover = value
            End Set
        End Property

        Public Property onmouseup As Object Implements mshtml.IHTMLElement.onmouseup
            Get
                Return _element.onmouseup
            End Get
            Set(value As Object)
                _element.onmouseup = value
            End Set
        End Property

        Public Property onrowenter As Object Implements mshtml.IHTMLElement.onrowenter
            Get
                Return _element.onrowenter
            End Get
            Set(value As Object)
                _element.onrowenter = value
            End Set
        End Property

        Public Property onrowexit As Object Implements mshtml.IHTMLElement.onrowexit
            Get
                Return _element.onrowexit
            End Get
            Set(value As Object)
                _element.onrowexit = value
            End Set
        End Property

        Public Property onselectstart As Object Implements mshtml.IHTMLElement.onselectstart
            Get
                Return _element.onselectstart
            End Get
            Set(value As Object)
                _element.onselectstart = value
            End Set
        End Property

        Public Property outerHTML As String Implements mshtml.IHTMLElement.outerHTML
            Get
                Return _element.outerHTML
            End Get
            Set(value As String)
                ' Assigning here replaces the element itself on the page. This wrapper still holds
                ' the old element, so later reads through it no longer describe what the page
                ' shows.
                _element.outerHTML = value
            End Set
        End Property

        Public Property outerText As String Implements mshtml.IHTMLElement.outerText
            Get
                Return _element.outerText
            End Get
            Set(value As String)
                ' Replaces the element with plain text, so the same stale-reference effect as
                ' outerHTML follows.
                _element.outerText = value
            End Set
        End Property

        ''' <summary>
        ''' Every read builds a new wrapper, so two reads never return the same object and an Is
        ''' comparison between them is False. At the top of the tree the parent is Nothing and
        ''' Nothing is returned. Only this member wraps its result; offsetParent, parentTextEdit
        ''' and the other element-returning members hand back the raw page object.
        ''' </summary>
        Public ReadOnly Property parentElement As mshtml.IHTMLElement Implements mshtml.IHTMLElement.parentElement
            Get
                ' The parent is read once into a local, so the Nothing test and the wrapping both
                ' use the same object.
                Dim p As mshtml.IHTMLElement = _element.parentElement
                ' Without this test, a wrapper would be built around Nothing, because the
                ' constructor does not check, and it would fail only on its first member call.
                If p Is Nothing Then Return Nothing
                ' A new wrapper is built on every read. For example, reading parentElement twice
                ' and comparing the two results with Is gives False.
                Return New priteviaElement扩展对象(p)
            End Get
        End Property

        Public ReadOnly Property parentTextEdit As mshtml.IHTMLElement Implements mshtml.IHTMLElement.parentTextEdit
            Get
                ' Returned raw, unlike parentElement.
                Return _element.parentTextEdit
            End Get
        End Property

        Public ReadOnly Property recordNumber As Object Implements mshtml.IHTMLElement.recordNumber
            Get
                ' Typed Object and passed through with no conversion.
                Return _element.recordNumber
            End Get
        End Property

        ''' <summary>
        ''' The Boolean returned comes straight from the page. lFlags defaults to 1, matching
        ''' setAttribute.
        ''' </summary>
        Public Function removeAttribute(strAttributeName As String, Optional lFlags As Integer = 1) As Boolean Implements mshtml.IHTMLElement.removeAttribute
            ' strAttributeName and lFlags go to the page unchanged.
            Return _element.removeAttribute(strAttributeName, lFlags)
        End Function

        ''' <summary>
        ''' Called without an argument, Nothing is forwarded as varargStart.
        ''' </summary>
        Public Sub scrollIntoView(Optional varargStart As Object = Nothing) Implements mshtml.IHTMLElement.scrollIntoView
            _element.scrollIntoView(varargStart)
        End Sub

        Public Sub setAttribute(strAttributeName As String, AttributeValue As Object, Optional lFlags As Integer = 1) Implements mshtml.IHTMLElement.setAttribute
            ' AttributeValue is typed Object and forwarded without conversion. The value the page
            ' stores may be read back through getAttribute, whose default flags differ.
            _element.setAttribute(strAttributeName, AttributeValue, lFlags)
        End Sub

        Public ReadOnly Property sourceIndex As Integer Implements mshtml.IHTMLElement.sourceIndex
            Get
                ' Read fresh each time, so an earlier value can be out of date once nodes are
                ' added to the page or removed from it.
                Return _element.sourceIndex
            End Get
        End Property

        Public ReadOnly Property style As mshtml.IHTMLStyle Implements mshtml.IHTMLElement.style
            Get
                ' The page's own style object is returned. Changes made through it apply to the
                ' element at once.
                Return _element.style
            End Get
        End Property

        Public ReadOnly Property tagName As String Implements mshtml.IHTMLElement.tagName
            Get
                ' Read-only; the name comes back exactly as the page reports it.
                Return _element.tagName
            End Get
        End Property

    End Class


End Class
