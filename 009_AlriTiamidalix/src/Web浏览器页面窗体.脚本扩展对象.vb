' Exposes WinForms browser event data and an MSHTML document to page scripts through the MSHTML
' interfaces. A priteviaElementEventArgs is built from a HtmlElementEventArgs by copying its
' values, and a priteviawindowevent扩展对象 holding it in 当前HtmlElementEventArgs answers IHTMLEventObj
' and IHTMLEventObj2 reads and writes against those copied fields. That field has to be assigned
' before any getter that reads event data is called. priteviadocument扩展对象 wraps an IHTMLDocument2
' given to its constructor and forwards each member shown to it, wrapping only the
' elementFromPoint result in a priteviaElement扩展对象.
Imports mshtml

Partial Public Class Web浏览器页面窗体
    Inherits 页面窗体


#Region "js扩展部分"
    Partial Public Class priteviawindow扩展对象
    End Class

    ''' <summary>
    ''' This is the event object that scripts see. It answers both IHTMLEventObj and
    ''' IHTMLEventObj2 from one priteviaElementEventArgs, so the IHTMLEventObj2 setters change
    ''' what the IHTMLEventObj getters return later. For example, setting ctrlKey through
    ''' IHTMLEventObj2 changes ctrlKey read through IHTMLEventObj.
    ''' </summary>
    Friend Class priteviawindowevent扩展对象
        Implements IHTMLEventObj
        Implements IHTMLEventObj2

        ''' <summary>
        ''' Both interfaces read and write through this one field. Nothing in this class assigns it,
        ''' so it stays Nothing until other code sets it, and any event-data getter called before
        ''' then throws NullReferenceException.
        ''' </summary>
        Friend 当前HtmlElementEventArgs As priteviaElementEventArgs

        ''' <summary>
        ''' Reads the same AltKeyPressed field that IHTMLEventObj2.altKey writes, so a script's
        ''' write through the second interface shows up here.
        ''' </summary>
        Public ReadOnly Property altKey() As Boolean Implements IHTMLEventObj.altKey

            Get
                Return Me.当前HtmlElementEventArgs.AltKeyPressed
            End Get

        End Property

        Public ReadOnly Property button() As Integer Implements IHTMLEventObj.button

            Get
                ' This maps the MouseButtons flags to script button values. For example, Left
                ' gives 1, Right gives 2, Middle gives 4, Left plus Right gives 3, and None
                ' gives 0.
                Dim pressed As MouseButtons = Me.当前HtmlElementEventArgs.MouseButtonsPressed
                ' The result starts at 0 and gains one bit per tracked button. A press that sets
                ' none of Left, Right or Middle, such as XButton1 alone, therefore reads 0.
                Dim result As Integer = 0
                If (pressed And MouseButtons.Left) <> 0 Then result = result Or 1
                If (pressed And MouseButtons.Right) <> 0 Then result = result Or 2
                If (pressed And MouseButtons.Middle) <> 0 Then result = result Or 4
                Return result
            End Get

        End Property

        ''' <summary>
        ''' The mapping is inverted: cancelBubble True means BubbleEvent False. Setting True stores
        ''' False, and a later get reads Not False, which is True, so a round trip returns what was
        ''' written. The flag lives only on the copied args, and nothing here pushes it back to the
        ''' HtmlElementEventArgs it came from.
        ''' </summary>
        Public Property cancelBubble() As Boolean Implements IHTMLEventObj.cancelBubble

            Get
                Return Not Me.当前HtmlElementEventArgs.BubbleEvent
            End Get

            Set(value As Boolean)
                Me.当前HtmlElementEventArgs.BubbleEvent = Not value
            End Set

        End Property

        ''' <summary>
        ''' Client coordinates come from the Point copied at construction, or from a later
        ''' IHTMLEventObj2.clientX or clientY write, which edits X or Y of that same field.
        ''' </summary>
        Public ReadOnly Property clientX() As Integer Implements IHTMLEventObj.clientX

            Get
                Return Me.当前HtmlElementEventArgs.ClientMousePosition.X
            End Get

        End Property

        Public ReadOnly Property clientY() As Integer Implements IHTMLEventObj.clientY

            Get
                Return Me.当前HtmlElementEventArgs.ClientMousePosition.Y
            End Get

        End Property

        Public ReadOnly Property ctrlKey() As Boolean Implements IHTMLEventObj.ctrlKey

            Get
                Return Me.当前HtmlElementEventArgs.CtrlKeyPressed
            End Get

        End Property

        Public ReadOnly Property fromElement() As IHTMLElement Implements IHTMLEventObj.fromElement

            Get
                ' Reading DomElement needs a FromElement. When FromElement is Nothing, this
                ' returns Nothing.
                If Me.当前HtmlElementEventArgs.FromElement Is Nothing Then Return Nothing
                ' DomElement gives the underlying COM object as Object. The CType cast throws
                ' InvalidCastException if that object does not implement IHTMLElement.
                Return CType(Me.当前HtmlElementEventArgs.FromElement.DomElement, IHTMLElement)
            End Get

        End Property

        ''' <summary>
        ''' Returns the key code copied at construction. The setter below accepts the value and
        ''' ignores it, so a script assignment to keyCode leaves later reads unchanged.
        ''' </summary>
        Public Property keyCode() As Integer Implements IHTMLEventObj.keyCode

            Get
                Return Me.当前HtmlElementEventArgs.KeyPressedCode
            End Get
            Set(value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' Offsets come from the OffsetMousePosition Point, which the IHTMLEventObj2 offsetX and
        ''' offsetY setters edit in place.
        ''' </summary>
        Public ReadOnly Property offsetX() As Integer Implements IHTMLEventObj.offsetX

            Get
                Return Me.当前HtmlElementEventArgs.OffsetMousePosition.X
            End Get

        End Property

        Public ReadOnly Property offsetY() As Integer Implements IHTMLEventObj.offsetY

            Get
                Return Me.当前HtmlElementEventArgs.OffsetMousePosition.Y
            End Get

        End Property

        ''' <summary>
        ''' Always Nothing. The separate qualifier field that IHTMLEventObj2 reads and writes is
        ''' never consulted here, so a write through IHTMLEventObj2 does not change this result.
        ''' </summary>
        Public ReadOnly Property qualifier() As [String] Implements IHTMLEventObj.qualifier

            Get
                Return Nothing
            End Get

        End Property

        ''' <summary>
        ''' Returning Nothing from an Integer property yields 0, so this always reads 0, even after
        ''' IHTMLEventObj2.reason stores another number.
        ''' </summary>
        Public ReadOnly Property reason() As Integer Implements IHTMLEventObj.reason

            Get
                Return Nothing
            End Get

        End Property

        ''' <summary>
        ''' The backing field is Boolean, so the Object setter converts the value on assignment.
        ''' True, the string "true" or a nonzero number become True, and a value with no Boolean
        ''' conversion throws InvalidCastException. The getter returns a boxed Boolean, not the
        ''' original object.
        ''' </summary>
        Public Property returnValue() As [Object] Implements IHTMLEventObj.returnValue

            Get
                Return Me.当前HtmlElementEventArgs.ReturnValue
            End Get
            Set(value As [Object])
                Me.当前HtmlElementEventArgs.ReturnValue = value
            End Set

        End Property

        ''' <summary>
        ''' Cursor.Position is read at call time. If the pointer has moved since the event, a script
        ''' reading this gets the new position, not the position at the event.
        ''' </summary>
        Public ReadOnly Property screenX() As Integer Implements IHTMLEventObj.screenX

            Get
                ' This takes the pointer's current position in screen coordinates.
                Return Cursor.Position.X
            End Get

        End Property

        Public ReadOnly Property screenY() As Integer Implements IHTMLEventObj.screenY

            Get
                ' This works the same way as screenX, using the Y of the pointer's position.
                Return Cursor.Position.Y
            End Get

        End Property

        Public ReadOnly Property shiftKey() As Boolean Implements IHTMLEventObj.shiftKey

            Get
                Return Me.当前HtmlElementEventArgs.ShiftKeyPressed
            End Get

        End Property

        Public ReadOnly Property srcElement() As IHTMLElement Implements IHTMLEventObj.srcElement

            Get
                ' The element the event is about, as IHTMLEventObj2.srcElement reads it.
                Return Me.当前HtmlElementEventArgs.srcElement
            End Get

        End Property

        ''' <summary>
        ''' Always Nothing, independent of the srcFilter field that IHTMLEventObj2.srcFilter reads
        ''' and writes.
        ''' </summary>
        Public ReadOnly Property srcFilter() As [Object] Implements IHTMLEventObj.srcFilter

            Get
                Return Nothing
            End Get

        End Property

        ''' <summary>
        ''' ToElement was copied from the WinForms args at construction. Its DomElement is cast to
        ''' IHTMLElement for the script.
        ''' </summary>
        Public ReadOnly Property toElement() As IHTMLElement Implements IHTMLEventObj.toElement

            Get
                Return CType(Me.当前HtmlElementEventArgs.ToElement.DomElement, IHTMLElement)
            End Get

        End Property

        ''' <summary>
        ''' Reads EventType, the name copied from the WinForms args. IHTMLEventObj2.type uses a
        ''' different field, type, which the constructor never fills. Through IHTMLEventObj2 the
        ''' type therefore reads Nothing until something assigns it, while this getter still returns
        ''' the copied name.
        ''' </summary>
        Public ReadOnly Property type() As [String] Implements IHTMLEventObj.type

            Get
                Return Me.当前HtmlElementEventArgs.EventType
            End Get

        End Property

        ''' <summary>
        ''' MousePosition is copied at construction and neither interface has a setter for it. The
        ''' IHTMLEventObj2 x and y properties read through these getters.
        ''' </summary>
        Public ReadOnly Property x() As Integer Implements IHTMLEventObj.x

            Get
                Return Me.当前HtmlElementEventArgs.MousePosition.X
            End Get

        End Property

        Public ReadOnly Property y() As Integer Implements IHTMLEventObj.y

            Get
                Return Me.当前HtmlElementEventArgs.MousePosition.Y
            End Get

        End Property

        ''' <summary>
        ''' This is an explicit, Private implementation, so it can only be reached through an
        ''' IHTMLEventObj2 reference. It shares its field with IHTMLEventObj.altKey.
        ''' </summary>
        Private Property IHTMLEventObj2_altKey() As Boolean Implements IHTMLEventObj2.altKey

            Get
                Return Me.当前HtmlElementEventArgs.AltKeyPressed
            End Get
            Set(value As Boolean)
                Me.当前HtmlElementEventArgs.AltKeyPressed = value
            End Set

        End Property

        ''' <summary>
        ''' This and the other IHTMLEventObj2-only members pass straight through to fields that the
        ''' constructor never sets. They read Nothing, 0 or False until written through these
        ''' setters or directly on the args object.
        ''' </summary>
        Public Property bookmarks() As IHTMLBookmarkCollection Implements IHTMLEventObj2.bookmarks

            Get
                Return Me.当前HtmlElementEventArgs.BookMarks
            End Get

            Set(value As IHTMLBookmarkCollection)
                Me.当前HtmlElementEventArgs.BookMarks = value
            End Set
        End Property

        Public Property boundElements() As IHTMLElementCollection Implements IHTMLEventObj2.boundElements

            Get
                Return Me.当前HtmlElementEventArgs.boundElements
            End Get

            Set(value As IHTMLElementCollection)
                Me.当前HtmlElementEventArgs.boundElements = value
            End Set
        End Property

        ''' <summary>
        ''' Unlike IHTMLEventObj.button, this returns the raw MouseButtons flag value rather than 1,
        ''' 2 or 4. A left press reads 1048576 here (MouseButtons.Left is &amp;H100000) but 1
        ''' through IHTMLEventObj. The setter casts the Integer straight back, so writing 1 here
        ''' stores a value with none of the Left, Right or Middle bits, and IHTMLEventObj.button
        ''' then reads 0.
        ''' </summary>
        Private Property IHTMLEventObj2_button() As Integer Implements IHTMLEventObj2.button

            Get
                Return CInt(Me.当前HtmlElementEventArgs.MouseButtonsPressed)
            End Get

            Set(value As Integer)
                Me.当前HtmlElementEventArgs.MouseButtonsPressed = CType(value, MouseButtons)
            End Set

        End Property

        ''' <summary>
        ''' Point is a structure held in a field, so assigning .X edits the stored value in place.
        ''' IHTMLEventObj.clientX returns the new value afterwards.
        ''' </summary>
        Private Property IHTMLEventObj2_clientX() As Integer Implements IHTMLEventObj2.clientX

            Get
                Return Me.当前HtmlElementEventArgs.ClientMousePosition.X
            End Get

            Set(value As Integer)
                Me.当前HtmlElementEventArgs.ClientMousePosition.X = value
            End Set

        End Property

        Private Property IHTMLEventObj2_clientY() As Integer Implements IHTMLEventObj2.clientY

            Get
                Return Me.当前HtmlElementEventArgs.ClientMousePosition.Y
            End Get

            Set(value As Integer)
                Me.当前HtmlElementEventArgs.ClientMousePosition.Y = value
            End Set

        End Property

        ''' <summary>
        ''' Shares CtrlKeyPressed with IHTMLEventObj.ctrlKey. For example, writing True here makes
        ''' ctrlKey read True there, even if Ctrl was up when the event happened.
        ''' </summary>
        Private Property IHTMLEventObj2_ctrlKey() As Boolean Implements IHTMLEventObj2.ctrlKey

            Get
                Return Me.当前HtmlElementEventArgs.CtrlKeyPressed
            End Get

            Set(value As Boolean)
                Me.当前HtmlElementEventArgs.CtrlKeyPressed = value
            End Set

        End Property

        Public Property dataFld() As [String] Implements IHTMLEventObj2.dataFld

            Get
                Return Me.当前HtmlElementEventArgs.dataFld
            End Get

            Set(value As [String])
                Me.当前HtmlElementEventArgs.dataFld = value
            End Set
        End Property

        ''' <summary>
        ''' There is no setter here, but the backing field is Public. Only code holding the args
        ''' object can fill it, and the constructor leaves it Nothing.
        ''' </summary>
        Public ReadOnly Property dataTransfer() As IHTMLDataTransfer Implements IHTMLEventObj2.dataTransfer

            Get
                Return Me.当前HtmlElementEventArgs.dataTransfer
            End Get

        End Property

        ''' <summary>
        ''' The setter discards the assigned element. Reads always come from the FromElement copied
        ''' at construction.
        ''' </summary>
        Private Property IHTMLEventObj2_fromElement() As IHTMLElement Implements IHTMLEventObj2.fromElement
            Get
                Return CType(Me.当前HtmlElementEventArgs.FromElement.DomElement, IHTMLElement)
            End Get

            Set(value As IHTMLElement)

            End Set

        End Property

        ''' <summary>
        ''' 从元素中检索指定的属性。
        ''' </summary>
        ''' <param name="strAttributeName">检索属性的名称。</param>
        ''' <param name="lFlags">具有下列值的标识。<br/><br/>01：以区分大小写的搜索检索与给定名称完全匹配的属性名称。<br/><br/>02：返回的属性名称应全部为小写。</param>
        ''' <returns></returns>
        Public Function getAttribute(strAttributeName As String, Optional lFlags As Integer = 0) As [Object] Implements IHTMLEventObj2.getAttribute
            ' Returns the same fixed string for every name and flag and reads no stored
            ' attributes. removeAttribute and setAttribute below also touch no state, so a value
            ' passed to setAttribute never comes back from here.
            Return "备用"
        End Function

        ''' <summary>
        ''' Writes the X of the OffsetMousePosition Point in place, the same field
        ''' IHTMLEventObj.offsetX reads.
        ''' </summary>
        Private Property IHTMLEventObj2_offsetX() As Integer Implements IHTMLEventObj2.offsetX

            Get
                Return Me.当前HtmlElementEventArgs.OffsetMousePosition.X
            End Get

            Set(value As Integer)
                Me.当前HtmlElementEventArgs.OffsetMousePosition.X = value
            End Set

        End Property

        Private Property IHTMLEventObj2_offsetY() As Integer Implements IHTMLEventObj2.offsetY

            Get
                Return Me.当前HtmlElementEventArgs.OffsetMousePosition.Y
            End Get

            Set(value As Integer)
                Me.当前HtmlElementEventArgs.OffsetMousePosition.Y = value
            End Set

        End Property

        Public Property propertyName() As String Implements IHTMLEventObj2.propertyName

            Get
                Return Me.当前HtmlElementEventArgs.propertyName
            End Get

            Set(value As String)
                Me.当前HtmlElementEventArgs.propertyName = value
            End Set
        End Property

        ''' <summary>
        ''' qualifier, reason and srcFilter here each use their own args field, and the
        ''' IHTMLEventObj getters with the same names never read those fields.
        ''' </summary>
        Private Property IHTMLEventObj2_qualifier() As String Implements IHTMLEventObj2.qualifier

            Get
                Return Me.当前HtmlElementEventArgs.qualifier
            End Get

            Set(value As String)
                Me.当前HtmlElementEventArgs.qualifier = value
            End Set

        End Property

        Private Property IHTMLEventObj2_reason() As Integer Implements IHTMLEventObj2.reason

            Get
                Return Me.当前HtmlElementEventArgs.reason
            End Get

            Set(value As Integer)
                Me.当前HtmlElementEventArgs.reason = value
            End Set

        End Property

        Public Property recordset() As [Object] Implements IHTMLEventObj2.recordset

            Get
                Return Me.当前HtmlElementEventArgs.recordset
            End Get

            Set(value As [Object])
                Me.当前HtmlElementEventArgs.recordset = value
            End Set
        End Property

        ''' <summary>
        ''' 删除给定名称的属性。
        ''' </summary>
        ''' <param name="strAttributeName">要删除的属性的名称。</param>
        ''' <param name="lFlags">具有下列值的标识。<br/><br/>01：以区分大小写的搜索检索与给定名称完全匹配的属性名称。<br/><br/>02：请按照给定名称检索属性，不考虑大小写，而保持 all 集合中的原有属性。<br/><br/>04：属性以小写还是大写的形式返回，取决于浏览器的文档模式。</param>
        ''' <returns></returns>
        Public Function removeAttribute(strAttributeName As String, Optional lFlags As Integer = 1) As Boolean Implements IHTMLEventObj2.removeAttribute
            ' Reports False for any name or flags, and nothing is removed.
            Return False
        End Function

        ''' <summary>
        ''' repeat starts False and changes only through this setter or a direct write to the args
        ''' field.
        ''' </summary>
        Public Property repeat() As Boolean Implements IHTMLEventObj2.repeat

            Get
                Return Me.当前HtmlElementEventArgs.repeat
            End Get

            Set(value As Boolean)
                Me.当前HtmlElementEventArgs.repeat = value
            End Set
        End Property

        ''' <summary>
        ''' Delegates to the public screenX getter, so the value is the live cursor X. The setter
        ''' discards its value and cannot override that.
        ''' </summary>
        Private Property IHTMLEventObj2_screenX() As Integer Implements IHTMLEventObj2.screenX

            Get
                Return screenX
            End Get

            Set(value As Integer)

            End Set

        End Property

        Private Property IHTMLEventObj2_screenY() As Integer Implements IHTMLEventObj2.screenY

            Get
                Return screenY
            End Get

            Set(value As Integer)

            End Set

        End Property

        ''' <summary>
        ''' 将具有指定值的属性添加到元素中。
        ''' </summary>
        ''' <param name="strAttributeName">要添加或更改的属性的名称。</param>
        ''' <param name="AttributeValue">要设置的属性的值。</param>
        ''' <param name="lFlags">具有下列值的标识。<br/><br/>01：以区分大小写的搜索检索与给定名称完全匹配的属性名称。<br/><br/>02：返回的属性名称应全部为小写。</param>
        Public Sub setAttribute(strAttributeName As String, AttributeValue As [Object], Optional lFlags As Integer = 1) Implements IHTMLEventObj2.setAttribute
        End Sub

        ''' <summary>
        ''' Shares ShiftKeyPressed with IHTMLEventObj.shiftKey, so a write here changes what
        ''' shiftKey reads there.
        ''' </summary>
        Private Property IHTMLEventObj2_shiftKey() As Boolean Implements IHTMLEventObj2.shiftKey

            Get
                Return Me.当前HtmlElementEventArgs.ShiftKeyPressed
            End Get

            Set(value As Boolean)
                Me.当前HtmlElementEventArgs.ShiftKeyPressed = value
            End Set

        End Property

        Private Property IHTMLEventObj2_srcElement() As IHTMLElement Implements IHTMLEventObj2.srcElement
            Get
                ' This is the srcElement field, which the constructor leaves as Nothing and the
                ' extension menu sets to the element under the pointer.
                Return Me.当前HtmlElementEventArgs.srcElement
            End Get

            Set(value As IHTMLElement)
                ' Stores into the same field that IHTMLEventObj.srcElement returns, so an
                ' assignment here is seen through both interfaces.
                Me.当前HtmlElementEventArgs.srcElement = value
            End Set

        End Property

        Private Property IHTMLEventObj2_srcFilter() As [Object] Implements IHTMLEventObj2.srcFilter

            Get
                Return Me.当前HtmlElementEventArgs.srcFilter
            End Get

            Set(value As [Object])
                Me.当前HtmlElementEventArgs.srcFilter = value
            End Set

        End Property

        Public Property srcUrn() As [String] Implements IHTMLEventObj2.srcUrn

            Get
                Return Me.当前HtmlElementEventArgs.srcUrn
            End Get

            Set(value As [String])
                Me.当前HtmlElementEventArgs.srcUrn = value
            End Set
        End Property

        ''' <summary>
        ''' Delegates to the public toElement getter, so the result is the copied ToElement.
        ''' Assignments are discarded.
        ''' </summary>
        Private Property IHTMLEventObj2_toElement() As IHTMLElement Implements IHTMLEventObj2.toElement

            Get
                Return toElement
            End Get

            Set(value As IHTMLElement)

            End Set

        End Property

        ''' <summary>
        ''' A write here changes only the type field. IHTMLEventObj.type keeps returning EventType.
        ''' </summary>
        Private Property IHTMLEventObj2_type() As String Implements IHTMLEventObj2.type

            Get
                Return Me.当前HtmlElementEventArgs.type
            End Get

            Set(value As String)
                Me.当前HtmlElementEventArgs.type = value
            End Set

        End Property

        ''' <summary>
        ''' Delegates to IHTMLEventObj.x, which is MousePosition.X. The setter ignores its value, so
        ''' x stays at the copied position.
        ''' </summary>
        Private Property IHTMLEventObj2_x() As Integer Implements IHTMLEventObj2.x

            Get
                Return x
            End Get

            Set(value As Integer)

            End Set

        End Property

        ''' <summary>
        ''' Follows the same pattern as x, using MousePosition.Y.
        ''' </summary>
        Private Property IHTMLEventObj2_y() As Integer Implements IHTMLEventObj2.y

            Get
                Return y
            End Get

            Set(value As Integer)

            End Set
        End Property

    End Class

    ''' <summary>
    ''' Holds a mutable copy of one HtmlElementEventArgs plus the extra fields IHTMLEventObj2 needs.
    ''' All members are public fields, so the event object above and any other code holding the
    ''' instance read and change the same values.
    ''' </summary>
    Friend Class priteviaElementEventArgs

        ''' <summary>
        ''' Copies each value once, at construction. The Point values are structures, so later edits
        ''' to ClientMousePosition, MousePosition or OffsetMousePosition stay in this object.
        ''' FromElement and ToElement hold whatever objects e returned. Writes to these fields do
        ''' not flow back into e.
        ''' </summary>
        Public Sub New(ByVal e As HtmlElementEventArgs)
            Me.AltKeyPressed = e.AltKeyPressed
            Me.BubbleEvent = e.BubbleEvent
            Me.ClientMousePosition = e.ClientMousePosition
            Me.CtrlKeyPressed = e.CtrlKeyPressed
            Me.EventType = e.EventType
            Me.FromElement = e.FromElement
            Me.KeyPressedCode = e.KeyPressedCode
            Me.MouseButtonsPressed = e.MouseButtonsPressed
            Me.MousePosition = e.MousePosition
            Me.OffsetMousePosition = e.OffsetMousePosition
            Me.ReturnValue = e.ReturnValue
            Me.ShiftKeyPressed = e.ShiftKeyPressed
            Me.ToElement = e.ToElement
        End Sub

        ''' <summary>
        ''' The fields from here through ToElement are the ones the constructor fills from the
        ''' WinForms args.
        ''' </summary>
        Public AltKeyPressed As Boolean
        Public BubbleEvent As Boolean
        Public ClientMousePosition As Point
        Public CtrlKeyPressed As Boolean
        Public EventType As String
        Public FromElement As HtmlElement
        Public KeyPressedCode As Integer
        Public MouseButtonsPressed As MouseButtons
        Public MousePosition As Point
        Public OffsetMousePosition As Point
        Public ReturnValue As Boolean
        Public ShiftKeyPressed As Boolean
        Public ToElement As HtmlElement


        ''' <summary>
        ''' The constructor sets none of the fields from here down. They start at their defaults
        ''' (Nothing, 0 or False) and exist for the IHTMLEventObj2 members.
        ''' </summary>
        Public BookMarks As IHTMLBookmarkCollection

        Public boundElements As IHTMLElementCollection


        Public dataFld As String
        Public dataTransfer As IHTMLDataTransfer

        Public propertyName As String

        Public qualifier As String

        Public reason As Integer

        Public recordset As Object
        Public repeat As Boolean

        Public srcElement As IHTMLElement
        Public srcFilter As Object
        Public srcUrn As String
        ''' <summary>
        ''' This field is separate from EventType above, and only IHTMLEventObj2.type uses it.
        ''' </summary>
        Public type As String
    End Class

#Region "文档扩展"
    Partial Friend Class priteviadocument扩展对象
        Implements IHTMLDocument2
        Implements IHTMLDocument3

        ''' <summary>
        ''' The wrapped document. Every forwarding member reads or writes through it, so changes act
        ''' on the real page document, not on this wrapper.
        ''' </summary>
        Private _document As IHTMLDocument2

        ''' <summary>
        ''' The document is stored as given. A Nothing argument is accepted here and fails with
        ''' NullReferenceException only when a member is first used.
        ''' </summary>
        Public Sub New(ByVal c As IHTMLDocument2)
            _document = c
        End Sub
        ''' <summary>
        ''' Returns the document's own script object directly, without a wrapper.
        ''' </summary>
        Public ReadOnly Property Script() As [Object] Implements IHTMLDocument2.Script

            Get
                Return _document.Script
            End Get

        End Property

        Public ReadOnly Property activeElement() As IHTMLElement Implements IHTMLDocument2.activeElement

            Get
                Return _document.activeElement
            End Get

        End Property

        Public Property alinkColor() As [Object] Implements IHTMLDocument2.alinkColor

            Get
                Return _document.alinkColor
            End Get
            Set(value As [Object])
                _document.alinkColor = value
            End Set
        End Property

        Public ReadOnly Property all() As IHTMLElementCollection Implements IHTMLDocument2.all

            Get
                Return _document.[all]
            End Get

        End Property

        Public ReadOnly Property anchors() As IHTMLElementCollection Implements IHTMLDocument2.anchors

            Get
                Return _document.anchors
            End Get

        End Property

        Public ReadOnly Property applets() As IHTMLElementCollection Implements IHTMLDocument2.applets

            Get
                Return _document.applets
            End Get

        End Property

        Public Property bgColor() As [Object] Implements IHTMLDocument2.bgColor

            Get
                Return _document.bgColor
            End Get
            Set(value As [Object])
                _document.bgColor = value
            End Set
        End Property

        Public ReadOnly Property body() As IHTMLElement Implements IHTMLDocument2.body

            Get
                Return _document.body
            End Get

        End Property

        Public Property charset() As [String] Implements IHTMLDocument2.charset

            Get
                Return _document.charset
            End Get
            Set(value As [String])
                _document.charset = value
            End Set
        End Property

        ''' <summary>
        ''' clear and close forward with no checks of their own. Whatever they do to the page is the
        ''' wrapped document's behavior.
        ''' </summary>
        Public Sub clear() Implements IHTMLDocument2.clear
            _document.clear()
        End Sub

        Public Sub close() Implements IHTMLDocument2.close
            _document.close()
        End Sub
        ''' <summary>
        ''' Cookie reads and writes go straight to the wrapped document. A string assigned here is
        ''' handled by that document's cookie handling and is not kept in this wrapper.
        ''' </summary>
        Public Property cookie() As [String] Implements IHTMLDocument2.cookie
            Get
                Return _document.cookie
            End Get
            Set(value As [String])
                _document.cookie = value
            End Set
        End Property
        Public Function createElement(eTag As [String]) As IHTMLElement Implements IHTMLDocument2.createElement
            Return _document.createElement(eTag)
        End Function
        ''' <summary>
        ''' When a caller omits the optional arguments, the defaults (an empty href and index -1)
        ''' are passed on unchanged.
        ''' </summary>
        Public Function createStyleSheet(Optional bstrHref As [String] = "", Optional lIndex As Integer = -1) As IHTMLStyleSheet Implements IHTMLDocument2.createStyleSheet
            Return _document.createStyleSheet(bstrHref, lIndex)
        End Function

        Public Property defaultCharset() As [String] Implements IHTMLDocument2.defaultCharset
            Get
                Return _document.defaultCharset
            End Get
            Set(value As [String])
                _document.defaultCharset = value
            End Set
        End Property

        Public Property designMode() As [String] Implements IHTMLDocument2.designMode
            Get
                Return _document.designMode
            End Get
            Set(value As [String])
                _document.designMode = value
            End Set
        End Property

        ''' <summary>
        ''' Setting domain forwards the string as is. Any rejection or exception comes from the
        ''' wrapped document.
        ''' </summary>
        Public Property domain() As [String] Implements IHTMLDocument2.domain
            Get
                Return _document.domain
            End Get
            Set(value As [String])
                _document.domain = value
            End Set
        End Property

        Public Function elementFromPoint(x As Integer, y As Integer) As IHTMLElement Implements IHTMLDocument2.elementFromPoint
            ' The collection and element properties return the document's own objects, but
            ' this result is wrapped in a new priteviaElement扩展对象 on each call. Two calls for
            ' the same point therefore return different objects.
            Return New priteviaElement扩展对象(_document.elementFromPoint(x, y))
        End Function

        Public ReadOnly Property embeds() As IHTMLElementCollection Implements IHTMLDocument2.embeds
            Get
                Return _document.embeds
            End Get
        End Property

        ''' <summary>
        ''' When the arguments are omitted, showUI False and value Nothing are passed through. The
        ''' Boolean result is the wrapped document's own.
        ''' </summary>
        Public Function execCommand(cmdID As [String], Optional showUI As Boolean = False, Optional value As [Object] = Nothing) As Boolean Implements IHTMLDocument2.execCommand
            Return _document.execCommand(cmdID, showUI, value)
        End Function

        Public Function execCommandShowHelp(cmdID As [String]) As Boolean Implements IHTMLDocument2.execCommandShowHelp
            Return _document.execCommandShowHelp(cmdID)
        End Function

        Public Property expando() As Boolean Implements IHTMLDocument2.expando
            Get
                Return _document.expando
            End Get
            Set(value As Boolean)
                _document.expando = value
            End Set
        End Property

        Public Property fgColor() As [Object] Implements IHTMLDocument2.fgColor
            Get
                Return _document.fgColor
            End Get
            Set(value As [Object])
                _document.fgColor = value
            End Set
        End Property

        Public ReadOnly Property fileCreatedDate() As [String] Implements IHTMLDocument2.fileCreatedDate
            Get
                Return _document.fileCreatedDate
            End Get
        End Property

        Public ReadOnly Property fileModifiedDate() As [String] Implements IHTMLDocument2.fileModifiedDate
            Get
                Return _document.fileModifiedDate
            End Get
        End Property

        Public ReadOnly Property fileSize() As [String] Implements IHTMLDocument2.fileSize
            Get
                Return _document.fileSize
            End Get
        End Property

        Public ReadOnly Property fileUpdatedDate() As [String] Implements IHTMLDocument2.fileUpdatedDate
            Get
                Return _document.fileUpdatedDate
            End Get
        End Property

        Public ReadOnly Property forms() As IHTMLElementCollection Implements IHTMLDocument2.forms
            Get
                Return _document.forms
            End Get
        End Property

        ''' <summary>
        ''' Returns the document's FramesCollection directly, so frame access is not routed through
        ''' any wrapper here.
        ''' </summary>
        Public ReadOnly Property frames() As FramesCollection Implements IHTMLDocument2.frames
            Get
                Return _document.frames
            End Get
        End Property

        Public ReadOnly Property images() As IHTMLElementCollection Implements IHTMLDocument2.images
            Get
                Return _document.images
            End Get
        End Property

        Public ReadOnly Property lastModified() As [String] Implements IHTMLDocument2.lastModified
            Get
                Return _document.lastModified
            End Get
        End Property

        Public Property linkColor() As [Object] Implements IHTMLDocument2.linkColor
            Get
                Return _document.linkColor
            End Get
            Set(value As [Object])
                _document.linkColor = value
            End Set
        End Property

        Public ReadOnly Property links() As IHTMLElementCollection Implements IHTMLDocument2.links
            Get
                Return _document.links
            End Get
        End Property

        ''' <summary>
        ''' The location object is the document's own, so navigation done through it acts on the
        ''' real document.
        ''' </summary>
        Public ReadOnly Property location() As HTMLLocation Implements IHTMLDocument2.location
            Get
                Return _document.location
            End Get
        End Property

        Public ReadOnly Property mimeType() As [String] Implements IHTMLDocument2.mimeType
            Get
                Return _document.mimeType
            End Get
        End Property

        Public ReadOnly Property nameProp() As [String] Implements IHTMLDocument2.nameProp
            Get
                Return _document.nameProp
            End Get
        End Property

    End Class
#End Region
#End Region


End Class
