' 替身（stand-in）：mshtml（Internet Explorer 文档对象模型的 COM 互操作库）在这里没有。
' 只声明 009 的扩展对象所实现、所调用的接口与成员；没有实现，也没有渲染引擎。
' 成员表由 009 的 Implements 子句与调用处得出。

Public Interface IHTMLEventObj
    ReadOnly Property altKey As Boolean
    ReadOnly Property button As Integer
    Property cancelBubble As Boolean
    ReadOnly Property clientX As Integer
    ReadOnly Property clientY As Integer
    ReadOnly Property ctrlKey As Boolean
    ReadOnly Property fromElement As IHTMLElement
    Property keyCode As Integer
    ReadOnly Property offsetX As Integer
    ReadOnly Property offsetY As Integer
    ReadOnly Property qualifier As [String]
    ReadOnly Property reason As Integer
    Property returnValue As [Object]
    ReadOnly Property screenX As Integer
    ReadOnly Property screenY As Integer
    ReadOnly Property shiftKey As Boolean
    ReadOnly Property srcElement As IHTMLElement
    ReadOnly Property srcFilter As [Object]
    ReadOnly Property toElement As IHTMLElement
    ReadOnly Property type As [String]
    ReadOnly Property x As Integer
    ReadOnly Property y As Integer
End Interface

Public Interface IHTMLEventObj2
    Property altKey As Boolean
    Property bookmarks As IHTMLBookmarkCollection
    Property boundElements As IHTMLElementCollection
    Property button As Integer
    Property clientX As Integer
    Property clientY As Integer
    Property ctrlKey As Boolean
    Property dataFld As [String]
    ReadOnly Property dataTransfer As IHTMLDataTransfer
    Property fromElement As IHTMLElement
    Function getAttribute(strAttributeName As String, Optional lFlags As Integer = 0) As [Object]
    Property offsetX As Integer
    Property offsetY As Integer
    Property propertyName As String
    Property qualifier As String
    Property reason As Integer
    Property recordset As [Object]
    Function removeAttribute(strAttributeName As String, Optional lFlags As Integer = 1) As Boolean
    Property repeat As Boolean
    Property screenX As Integer
    Property screenY As Integer
    Sub setAttribute(strAttributeName As String, AttributeValue As [Object], Optional lFlags As Integer = 1)
    Property shiftKey As Boolean
    Property srcElement As IHTMLElement
    Property srcFilter As [Object]
    Property srcUrn As [String]
    Property toElement As IHTMLElement
    Property type As String
    Property x As Integer
    Property y As Integer
End Interface

