' Declares two interfaces of read/write String properties: one is named after HTML global
' attributes and the other after the on-event attributes. An implementing element type therefore
' keeps each attribute as raw text, and nothing here reads, checks or converts the values.
Namespace Html
    ''' <summary>
    ''' HTML元素属性接口
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface HTML元素属性接口
        ''' <summary>
        ''' These names are part of the contract as written, acceskey and contentextmenu included,
        ''' and an Implements clause must cite them with this spelling.
        ''' </summary>
        Property acceskey() As String
        ''' <summary>
        ''' Class is a Visual Basic keyword, so the brackets are needed for a property named class.
        ''' </summary>
        Property [class]() As String
        Property contenteditable() As String
        Property contentextmenu() As String
        Property dir() As String
        Property draggable() As String
        Property id() As String
        Property irrelevant() As String
        Property lang() As String
        Property ref() As String
        Property registrationmark() As String
        Property style() As String
        Property tabindex() As String
        Property template() As String
        Property title() As String
    End Interface
    ''' <summary>
    ''' HTML元素事件接口
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface HTML元素事件接口
        ''' <summary>
        ''' Each handler property holds script text as a String, not a delegate, so assigning one
        ''' runs nothing in .NET.
        ''' </summary>
        Property onabort() As String
        Property onbeforeonload() As String
        Property onblur() As String
        Property onchange() As String
        Property onclick() As String
        Property oncontextmenu() As String
        Property ondblclick() As String
        Property ondrag() As String
        Property ondragend() As String
        Property ondragenter() As String
        Property ondragleave() As String
        Property ondragover() As String
        Property ondragstart() As String
        Property ondrop() As String
        Property onerror() As String
        Property onfocus() As String
        Property onkeydown() As String
        Property onkeypress() As String
        Property onkeyup() As String
        Property onload() As String
        Property onmessage() As String
        Property onmousedown() As String
        Property onmousemove() As String
        Property onmouseover() As String
        Property onmouseout() As String
        Property onmouseup() As String
        Property onmousewheel() As String
        Property onreset() As String
        Property onresize() As String
        Property onscroll() As String
        Property onselect() As String
        Property onsubmit() As String
        Property onunload() As String
    End Interface
End Namespace
