' Abstract base for HTML tree nodes: each node holds its owning document, a parent link, a child
' list and an attribute list, and child changes are reported to the owning document. Markup flows
' two ways. Reading 外部代码 or 内部代码 walks the children recursively and writes tab-indented tags,
' attributes and text. Setting 内部代码 on a non-text, non-attribute node clears its children and
' hands the string to a 遍历树 walker, whose event handlers here cut each chunk's inner content into
' complete tag chunks and turn each selected chunk into a text, comment or element node appended
' to its parent's attached node. Both directions rely on the shared private string-scanning
' helpers at the end of the class.
Imports System.Collections.ObjectModel
Imports 公共 = AlriTia.midalix.浏览器.内核.扩展标记类库.公共


Namespace Html
    
    'HTML节点是HTML属性类和HTML元素类的主要基类，也能实现完全自定义的HTML节点类型。
    Public MustInherit Class HTML节点 '全新创建的时候，无子节点、无属性集。
        Friend _名称 As String '描述此HTML节点的名称。对于元素来讲就是标记名称；对于文本节点来讲就是#text；对于collection节点来讲就是#document.collection;对于document节点来讲就是#document
        Friend 控件 As System.Windows.Forms.NativeWindow '暂时定义为NativeWindow，实际当中可能会具体扩展为具体的编程对象。
        Friend _所属文档 As HTML文档 '代表创建此节点的所属文档
        ''' <summary>
        ''' Set only by 追加子节点; the root of a tree keeps Nothing, which ends the upward walk in
        ''' 父容器节点.
        ''' </summary>
        Private _父节点 As HTML节点
        Private _子节点集 As New HTML节点列表()
        ''' <summary>
        ''' Every node owns an attribute list, but the 属性集 property exposes it only for element
        ''' nodes.
        ''' </summary>
        Private _属性集 As New HTML属性列表(Me)
        ''' <summary>
        ''' A fresh GUID string is assigned once in the constructor and never changed afterwards.
        ''' </summary>
        Private _内部唯一标识 As String
        Friend MustOverride Function 副本() As HTML节点
        '给新创建的节点加入到文档内。
        Friend Sub New(ByVal 所属文档 As HTML文档)

            ' A missing document is accepted only when the node being built is itself an HTML文档;
            ' any other node without a document throws before it gets an identifier.
            If 所属文档 IsNot Nothing OrElse (所属文档 Is Nothing AndAlso TypeOf Me Is HTML文档) Then
                _内部唯一标识 = Guid.NewGuid.ToString()
                _所属文档 = 所属文档
            Else
                Throw New Exception("所属文档不能为Nothing！")
            End If

        End Sub
        '向节点加入一个子节点。
        Friend Overridable Function 追加子节点(ByVal 新节点 As HTML节点) As HTML节点
            新节点._父节点 = Me
            ' The parent link is set before the list add, and the method returns whatever the
            ' child list's Add hands back rather than 新节点 itself.
            Dim 添加后的子节点 As HTML节点 = _子节点集.Add(新节点)
            If Me._所属文档 IsNot Nothing Then
                ' The update is raised only after the child list has changed, and it carries the
                ' new child; a node with no owning document raises nothing.
                Me._所属文档.触发文档已被更新事件(新节点, HTML文档.文档更新类型.节点追加)
            End If
            Return 添加后的子节点
        End Function
        '删除所有子节点
        Friend Overridable Sub 除移所有()
            _子节点集.RemoveAll()
            If Me._所属文档 IsNot Nothing Then
                ' Unlike the other two mutators, this update carries Me, the parent that was
                ' emptied, because no single child is involved.
                Me._所属文档.触发文档已被更新事件(Me, HTML文档.文档更新类型.清空子节点)
            End If
        End Sub
        '删除指定子节点
        Friend Overridable Sub 除移(ByVal 要除移的节点 As HTML节点)
            _子节点集.Remove(要除移的节点)
            If Me._所属文档 IsNot Nothing Then
                ' The update carries the node that was removed, not its former parent.
                Me._所属文档.触发文档已被更新事件(要除移的节点, HTML文档.文档更新类型.节点除移)
            End If

        End Sub

        '获编历集合的枚举器接口
        Public Function GetEnumerator() As System.Collections.IEnumerator '实现该方法。
            ' Enumerating a node yields only its children; attributes are reached through 属性集.
            Return _子节点集.GetEnumerator
        End Function
        '严格为获取属性用，节点的属性可以通过属性集来进行访问。
        Friend Overridable ReadOnly Property 名称 As String
            Get
                Return _名称
            End Get
        End Property
        '内部唯一标识。
        Friend Overridable ReadOnly Property 内部唯一标识 As String
            Get
                Return _内部唯一标识
            End Get
        End Property
        '所属文档。
        Friend Overridable ReadOnly Property 所属文档 As HTML文档
            Get
                Return Me._所属文档
            End Get
        End Property
        '节点类型
        Friend Overridable ReadOnly Property 节点类型 As HTML节点类型
            Get
                ' Checks run in this order and the first match wins; a subclass matching none of
                ' the five falls off the end and yields the enum's default value.
                If TypeOf Me Is HTML元素 Then Return HTML节点类型.元素
                If TypeOf Me Is HTML属性 Then Return HTML节点类型.属性
                If TypeOf Me Is HTML文本 Then Return HTML节点类型.文本
                If TypeOf Me Is HTML文档 Then Return HTML节点类型.文档
                If TypeOf Me Is HTML注释 Then Return HTML节点类型.注释
            End Get
        End Property
        '获取子节点集合
        Friend ReadOnly Property 子节点集 As HTML节点列表
            Get
                Return _子节点集
            End Get
        End Property
        '首节点
        Friend Overridable ReadOnly Property 首节点 As HTML节点
            Get
                Return _子节点集(0)
            End Get
        End Property
        '尾节点
        Friend Overridable ReadOnly Property 尾节点 As HTML节点
            Get
                Return _子节点集(_子节点集.Count - 1)
            End Get
        End Property
        '父节点
        Friend Overridable ReadOnly Property 父节点 As HTML节点
            Get
                Return Me._父节点
            End Get
        End Property
        '父容器节点
        Friend Overridable ReadOnly Property 父容器节点 As HTML节点 '跳过a元素、b元素、span元素，而向上查找直到找到一个容器元素为止。
            Get
                ' The walk starts at Me, but Me is never returned: the result is the nearest
                ' ancestor that is not an a, b or span element, or Nothing when only such elements
                ' lie above.
                Dim 当前最近的容器节点 As HTML节点 = Me
                While 当前最近的容器节点.父节点 IsNot Nothing
                    当前最近的容器节点 = 当前最近的容器节点.父节点
                    If TypeOf 当前最近的容器节点 Is HTMLa元素 Then Continue While
                    If TypeOf 当前最近的容器节点 Is HTMLb元素 Then Continue While
                    If TypeOf 当前最近的容器节点 Is HTMLspan元素 Then Continue While
                    Return 当前最近的容器节点
                End While
                Return Nothing
            End Get
        End Property

        '属性集，只有元素节点才能获取。
        Friend ReadOnly Property 属性集 As HTML属性列表
            Get
                ' Text, comment, attribute and document nodes get Nothing here even though they
                ' hold a list, so callers must test for Nothing before iterating.
                If 节点类型 = HTML节点类型.元素 Then
                    Return _属性集
                End If
                Return Nothing
            End Get
        End Property
        '连同节点自身标记和属性在内的代码。
        Friend Overridable ReadOnly Property 外部代码 As String
            Get
                Dim 当前节点 As HTML节点 = Me
                Dim s As String = ""
                Dim Result As String = "<"
                If 名称.Length > 0 Then
                    ' A name beginning with "#" gets no tag of its own; the node's output is just
                    ' its inner code.
                    If 名称.Substring(0, 1) = "#" Then
                        Result = Me.内部代码()
                    Else
                        Result &= 名称
                        If Me.属性集 IsNot Nothing Then
                            For Each HTML属性 As HTML属性 In Me.属性集
                                If HTML属性.是否被显式地设置 Then Result &= " " & HTML属性.名称 & "=" & """" & HTML属性.值 & """"
                            Next
                        End If
                        ' The depth-1 walker is used so each child line sits one tab deeper than
                        ' this node's own opening tag.
                        s = 获取节点内部代码2(Me)
                        ' The walker ends every child line with vbCrLf, so the last pair is
                        ' dropped here and then added back explicitly before the closing tag.
                        If s.Length >= 2 AndAlso s.Substring(s.Length - 2, 2) = vbCrLf Then s = s.Substring(0, s.Length - 2) '删除最后一个\r\n，因为节点和节点之间有\r\n顺延的缘故。
                        ' An empty string also counts as blank, so a childless element is written
                        ' as a self-closing tag, e.g. "<br/>".
                        If 字符串完全由空位组成(s) Then
                            If Not TypeOf Me Is HTML注释 Then
                                Result &= "/>" & vbCrLf
                            Else
                                ' A comment's content goes after its name and is closed with
                                ' "-->", so the whole comment comes out on one line.
                                Result &= CType(当前节点, HTML注释).内容 & "-->" & vbCrLf
                            End If
                        Else
                            ' For a div with explicit class="x" and one text child "hi", s is a
                            ' tab plus "hi", giving "<div class="x">", a line break, the indented
                            ' "hi", a line break and "</div>".
                            Result &= ">" & vbCrLf & s & vbCrLf & "</" & 名称 & ">"
                        End If
                    End If
                End If
                Return Result
            End Get
        End Property
        '获取与设置节点自身的内部代码
        Friend Overridable Property 内部代码 As String
            Get
                ' The depth-0 walker puts top-level children flush left, because there is no
                ' enclosing tag of this node in the output.
                Dim s As String = 获取节点内部代码(Me)
                If s.Length >= 2 AndAlso s.Substring(s.Length - 2, 2) = vbCrLf Then s = s.Substring(0, s.Length - 2) '删除最后一个\r\n，因为节点和节点之间有\r\n顺延的缘故。
                Return s
            End Get
            Set(ByVal value As String)
                ' Setting code on an attribute is ignored. On other non-text nodes the code is
                ' parsed and the result replaces the existing children.
                If TypeOf Me Is HTML文本 Then
                    CType(Me, HTML文本).值 = value
                ElseIf TypeOf Me Is HTML属性 Then
                    Return
                Else
                    除移所有()
                    解析(value)
                End If

            End Set
        End Property
        '获取子节点集合
        Default Friend Overloads Overridable ReadOnly Property 成员(ByVal 标记名称 As String) As HTML元素
            Get
                ' Only direct children are searched, and the name comparison is a plain string
                ' equality; the first matching element wins, and Nothing is returned when none
                ' matches.
                For Each 子节点 As HTML节点 In _子节点集
                    If TypeOf 子节点 Is HTML元素 AndAlso 子节点.名称 = 标记名称 Then Return CType(子节点, HTML元素)
                Next
                Return Nothing
            End Get
        End Property

        '解析器事件
        Private Sub 解析器_获取节点名称(ByVal sender As Object, ByVal e As 公共.遍历树(Of String, HTML节点).遍历树获取节点名称事件参数)
            ' Every node name is reported as empty; nodes are told apart by their chunk text only.
            e.节点名称 = ""
        End Sub
        Private Sub 解析器_获取子节点事件(ByVal sender As Object, ByVal e As 公共.遍历树(Of String, HTML节点).遍历树获取子节点事件参数)
            Dim 子节点数据列表 As New Collection(Of String)
            Dim 起始位置 As Integer = 1
            ' Script content is never split, so a script element gets no child nodes and its body
            ' is not parsed as markup.
            Dim 剩余代码 As String = If(获取标记(e.当前节点).ToLower = "script", "", 获取内部内容(e.当前节点))
            Dim 当前节点HTML As String = ""
            ' Each pass cuts one complete chunk from the front of the remaining code and removes
            ' its first occurrence. Blank text left before the next "<" is skipped by 获取标记, and a
            ' blank remainder ends the loop.
            While Not 字符串完全由空位组成(剩余代码)
                当前节点HTML = 获取一个完整标记内容(剩余代码, 起始位置)
                子节点数据列表.Add(当前节点HTML)
                剩余代码 = Replace(剩余代码, 当前节点HTML, "", 1, 1)
            End While

            e.当前节点的子节点 = 子节点数据列表

        End Sub
        Private Sub 解析器_获取筛选条件事件(ByVal sender As Object, ByVal e As 公共.遍历树(Of String, HTML节点).遍历树筛选条件事件参数)
            ' Every chunk is accepted, so every piece of markup becomes a node.
            e.筛选条件 = True
        End Sub
        Private Sub 解析器_有节点被选中(ByVal sender As Object, ByVal e As 公共.遍历树(Of String, HTML节点).遍历树选中节点事件参数)
            Dim 完整标记内容 As String = e.被选中的节点数据.节点
            Dim 标记名称 As String = 获取标记(完整标记内容)
            Dim 属性集 As Dictionary(Of String, String)
            Dim 节点附加对象 As HTML节点 = Nothing
            Dim KV As KeyValuePair(Of String, String)

            属性集 = Nothing
            ' A parent whose chunk is Nothing is the root, so Me is bound to it and top-level
            ' chunks become Me's children.
            If e.父节点数据.节点 Is Nothing Then e.父节点数据.节点的附加对象 = Me '把自己做为根。
            If 标记名称 = "" Then '文本或根
                节点附加对象 = 所属文档.创建文本(除去字符串前后空位(e.被选中的节点数据.节点))
            ElseIf 标记名称.StartsWith("!--") Then
                ' The first "<!--" is removed, then the text is reversed so that removing the
                ' first ">--" strips the trailing "-->". For "<!-- a -->" this gives " a -->",
                ' then ">-- a " reversed, then " a ", which is reversed back to " a ".
                Dim 完整标记内容CA() As Char = Replace(CStr(完整标记内容.Clone()), "<!--", "", 1, 1).ToCharArray
                Array.Reverse(完整标记内容CA)
                完整标记内容CA = Replace(CharArray转为String(完整标记内容CA), ">--", "", 1, 1).ToCharArray
                Array.Reverse(完整标记内容CA)
                节点附加对象 = 所属文档.创建注释(CharArray转为String(完整标记内容CA))
            Else
                节点附加对象 = 所属文档.创建元素(标记名称)
            End If

            属性集 = 获取属性集合(获取整个标记头(e.被选中的节点数据.节点))
            ' A text chunk has no tag name, so its dictionary is empty. This means 属性集,
            ' which is Nothing for non-elements, is never touched.
            For Each KV In 属性集
                节点附加对象.属性集.追加属性(所属文档.创建属性(KV.Key, KV.Value, True))
            Next
            ' The new node is stored on this chunk's data so that its own children, when selected
            ' later, can append to it through 父节点数据.
            e.被选中的节点数据.节点的附加对象 = 节点附加对象
            ' Appending goes through 追加子节点, so each parsed node also raises the document's
            ' node-appended update.
            e.父节点数据.节点的附加对象.追加子节点(e.被选中的节点数据.节点的附加对象)
        End Sub

        '=====================内部由函数======================
        Private Sub 解析(ByVal 代码 As String)
            ' The walker works on the raw code string; the four handlers registered below supply
            ' names, child chunks, the filter and node creation.
            Dim 遍历树 As New 公共.遍历树(Of String, HTML节点)(代码)
            AddHandler 遍历树.获取节点名称, New 公共.遍历树(Of String, HTML节点).获取节点名称EventHandler(AddressOf 解析器_获取节点名称)
            AddHandler 遍历树.获取子节点事件, New 公共.遍历树(Of String, HTML节点).获取子节点事件EventHandler(AddressOf 解析器_获取子节点事件)
            AddHandler 遍历树.获取筛选条件事件, New 公共.遍历树(Of String, HTML节点).获取筛选条件事件EventHandler(AddressOf 解析器_获取筛选条件事件)
            AddHandler 遍历树.有节点被选中, New 公共.遍历树(Of String, HTML节点).有节点被选中EventHandler(AddressOf 解析器_有节点被选中)
            遍历树.启动遍历(True)
        End Sub
        Private Function 获取节点内部代码2(ByVal 当前节点 As HTML节点) As String
            ' A Static local in an instance method is kept per node instance. The increment and
            ' decrement around the recursive call restore it, so each top-level call starts at 1
            ' as long as no exception escapes.
            Static 递归深度 As Integer = 1
            Dim SingleHTML As String = ""
            Dim Result As String = ""

            ' These tests look at Me, not 当前节点, so they short-circuit only when the node that
            ' started the walk is text or an attribute; recursive calls on child elements always
            ' reach the loop.
            If TypeOf Me Is HTML文本 Then Return CType(Me, HTML文本).值 & vbCrLf
            If TypeOf Me Is HTML属性 Then Return ""
            For Each 子节点 As HTML节点 In 当前节点.子节点集
                '先检查结构的异常和初始化
                If TypeOf 子节点 Is HTML文本 Then
                    ' Text children are written on their own indented line and never recursed
                    ' into.
                    Result &= 缩进(递归深度) & CType(子节点, HTML文本).值 & vbCrLf
                    Continue For
                End If

                Result &= 缩进(递归深度) & "<" & 子节点.名称
                If 子节点.属性集 IsNot Nothing Then
                    For Each HTML属性 As HTML属性 In 子节点.属性集
                        If HTML属性.是否被显式地设置 Then Result &= " " & HTML属性.名称 & "=" & """" & HTML属性.值 & """"
                    Next
                End If
                递归深度 += 1
                ' The child's inner code is built one level deeper, and the closing tag below uses
                ' the restored depth so it lines up with the opening tag.
                SingleHTML = 获取节点内部代码2(子节点)
                递归深度 -= 1
                If 字符串完全由空位组成(SingleHTML) Then
                    If Not TypeOf 子节点 Is HTML注释 Then
                        ' A blank result from the child, including "", makes the child
                        ' self-closing, exactly as in 外部代码.
                        Result &= "/>" & vbCrLf
                    Else
                        Result &= CType(子节点, HTML注释).内容 & "-->" & vbCrLf
                    End If
                Else
                    Result &= ">" & vbCrLf & SingleHTML & 缩进(递归深度) & "</" & 子节点.名称 & ">" & vbCrLf
                End If
            Next
            Return Result
        End Function
        Private Function 获取节点内部代码(ByVal 当前节点 As HTML节点) As String
            ' This walker is identical to 获取节点内部代码2 except that its own per-instance depth starts
            ' at 0, which leaves top-level children unindented for 内部代码.
            Static 递归深度 As Integer = 0
            Dim SingleHTML As String = ""
            Dim Result As String = ""

            If TypeOf Me Is HTML文本 Then Return CType(Me, HTML文本).值 & vbCrLf
            If TypeOf Me Is HTML属性 Then Return ""
            For Each 子节点 As HTML节点 In 当前节点.子节点集
                '先检查结构的异常和初始化
                If TypeOf 子节点 Is HTML文本 Then
                    Result &= 缩进(递归深度) & CType(子节点, HTML文本).值 & vbCrLf
                    Continue For
                End If

                Result &= 缩进(递归深度) & "<" & 子节点.名称
                If 子节点.属性集 IsNot Nothing Then
                    For Each HTML属性 As HTML属性 In 子节点.属性集
                        If HTML属性.是否被显式地设置 Then Result &= " " & HTML属性.名称 & "=" & """" & HTML属性.值 & """"
                    Next
                End If
                递归深度 += 1
                SingleHTML = 获取节点内部代码(子节点)
                递归深度 -= 1
                If 字符串完全由空位组成(SingleHTML) Then
                    If Not TypeOf 子节点 Is HTML注释 Then
                        Result &= "/>" & vbCrLf
                    Else
                        Result &= CType(子节点, HTML注释).内容 & "-->" & vbCrLf
                    End If
                Else
                    Result &= ">" & vbCrLf & SingleHTML & 缩进(递归深度) & "</" & 子节点.名称 & ">" & vbCrLf
                End If
            Next
            Return Result

        End Function
        ''' <summary>
        ''' Trims using 字符是否空位's idea of blank. For "  ab " the first non-blank is at 1-based
        ''' position 3 and the last at 4, giving Substring(2, 2) = "ab".
        ''' </summary>
        Private Shared Function 除去字符串前后空位(ByVal s As String) As String
            Dim 起始处 As Integer = 0
            Dim 末处 As Integer = 0
            For i As Integer = 1 To s.Length
                Dim 当前字符 = s.Substring(i - 1, 1)
                If Not 字符是否空位(当前字符) Then
                    起始处 = i
                    Exit For
                End If
            Next
            For i As Integer = s.Length To 1 Step -1
                Dim 当前字符 = s.Substring(i - 1, 1)
                If Not 字符是否空位(当前字符) Then
                    末处 = i
                    Exit For
                End If
            Next
            If 起始处 > 末处 Then Return ""
            Return s.Substring(起始处 - 1, 末处 - 起始处 + 1)
        End Function
        ''' <summary>
        ''' Repeats c n times, so a depth of 0 or less yields "".
        ''' </summary>
        Private Shared Function 缩进(ByVal n As Integer, Optional ByVal c As String = vbTab) As String
            Dim q As String = ""
            For m As Integer = 1 To n
                q &= c
            Next
            Return q
        End Function
        ''' <summary>
        ''' Comments ("!--") and text ("") yield an empty dictionary. Otherwise scanning starts at
        ''' name length + 2, the 1-based position just after "&lt;" and the name, because the head
        ''' always begins with "&lt;".
        ''' </summary>
        Private Shared Function 获取属性集合(ByVal 一个完整标记头 As String) As Dictionary(Of String, String)
            Dim 属性集合 As New Dictionary(Of String, String)

            Dim 开始位置 As Integer
            Dim 一个属性 As KeyValuePair(Of String, String)
            Dim 标记名称 = 获取标记(一个完整标记头)

            If 标记名称 = "!--" OrElse 标记名称 = "" Then Return 属性集合 '注释节点没有属性集
            开始位置 = 标记名称.Length + 2
            一个属性 = 获取一个属性(一个完整标记头, 开始位置)
            ' Parsing stops at the first empty key. A repeated attribute name makes Add throw
            ' ArgumentException, which is swallowed, so the first value is kept.
            Do Until 一个属性.Key = ""
                Try
                    属性集合.Add(一个属性.Key, 一个属性.Value)
                Catch ex As ArgumentException

                End Try
                一个属性 = 获取一个属性(一个完整标记头, 开始位置)
            Loop
            Return 属性集合
        End Function
        ''' <summary>
        ''' Scans the head from 开始位置 for one name=value pair and, on success, moves 开始位置 to just
        ''' past the value. For "&lt;div class="x" id=y&gt;" from 5, the name spans positions 6–10
        ''' ("class") and the value position 13 ("x"), and 开始位置 becomes 15. The next call yields
        ''' ("id","y") and sets 21, and the third yields ("","").
        ''' </summary>
        Private Shared Function 获取一个属性(ByVal 一个完整标记头 As String, ByRef 开始位置 As Integer) As KeyValuePair(Of String, String)
            Dim 属性名称起始标记 As Boolean
            Dim 属性值起始标记 As Boolean
            Dim 属性名称开始位置 As Integer
            Dim 属性名称结束位置 As Integer
            Dim 属性值开始位置 As Integer
            Dim 属性值结束位置 As Integer
            Dim 属性名称起始处结束标记 As Boolean
            Dim 属性值起始处结束标记 As Boolean
            Dim 获取到一个属性完成 As Boolean
            Dim 属性名 As String = ""
            Dim 属性值 As String = ""
            Dim 属性名左引号已出现 As Boolean
            Dim 检查到属性范围 As Boolean
            Dim 当前字符 As String
            Dim 当前字符位置 As Integer

            属性名称起始标记 = False : 属性名称结束位置 = 0 : 属性名称起始处结束标记 = False : 属性名左引号已出现 = False
            属性值起始标记 = False : 属性值开始位置 = 0 : 属性值结束位置 = 0 : 属性值起始处结束标记 = False
            获取到一个属性完成 = False : 检查到属性范围 = False
            ' 开始位置 only advances when a value's end is found inside this loop; otherwise it keeps
            ' the value it came in with.
            For 当前字符位置 = 开始位置 To 一个完整标记头.Length '开始将字符串遍历
                当前字符 = 一个完整标记头.Substring(当前字符位置 - 1, 1)
                If Not 字符是否空位(当前字符) AndAlso Not 属性名称起始标记 Then
                    属性名称起始标记 = True
                    属性名称开始位置 = 当前字符位置
                End If
                ' The first quote after the name has started sets 属性名左引号已出现. Despite its name, the
                ' flag covers quoted values, whose inner blanks and "=" then do not end anything.
                If 当前字符 = """" AndAlso Not 属性名左引号已出现 AndAlso 属性名称起始标记 Then
                    属性名左引号已出现 = True
                Else
                    ' An unquoted blank or "=" after the name has started fixes the name's last
                    ' position.
                    If 字符是否空位(当前字符) OrElse 当前字符 = "=" Then
                        If 属性名称起始标记 AndAlso Not 属性名称起始处结束标记 AndAlso Not 属性名左引号已出现 Then
                            属性名称起始处结束标记 = True : 属性名称结束位置 = 当前字符位置 - 1
                        End If
                    End If
                    ' The first unquoted "=" after a finished name switches the scan to looking
                    ' for the value.
                    If 当前字符 = "=" AndAlso 属性名称起始处结束标记 AndAlso Not 属性值起始处结束标记 AndAlso Not 属性名左引号已出现 Then '开始处理属性值
                        属性值起始处结束标记 = True
                    Else
                        If Not 字符是否空位(当前字符) AndAlso 当前字符 <> """" Then
                            ' The value starts at the first non-blank, non-quote character after
                            ' that "=".
                            If 属性值起始处结束标记 AndAlso Not 属性值起始标记 Then '检测属性值文本的开始
                                属性值起始标记 = True : 属性值开始位置 = 当前字符位置
                            End If
                        End If
                        If 当前字符 = """" Then
                            ' The closing quote clears the flag so the test below can end the
                            ' value on this character.
                            If 属性名左引号已出现 Then 属性名左引号已出现 = False
                        End If
                        ' Unquoted blanks or ">" and quote characters fall through to the end
                        ' test; any other character just continues the scan.
                        If (字符是否空位(当前字符) OrElse 当前字符 = ">") AndAlso Not 属性名左引号已出现 Then
                        ElseIf 当前字符 <> """" Then
                            Continue For
                        End If
                        ' A value ends at its closing quote, or at whitespace or ">" when unquoted. Its
                        ' last 1-based position is one before that character.
                        If 属性值起始标记 AndAlso Not 检查到属性范围 Then 检查到属性范围 = True : 属性值结束位置 = 当前字符位置 - 1 : 开始位置 = 当前字符位置 + 1 : Exit For
                    End If
                End If
            Next
            属性名 = 获取两个位置之间的字符串(一个完整标记头, 属性名称开始位置 - 1, 属性名称结束位置 + 1)
            属性值 = 获取两个位置之间的字符串(一个完整标记头, 属性值开始位置 - 1, 属性值结束位置 + 1)
            ' With no name found, both positions stay 0 and 获取两个位置之间的字符串 gets p1 = -1, so the key
            ' is "" and the caller's loop stops.
            Return New KeyValuePair(Of String, String)(属性名, 属性值)
        End Function
        ''' <summary>
        ''' For "&lt;div class=x&gt;hi&lt;/div&gt;", "&lt;" is at index 0 and the first "&gt;" at
        ''' 1-based 13, so e = 14 and the result is Substring(0, 13) = "&lt;div class=x&gt;".
        ''' </summary>
        Private Shared Function 获取整个标记头(ByVal 一个完整标记内容 As String) As String
            Dim s As Integer = 获取标记头前面的位置(一个完整标记内容)
            Dim e As Integer = 获取标记头的结束位置(一个完整标记内容) + 1
            If s < 0 Then Return ""
            Return 获取两个位置之间的字符串(一个完整标记内容, s, e)
        End Function
        Private Shared Function 获取内部内容(ByVal s As String) As String
            ' Only a "<" that is not part of "</" counts. For "<p>hi</p>" the head ends at 3 and
            ' the last "</" begins at 6, giving Substring(3, 2) = "hi"; a plain text chunk yields
            ' "".
            If Replace(s, "</", "").IndexOf("<") >= 0 Then
                Return 获取两个位置之间的字符串(s, 获取标记头的结束位置(s), 获取标记尾的开始位置(s))
            Else
                Return ""
            End If

        End Function
        ''' <summary>
        ''' Returns the 1-based position of the first "&gt;", or 0 when there is none.
        ''' </summary>
        Private Shared Function 获取标记头的结束位置(ByVal 一个完整标记内容 As String) As Integer
            Dim 当前字符 As String = ""
            For i As Integer = 1 To 一个完整标记内容.Length
                当前字符 = 一个完整标记内容.Substring(i - 1, 1)
                If 当前字符 = ">" Then
                    Return i
                End If
            Next
            Return 0
        End Function
        ''' <summary>
        ''' Scans backwards and returns the 1-based position of the last "&lt;" that is directly
        ''' followed by "/". When there is no such pair it returns the length, which makes 获取内部内容
        ''' run to the end of the string.
        ''' </summary>
        Private Shared Function 获取标记尾的开始位置(ByVal 一个完整标记内容 As String) As Integer
            Dim 当前字符 As String = ""
            Dim 前一个字符 As String = ""
            For i As Integer = 一个完整标记内容.Length To 1 Step -1
                当前字符 = 一个完整标记内容.Substring(i - 1, 1)
                If 当前字符 = "<" And 前一个字符 = "/" Then
                    Return i
                Else
                    前一个字符 = 当前字符
                End If
            Next
            Return 一个完整标记内容.Length
        End Function
        ''' <summary>
        ''' Returns the first complete piece of WholeStr: leading text, a script block, a void tag,
        ''' a self-closing tag, or a tag together with its nested content and matching close.
        ''' </summary>
        Private Shared Function 获取一个完整标记内容(ByVal WholeStr As String, Optional ByVal 起始位置 As Integer = 1) As String
            Dim q As String
            Dim p As String
            Dim c As String
            Dim CurrPos As Integer
            Dim t As Integer
            Dim tg As String
            Dim 获取tag终端 As Boolean

            Dim 标记名称 = 获取标记(WholeStr)

            If 标记名称 = "" Then '文本
                ' tpos is the 0-based index of the first "<", or -1 when there is none. A string
                ' that starts with "<" but has no tag name looks for the next "<" from position 2,
                ' so the "<" stays part of the text.
                Dim tpos As Integer = InStr(WholeStr, "<") - 1
                If tpos = 0 Then tpos = InStr(2, WholeStr, "<") - 1
                If tpos >= 0 Then
                    Return WholeStr.Substring(0, tpos)
                Else
                    Return WholeStr
                End If
            End If
            If 标记名称.ToLower = "script" Then
                ' Takes everything through the first "</script>", found case-insensitively;
                ' InStr's 1-based index plus the 9-character length minus 1 gives the count.
                Return WholeStr.Substring(0, InStr(WholeStr.ToLower, "</script>") + "</script>".Length - 1)
            End If
            If 标记是否空标记(标记名称.ToLower) Then
                ' A void tag ends at its first ">"; InStr's 1-based position of ">" is exactly the
                ' length up to and including it.
                Return WholeStr.Substring(0, InStr(WholeStr, ">"))
            End If
            Dim sTagPos As Integer = 获取标记头前面的位置(WholeStr)
            Dim sTagFPos As Integer = 获取一个完整标记的简尾后面的位置(WholeStr)
            Dim ePos As Integer = 0
            t = 0
            q = ""
            p = ""
            c = ""
            获取tag终端 = False
            tg = ""
            ' A "/>" found before a second opening tag means the chunk is self-closing, e.g.
            ' "<x/>rest" gives 5 here and Substring(0, 4) = "<x/>".
            If sTagFPos > 0 Then
                Return 获取两个位置之间的字符串(WholeStr, sTagPos, sTagFPos)
            End If
            If sTagPos = -1 Then Return WholeStr  '似乎是文本。
            ' t counts open tags. For "<p><b>x</b></p>y", "<p" and "<b" raise t to 2, and the ">"
            ' of "</b>" and then of "</p>" lower it. When t reaches 0 at position 15, ePos = 16
            ' and the result is "<p><b>x</b></p>".
            For CurrPos = 起始位置 To WholeStr.Length
                p = WholeStr.Substring(CurrPos - 1, 1)
                c = 获取字符位置的后N个位置组成的字符串(WholeStr, CurrPos)
                ' An opening tag records its name in tg for the void-tag test, while "</" marks
                ' that the next ">" closes a tag.
                If p = "<" Then
                    If c <> "/" Then
                        t = t + 1
                        tg = 获取标记(WholeStr.Substring(CurrPos - 1))
                        获取tag终端 = False
                    Else
                        获取tag终端 = True
                    End If
                End If
                ' A ">" lowers the count when it ends a closing tag (unless "\" precedes it), ends
                ' a void tag, follows "/" (self-closing), or follows "-" (end of a comment).
                If p = ">" Then
                    If q <> "\" AndAlso 获取tag终端 Then
                        t = t - 1
                    ElseIf p = ">" AndAlso 标记是否空标记(tg) AndAlso 获取tag终端 = False Then
                        t = t - 1 : 获取tag终端 = True
                    ElseIf q = "/" AndAlso 获取tag终端 = False Then
                        t = t - 1 : 获取tag终端 = True
                    ElseIf q = "-" AndAlso 获取tag终端 = False Then
                        t = t - 1 : 获取tag终端 = True
                    End If
                End If
                If t = 0 Then
                    If 获取tag终端 Then
                        ePos = CurrPos + 1
                        获取tag终端 = False
                        Exit For
                    End If
                End If
                q = p
            Next
            If ePos = 0 Then
                ' When the tags never balance, the chunk runs to the end of the string.
                ePos = WholeStr.Length '似乎是文本
            End If
            Return 获取两个位置之间的字符串(WholeStr, sTagPos, ePos)
        End Function
        ''' <summary>
        ''' Each listed name falls out of the Select and reaches Return True; only Case Else returns
        ''' False. The match is exact and case-sensitive, and the caller at the void-tag check
        ''' lower-cases the name first.
        ''' </summary>
        Private Shared Function 标记是否空标记(ByVal TagName As String) As Boolean
            Select Case TagName
                Case "meta"
                Case "br"
                Case "img"
                Case "input"
                Case "isindex"
                Case "area"
                Case "base"
                Case "basefont"
                Case "bgsound"
                Case "col"
                Case "embed"
                Case "frame"
                Case "keygen"
                Case "link"
                Case "nextid"
                Case "param"
                Case "plaintext"
                Case "spacer"
                Case "wbr"
                Case Else
                    Return False
            End Select
            Return True
        End Function
        ''' <summary>
        ''' Returns "" unless the first non-blank character is "&lt;". Otherwise it returns the text
        ''' after "&lt;" up to the first "&gt;", "/" or blank. "  &lt;div class=x&gt;" gives "div", and
        ''' "&lt;!-- a --&gt;" gives "!--".
        ''' </summary>
        Private Shared Function 获取标记(ByVal s As String) As String
            Dim 当前字符 As String
            Dim i, c As Integer
            Dim StartPos As Integer

            ' Any non-blank character before "<" means the string is not a tag, so the result is
            ' "".
            While i <= s.Length - 1
                If 字符是否空位(s.Chars(i)) Then
                Else
                    If s.Chars(i) = "<" Then
                        Exit While
                    End If
                    Return ""
                End If
                i = i + 1
            End While
            ' StartPos is the 1-based position of "<", so a string with no unescaped "<" gives -1
            ' + 1 = 0 and returns "". The scan then begins on the "<" itself.
            StartPos = 获取标记头前面的位置(s) + 1
            If StartPos = 0 Then Return ""
            c = StartPos
            While c <= s.Length
                当前字符 = s.Chars(c - 1)
                ' A name with none of these terminators, such as "<div", yields "" from the final
                ' Return.
                If 当前字符 = ">" Or 当前字符 = "/" Or 字符是否空位(当前字符) Then '"<div />"的情形
                    Return 获取两个位置之间的字符串(s, StartPos, c)
                End If
                c = c + 1
            End While
            Return ""
        End Function
        ''' <summary>
        ''' Returns the N characters just before 1-based position 字符位置, e.g. ("abcd", 3) gives "b",
        ''' or "" when fewer than N characters precede it.
        ''' </summary>
        Private Shared Function 获取字符位置的前N个位置组成的字符串(ByVal WholeStr As String, ByVal 字符位置 As Integer, Optional ByVal N As Integer = 1) As String
            If 字符位置 > N Then
                Return WholeStr.Substring(字符位置 - N - 1, N)
            End If
            Return ""
        End Function
        ''' <summary>
        ''' Returns the N characters just after 1-based position 字符位置, e.g. ("abcd", 2) gives "c",
        ''' or "" when fewer than N remain.
        ''' </summary>
        Private Shared Function 获取字符位置的后N个位置组成的字符串(ByVal WholeStr As String, ByVal 字符位置 As Integer, Optional ByVal N As Integer = 1) As String
            If 字符位置 + N > WholeStr.Length Then
                Return ""
            Else
                Return WholeStr.Substring(字符位置, N)
            End If
        End Function
        Private Shared Function 获取下一个空位(ByVal 字符位置 As Integer, ByVal WholeStr As String) As Integer
            Dim p2 As Integer = 0 : Dim p3 As Integer = InStr(字符位置, WholeStr, " ")
            If p3 > 0 And p3 < p2 Then p2 = p3
            p3 = InStr(字符位置, WholeStr, vbTab)
            If p3 > 0 And p3 < p2 Then p2 = p3
            p3 = InStr(字符位置, WholeStr, vbCr)
            If p3 > 0 And p3 < p2 Then p2 = p3
            p3 = InStr(字符位置, WholeStr, vbLf)
            If p3 > 0 And p3 < p2 Then p2 = p3
            p3 = InStr(字符位置, WholeStr, vbCrLf)
            If p3 > 0 And p3 < p2 Then p2 = p3
            Return p2
        End Function
        ''' <summary>
        ''' Returns the p2 - p1 - 1 characters starting at 0-based index p1. Callers pass (first
        ''' 1-based position - 1, last 1-based position + 1) to get an inclusive 1-based span. It
        ''' returns "" for a negative p1, p1 &gt;= p2 or p1 past the end, and the rest of the string
        ''' when p2 is past the end.
        ''' </summary>
        Private Shared Function 获取两个位置之间的字符串(ByVal WholeStr As String, ByVal p1 As Integer, ByVal p2 As Integer) As String
            '结构函数先要检查参数
            If p1 < 0 OrElse p1 >= p2 OrElse p1 >= WholeStr.Length Then Return ""
            If p2 > WholeStr.Length Then
                Return WholeStr.Substring(p1)
            End If
            Return WholeStr.Substring(p1, p2 - p1 - 1)
        End Function
        ''' <summary>
        ''' Returns the 0-based index of the first "&lt;" not preceded by a backslash, or -1 when
        ''' there is none.
        ''' </summary>
        Private Shared Function 获取标记头前面的位置(ByVal s As String) As Integer
            Dim x As String = ""
            Dim n As String = ""
            For i As Integer = 1 To s.Length
                n = s.Substring(i - 1, 1)
                If n = "<" And x <> "\" Then
                    Return i - 1
                Else
                    x = n
                End If
            Next
            Return -1
        End Function
        Private Shared Function 获取一个完整标记的简尾后面的位置(ByVal s As String) As Integer
            Dim currpos, prepos As Integer
            prepos = 0
            Dim p2 As String = ""
            Dim p1 As String = ""
            For currpos = 1 To s.Length
                p1 = s.Substring(currpos - 1, 1)
                If p1 = "<" And 获取字符位置的后N个位置组成的字符串(s, currpos) <> "/" Then
                    ' Closing tags are not counted; two opening tags seen before any "/>" means
                    ' the first tag is not self-closing, so 0 is returned.
                    prepos = prepos + 1  '为什么prepos只+1呢因为innerhtml里面的标记头已经被获取过了。

                End If
                If prepos >= 2 Then
                    Return 0
                End If
                ' currpos + 1 is one past the ">" so that 获取两个位置之间的字符串 from the "<" index includes
                ' the ">".
                If p1 = ">" And p2 = "/" Then
                    Return currpos + 1
                End If
                p2 = p1
            Next
            Return 0

        End Function
        ''' <summary>
        ''' Space, CR, LF, CRLF and tab count as blank; any other string does not.
        ''' </summary>
        Private Shared Function 字符是否空位(ByVal c As String) As Boolean
            Select Case c
                Case " " : Return True
                Case vbCr : Return True
                Case vbLf : Return True
                Case vbCrLf : Return True
                Case vbTab : Return True
            End Select
            Return False
        End Function
        ''' <summary>
        ''' An empty string has no non-blank character and so returns True, which the serializers
        ''' rely on to self-close childless elements.
        ''' </summary>
        Private Shared Function 字符串完全由空位组成(ByVal s As String) As Boolean
            Dim sa As Char() = s.ToCharArray()
            For Each c As Char In sa
                If 字符是否空位(c) = False Then Return False
            Next
            Return True
        End Function
        ''' <summary>
        ''' Builds the string by appending each character in array order.
        ''' </summary>
        Private Shared Function CharArray转为String(ByVal c As Char()) As String
            Dim Result As String = ""
            For Each u As Char In c
                Result &= u
            Next
            Return Result
        End Function
    End Class
End Namespace