Public Interface IHTMLDocument2
    ReadOnly Property Script As [Object]
    ReadOnly Property activeElement As IHTMLElement
    Property alinkColor As [Object]
    ReadOnly Property all As IHTMLElementCollection
    ReadOnly Property anchors As IHTMLElementCollection
    ReadOnly Property applets As IHTMLElementCollection
    Property bgColor As [Object]
    ReadOnly Property body As IHTMLElement
    Property charset As [String]
    Sub clear()
    Sub close()
    Property cookie As [String]
    Function createElement(eTag As [String]) As IHTMLElement
    Function createStyleSheet(Optional bstrHref As [String] = "", Optional lIndex As Integer = -1) As IHTMLStyleSheet
    Property defaultCharset As [String]
    Property designMode As [String]
    Property domain As [String]
    Function elementFromPoint(x As Integer, y As Integer) As IHTMLElement
    ReadOnly Property embeds As IHTMLElementCollection
    Function execCommand(cmdID As [String], Optional showUI As Boolean = False, Optional value As [Object] = Nothing) As Boolean
    Function execCommandShowHelp(cmdID As [String]) As Boolean
    Property expando As Boolean
    Property fgColor As [Object]
    ReadOnly Property fileCreatedDate As [String]
    ReadOnly Property fileModifiedDate As [String]
    ReadOnly Property fileSize As [String]
    ReadOnly Property fileUpdatedDate As [String]
    ReadOnly Property forms As IHTMLElementCollection
    ReadOnly Property frames As FramesCollection
    ReadOnly Property images As IHTMLElementCollection
    ReadOnly Property lastModified As [String]
    Property linkColor As [Object]
    ReadOnly Property links As IHTMLElementCollection
    ReadOnly Property location As HTMLLocation
    ReadOnly Property mimeType As [String]
    ReadOnly Property nameProp As [String]
    Property onafterupdate As Object
    Property onbeforeupdate As Object
    Property onclick As Object
    Property ondblclick As Object
    Property ondragstart As Object
    Property onerrorupdate As Object
    Property onhelp As Object
    Property onkeydown As Object
    Property onkeypress As Object
    Property onkeyup As Object
    Property onmousedown As Object
    Property onmousemove As Object
    Property onmouseout As Object
    Property onmouseover As Object
    Property onmouseup As Object
    Property onreadystatechange As Object
    Property onrowenter As Object
    Property onrowexit As Object
    Property onselectstart As Object
    Function open(Optional ByVal url As String = "text/html", Optional ByVal name As Object = Nothing, Optional ByVal features As Object = Nothing, Optional ByVal replace As Object = Nothing) As Object
    ReadOnly Property parentWindow As IHTMLWindow2
    ReadOnly Property plugins As IHTMLElementCollection
    ReadOnly Property protocol As String
    Function queryCommandEnabled(ByVal cmdID As String) As Boolean
    Function queryCommandIndeterm(ByVal cmdID As String) As Boolean
    Function queryCommandState(ByVal cmdID As String) As Boolean
    Function queryCommandSupported(ByVal cmdID As String) As Boolean
    Function queryCommandText(ByVal cmdID As String) As String
    Function queryCommandValue(ByVal cmdID As String) As Object
    ReadOnly Property readyState As String
    ReadOnly Property referrer As String
    ReadOnly Property scripts As IHTMLElementCollection
    ReadOnly Property security As String
    ReadOnly Property selection As IHTMLSelectionObject
    ReadOnly Property styleSheets As HTMLStyleSheetsCollection
    Property title As String
    Property url As String
    Property vlinkColor As Object
    Sub write(ByVal ParamArray psarray() As Object)
    Sub writeln(ByVal ParamArray psarray() As Object)
    Function toString() As String
End Interface

Public Interface IHTMLDocument3
    Function attachEvent([event] As String, pdisp As Object) As Boolean
    Property baseUrl As String
    ReadOnly Property childNodes As Object
    Function createDocumentFragment() As IHTMLDocument2
    Function createTextNode(text As String) As IHTMLDOMNode
    Sub detachEvent([event] As String, pdisp As Object)
    Property dir As String
    ReadOnly Property documentElement As IHTMLElement
    Property enableDownload As Boolean
    Function getElementById(v As String) As IHTMLElement
    Function getElementsByName(v As String) As IHTMLElementCollection
    Function getElementsByTagName(v As String) As IHTMLElementCollection
    Property inheritStyleSheets As Boolean
    Property onbeforeeditfocus As Object
    Property oncellchange As Object
    Property oncontextmenu As Object
    Property ondataavailable As Object
    Property ondatasetchanged As Object
    Property ondatasetcomplete As Object
    Property onpropertychange As Object
    Property onrowsdelete As Object
    Property onrowsinserted As Object
    Property onstop As Object
    ReadOnly Property parentDocument As IHTMLDocument2
    Sub recalc(Optional fForce As Boolean = False)
    Sub releaseCapture()
    ReadOnly Property uniqueID As String
End Interface

Public Interface IHTMLElement
    ReadOnly Property all As Object
    ReadOnly Property children As Object
    Property className As String
    Sub click()
    Function contains(pChild As IHTMLElement) As Boolean
    ReadOnly Property document As Object
    ReadOnly Property filters As IHTMLFiltersCollection
    Function getAttribute(strAttributeName As String, Optional lFlags As Integer = 0) As Object
    Property id As String
    Property innerHTML As String
    Property innerText As String
    Sub insertAdjacentHTML(where As String, html As String)
    Sub insertAdjacentText(where As String, text As String)
    ReadOnly Property isTextEdit As Boolean
    Property lang As String
    Property language As String
    ReadOnly Property offsetHeight As Integer
    ReadOnly Property offsetLeft As Integer
    ReadOnly Property offsetParent As IHTMLElement
    ReadOnly Property offsetTop As Integer
    ReadOnly Property offsetWidth As Integer
    Property onafterupdate As Object
    Property onbeforeupdate As Object
    Property onclick As Object
    Property ondataavailable As Object
    Property ondatasetchanged As Object
    Property ondatasetcomplete As Object
    Property ondblclick As Object
    Property ondragstart As Object
    Property onerrorupdate As Object
    Property onfilterchange As Object
    Property onhelp As Object
    Property onkeydown As Object
    Property onkeypress As Object
    Property onkeyup As Object
    Property onmousedown As Object
    Property onmousemove As Object
    Property onmouseout As Object
    Property onmouseover As Object
    Property onmouseup As Object
    Property onrowenter As Object
    Property onrowexit As Object
    Property onselectstart As Object
    Property outerHTML As String
    Property outerText As String
    ReadOnly Property parentElement As IHTMLElement
    ReadOnly Property parentTextEdit As IHTMLElement
    ReadOnly Property recordNumber As Object
    Function removeAttribute(strAttributeName As String, Optional lFlags As Integer = 1) As Boolean
    Sub scrollIntoView(Optional varargStart As Object = Nothing)
    Sub setAttribute(strAttributeName As String, AttributeValue As Object, Optional lFlags As Integer = 1)
    ReadOnly Property sourceIndex As Integer
    ReadOnly Property style As IHTMLStyle
    ReadOnly Property tagName As String
    Property title As String
    Function toString() As String
End Interface

Public Interface IHTMLAnchorElement
    Property accessKey As String
    Sub blur()
    Sub focus()
    Property hash As String
    Property host As String
    Property hostname As String
    Property href As String
    Property Methods As String
    ReadOnly Property mimeType As String
    Property name As String
    ReadOnly Property nameProp As String
    Property onblur As Object
    Property onfocus As Object
    Property pathname As String
    Property port As String
    Property protocol As String
    ReadOnly Property protocolLong As String
    Property rel As String
    Property rev As String
    Property search As String
    Property tabIndex As Short
    Property target As String
    Property urn As String
End Interface

''' <summary>窗口对象：priteviawindow扩展对象 所调用的成员。</summary>
Public Interface IHTMLWindow2
    Sub alert(Optional ByVal message As String = "")
    ''' <summary>
    ''' attachEvent and detachEvent are declared here on IHTMLWindow2 itself, as are screenLeft,
    ''' screenTop, print, onbeforeprint, onafterprint, clipboardData and showModelessDialog. In
    ''' mshtml these belong to IHTMLWindow3, and createPopup belongs to IHTMLWindow4. This stub also
    ''' lacks IHTMLWindow2's event, external and toString members.
    ''' </summary>
    Function attachEvent(ByVal [event] As String, ByVal pdisp As Object) As Boolean
    Sub blur()
    Sub clearInterval(ByVal timerID As Integer)
    Sub clearTimeout(ByVal timerID As Integer)
    ReadOnly Property clientInformation As HTMLNavigator
    ReadOnly Property clipboardData As IHTMLDataTransfer
    Sub close()
    ReadOnly Property closed As Boolean
    Function confirm(Optional ByVal message As String = "") As Boolean
    Function createPopup(Optional ByRef varArgIn As Object = Nothing) As Object
    Property defaultStatus As String
    Sub detachEvent(ByVal [event] As String, ByVal pdisp As Object)
    ReadOnly Property document As IHTMLDocument2
    Function execScript(ByVal code As String, Optional ByVal language As String = "JScript") As Object
    Sub focus()
    ReadOnly Property frameElement As IHTMLFrameBase
    ReadOnly Property frames As FramesCollection
    ReadOnly Property history As HTMLHistory
    ReadOnly Property Image As HTMLImageElementFactory
    Function item(ByRef pvarIndex As Object) As Object
    ReadOnly Property length As Integer
    ReadOnly Property location As HTMLLocation
    Sub moveBy(ByVal x As Integer, ByVal y As Integer)
    Sub moveTo(ByVal x As Integer, ByVal y As Integer)
    Property name As String
    Sub navigate(ByVal url As String)
    ReadOnly Property navigator As HTMLNavigator
    Property offscreenBuffering As Object
    Property onafterprint As Object
    Property onbeforeprint As Object
    Property onbeforeunload As Object
    Property onblur As Object
    Property onerror As Object
    Property onfocus As Object
    Property onhelp As Object
    Property onload As Object
    Property onresize As Object
    Property onscroll As Object
    Property onunload As Object
    Function open(Optional ByVal url As String = "", Optional ByVal name As String = "", Optional ByVal features As String = "", Optional ByVal replace As Boolean = False) As IHTMLWindow2
    Property opener As Object
    ReadOnly Property [Option] As HTMLOptionElementFactory
    ReadOnly Property parent As IHTMLWindow2
    Sub print()
    Function prompt(Optional ByVal message As String = "", Optional ByVal defstr As String = "undefined") As Object
    Sub resizeBy(ByVal x As Integer, ByVal y As Integer)
    Sub resizeTo(ByVal x As Integer, ByVal y As Integer)
    ReadOnly Property screen As IHTMLScreen
    ReadOnly Property screenLeft As Integer
    ReadOnly Property screenTop As Integer
    Sub scroll(ByVal x As Integer, ByVal y As Integer)
    Sub scrollBy(ByVal x As Integer, ByVal y As Integer)
    Sub scrollTo(ByVal x As Integer, ByVal y As Integer)
    ReadOnly Property self As IHTMLWindow2
    Function setInterval(ByRef expression As Object, ByVal msec As Integer, Optional ByRef language As Object = Nothing) As Integer
    Function setTimeout(ByRef expression As Object, ByVal msec As Integer, Optional ByRef language As Object = Nothing) As Integer
    Sub showHelp(ByVal helpURL As String, Optional ByVal helpArg As Object = Nothing, Optional ByVal features As String = "")
    Function showModalDialog(ByVal dialog As String, Optional ByRef varArgIn As Object = Nothing, Optional ByRef varOptions As Object = Nothing) As Object
    Function showModelessDialog(Optional ByVal url As String = "", Optional ByRef varArgIn As Object = Nothing, Optional ByRef options As Object = Nothing) As IHTMLWindow2
    Property status As String
    ReadOnly Property top As IHTMLWindow2
    ReadOnly Property window As IHTMLWindow2
End Interface

''' <summary>窗口对象的类接口。</summary>
Public Interface HTMLWindow2
    Inherits IHTMLWindow2
End Interface

' 以下类型只出现在签名里，成员一个也没有被调用。
Public Interface IHTMLElementCollection
End Interface
''' <summary>
''' In this stub IHTMLElementCollection above and every interface from here down declares no
''' members. In mshtml each of them has its own members, such as length and item on the collections,
''' href on HTMLLocation and create on the element factories. So nothing typed as one of these can
''' be used here beyond passing it along.
''' </summary>
Public Interface IHTMLBookmarkCollection
End Interface
Public Interface IHTMLDataTransfer
End Interface
Public Interface IHTMLDOMNode
End Interface
Public Interface IHTMLFiltersCollection
End Interface
Public Interface IHTMLFrameBase
End Interface
Public Interface IHTMLScreen
End Interface
Public Interface IHTMLSelectionObject
End Interface
Public Interface IHTMLStyle
End Interface
Public Interface IHTMLStyleSheet
End Interface
Public Interface HTMLStyleSheetsCollection
End Interface
Public Interface FramesCollection
End Interface
Public Interface HTMLHistory
End Interface
Public Interface HTMLImageElementFactory
End Interface
Public Interface HTMLLocation
End Interface
Public Interface HTMLNavigator
End Interface
Public Interface HTMLOptionElementFactory
End Interface
