' Implements the abstract base of an XML-like node tree in which each node keeps a child list, an
' attribute list, its parent and its owning document, and reports child appends and removals to
' that document. Markup text comes from a recursive walk over the children: 内部代码 starts the walk
' at indent 0, and 外部代码 wraps the node's own start tag around a walk that starts at indent 1.
' Setting 内部代码 clears the children and parses the string with a 遍历树 whose events are answered
' here. One handler splits a node's inner content into top-level pieces, and another turns each
' selected piece into a text, comment or element node and appends it under its parent. The string
' helpers mix 1-based positions with 0-based indices, so the offsets passed between them must stay
' as written.
Imports AlriTia.midalix.浏览器.内核.扩展标记类库.公共
Imports AlriTia.midalix.浏览器.内核.扩展标记类库.解析事件


Namespace Xml
    Public MustInherit Class Xml节点
        Friend _名称 As String
        Friend _所属文档 As Xml文档
        Friend _父节点 As Xml节点

        ''' <summary>
        ''' Created per instance and handed out read-only through 子节点集; changes go through the
        ''' methods below, which also raise the document events.
        ''' </summary>
        Private _子节点集 As New Xml节点列表
        ''' <summary>
        ''' Built with this node as its owner for every node, but 属性集 returns it only when the node
        ''' is an element.
        ''' </summary>
        Private _属性集 As New Xml属性列表(Me)

        ''' <summary>
        ''' A new GUID string is made once per instance and never reassigned, so two node objects
        ''' never share it.
        ''' </summary>
        Private _内部唯一标识 As String = System.Guid.NewGuid.ToString

        Friend 控件 As System.Windows.Forms.Control

        Public Sub New()
        End Sub

#Region "公开函数"
        '子节点的相关操作
        Public Overridable Function 追加子节点(ByVal 新节点 As Xml节点) As Xml节点
            新节点._父节点 = Me
            追加子节点 = _子节点集.Add(新节点)
            ' The parent link is set before the add, and the update event fires only when this
            ' node belongs to a document.
            If _所属文档 IsNot Nothing Then
                _所属文档.触发文档已被更新事件(新节点, Xml文档.文档更新类型.节点追加)
            End If
        End Function

        ''' <summary>
        ''' Empties the list through a copy, then reports this node itself as the updated node,
        ''' whereas 除移 reports the removed child.
        ''' </summary>
        Public Overridable Sub 除移所有()
            _子节点集.RemoveAll()
            If _所属文档 IsNot Nothing Then
                _所属文档.触发文档已被更新事件(Me, Xml文档.文档更新类型.清空子节点)
            End If
        End Sub
        Public Overridable Sub 除移(ByVal 节点 As Xml节点)
            ' CollectionBase throws ArgumentException when the node is not in the list, so in that
            ' case no update event is raised.
            _子节点集.Remove(节点)
            If _所属文档 IsNot Nothing Then
                _所属文档.触发文档已被更新事件(节点, Xml文档.文档更新类型.节点除移)
            End If
        End Sub

        ''' <summary>
        ''' Lets callers run For Each over a node directly, walking its children in insertion order.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator
            Return _子节点集.GetEnumerator()
        End Function

        '克隆操作用记录器
        Public MustOverride Function 副本() As Xml节点
#End Region

#Region "公开属性"

        '基础数据
        Public Overridable ReadOnly Property 名称() As String
            Get
                名称 = _名称
            End Get
        End Property
        Public Overridable ReadOnly Property 内部唯一标识() As String
            Get
                内部唯一标识 = _内部唯一标识
            End Get
        End Property
        Public Overridable ReadOnly Property 所属文档() As Xml文档
            Get
                所属文档 = _所属文档
            End Get
        End Property
        Public Overridable ReadOnly Property 节点类型() As Xml节点类型
            Get
                If TypeOf Me Is Xml元素 Then
                    Return Xml节点类型.元素
                ElseIf TypeOf Me Is Xml属性 Then
                    Return Xml节点类型.属性
                ElseIf TypeOf Me Is Xml文本 Then
                    Return Xml节点类型.文本
                ElseIf TypeOf Me Is Xml文档 Then
                    Return Xml节点类型.文档
                ElseIf TypeOf Me Is Xml注释 Then
                    Return Xml节点类型.注释
                End If
            End Get
        End Property

        '对子节点的属性
        Public ReadOnly Property 子节点集() As Xml节点列表
            Get
                子节点集 = _子节点集
            End Get
        End Property
        ''' <summary>
        ''' Needs at least one child; with none, the underlying ArrayList throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Public Overridable ReadOnly Property 首节点() As Xml节点
            Get
                首节点 = _子节点集.Items(0)
            End Get
        End Property
        ''' <summary>
        ''' Also needs at least one child; with none, Count - 1 is -1 and the index is out of range.
        ''' </summary>
        Public Overridable ReadOnly Property 尾节点() As Xml节点
            Get
                尾节点 = _子节点集.Items(_子节点集.Count - 1)
            End Get
        End Property

        '对父节点的属性
        Public Overridable ReadOnly Property 父节点() As Xml节点
            Get
                父节点 = _父节点
            End Get
        End Property

        '对属性集的属性
        Public ReadOnly Property 属性集() As Xml属性列表
            Get
                ' For any other node type the getter ends without assigning, so it returns
                ' Nothing; callers such as 外部代码 test for that.
                If Me.节点类型 = Xml节点类型.元素 Then
                    属性集 = _属性集
                End If
            End Get
        End Property

        ''' <summary>
        ''' Example: an element named a with an explicitly set attribute x of value 1 and one text
        ''' child t gives the open tag &lt;a x="1"&gt;, a CRLF, a tab followed by t, another CRLF,
        ''' and then &lt;/a&gt;.
        ''' </summary>
        Public Overridable ReadOnly Property 外部代码() As String
            Get
                Dim 节点 As Xml节点 = Me
                Dim 结果 As String
                Dim 内部代码 As String = ""
                结果 = "<"
                If Me.名称.Length > 0 Then
                    ' A name beginning with '#' produces no tag at all; the node's inner code is
                    ' returned on its own.
                    If Me.名称.Substring(0, 1) = "#" Then
                        Return Me.内部代码
                    End If
                    结果 += Me.名称

                    ' Only attributes whose 是否被显式地设置 flag is true are written.
                    If Me.属性集 IsNot Nothing Then
                        For Each 属性 As Xml属性 In Me.属性集
                            If 属性.是否被显式地设置 Then
                                结果 += " " + 属性.名称 + "=""" + 属性.值 + """"
                            End If
                        Next
                    End If

                    内部代码 = 获取节点内部代码2(Me)
                    ' One trailing CRLF is dropped so that the closing tag follows after exactly
                    ' one line break.
                    If 内部代码.Length >= 2 Then
                        If 内部代码.Substring(内部代码.Length - 2, 2) = vbCrLf Then        '不知道怎么写也没抽象出什么函数, 就先发出这个版本了
                            内部代码 = 内部代码.Substring(0, 内部代码.Length - 2)
                        End If
                    End If
                    ' Empty or whitespace-only inner code gives the self-closing form; a comment
                    ' node instead gets its 内容 and "-->" written straight after the name.
                    If 字符串完全由空位组成(内部代码) Then
                        If Not (TypeOf Me Is Xml注释) Then
                            结果 += "/>" + vbCrLf
                        Else
                            结果 += CType(节点, Xml注释).内容 + "-->" + vbCrLf
                        End If
                        Return 结果
                    Else
                        结果 += ">" + vbCrLf + 内部代码 + vbCrLf + "</" + Me.名称 + ">"
                    End If
                End If
                Return 结果
            End Get
        End Property
        Public Overridable Property 内部代码() As String
            Get
                ' The walk starts at indent 0, so direct children are written with no leading tab.
                Dim 结果 As String = 获取节点内部代码(Me)

                If 结果.Length >= 2 Then
                    If 结果.Substring(结果.Length - 2, 2) = vbCrLf Then        '不知道怎么写也没抽象出什么函数, 就先发出这个版本了
                        结果 = 结果.Substring(0, 结果.Length - 2)
                    End If
                End If

                内部代码 = 结果

            End Get
            Set(ByVal Value As String)
                ' Setting inner code on an attribute does nothing. For other nodes the parsed
                ' nodes replace the existing children.
                If TypeOf Me Is Xml文本 Then
                    ' Text nodes keep the string exactly as given; it is not parsed into nodes.
                    CType(Me, Xml文本).值 = Value
                ElseIf TypeOf Me Is Xml属性 Then

                Else
                    除移所有()
                    解析(Value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Returns the first element child, in list order, whose name equals 标记名称, or Nothing when
        ''' no child matches; text and comment children are never returned.
        ''' </summary>
        Default Public Overridable ReadOnly Property 成员(ByVal 标记名称 As String) As Xml元素
            Get
                For Each 节点 As Xml节点 In _子节点集
                    If TypeOf 节点 Is Xml元素 AndAlso 节点.名称 = 标记名称 Then
                        Return CType(节点, Xml元素)
                    End If
                Next
                Return Nothing
            End Get
        End Property
#End Region

#Region "事件"
        Private Sub 解析器_获取节点名称(ByVal sender As Object, ByVal e As 遍历树(Of String, Xml节点).遍历树获取节点名称事件参数)
            ' Every parsed piece gets an empty name; only the piece strings and the attached
            ' objects carry meaning.
            e.节点名称 = ""
        End Sub

        Private Sub 解析器_获取子节点事件(ByVal sender As Object, ByVal e As 遍历树(Of String, Xml节点).遍历树获取子节点事件参数)
            Dim 子节点集 As New System.Collections.ObjectModel.Collection(Of String)
            Dim 子节点 As String
            Dim 内部内容 As String
            ' This stays 1, so every scan starts at the head of the already-shortened string; a
            ' text piece has no '>' or '<', so its inner content is "" and it yields no children.
            Dim 正在处理位置 As Integer = 1

            内部内容 = 获取内部内容(e.当前节点)
            子节点 = ""

            ' Each pass cuts the first occurrence of the extracted piece, text before a tag
            ' first, so the children keep the source order. An all-whitespace remainder ends
            ' the loop.
            While Not 字符串完全由空位组成(内部内容)      '迭代
                子节点 = 获取一个完整标记内容(内部内容, 正在处理位置)
                子节点集.Add(子节点)
                内部内容 = Replace(内部内容, 子节点, "", 1, 1)
            End While

            ' The pieces are handed back in source order as the children of the current piece.
            e.当前节点的子节点 = 子节点集
        End Sub

        Private Sub 解析器_获取筛选条件事件(ByVal sender As Object, ByVal e As 遍历树(Of String, Xml节点).遍历树筛选条件事件参数)

            ' Every piece is accepted, so the traversal visits all of them.
            e.筛选条件 = True

        End Sub

        Private Sub 解析器_有节点被选中(ByVal sender As Object, ByVal e As 遍历树(Of String, Xml节点).遍历树选中节点事件参数)
            '有节点被选中,
            Dim 整个节点内容 As String = e.被选中的节点数据.节点
            ' A tag of "" means the piece has no '<' and becomes text; "!--" makes a comment;
            ' anything else becomes an element with that name.
            Dim 节点标记 As String = 获取标记(整个节点内容)

            Dim 节点 As Xml节点 = Nothing
            Dim 整个头标记的属性集 As Dictionary(Of String, String) = Nothing
            ' A piece whose parent carries no string is top-level, so this node is attached as its
            ' parent and top-level nodes are appended here.
            If e.父节点数据.节点 Is Nothing Then
                e.父节点数据.节点的附加对象 = Me
            End If

            '创建新节点
            If 节点标记 = "" Then
                节点 = 所属文档.创建文本(除去字符串前后空位(e.被选中的节点数据.节点))
            ElseIf 节点标记 = "!--" Then
                ' Removes the first "<!--", then reverses the string and removes ">--", which
                ' removes the last "-->"; so <!-- hi --> yields " hi ".
                Dim 数组 As Char()
                数组 = Replace(CStr(整个节点内容.Clone), "<!--", "", 1, 1).ToCharArray
                Array.Reverse(数组)
                数组 = Replace(CharArray转为String(数组), ">--", "", 1, 1).ToCharArray
                Array.Reverse(数组)
                节点 = 所属文档.创建注释(CharArray转为String(数组))
            Else
                节点 = 所属文档.创建元素(节点标记)
            End If

            '初始化新节点
            '应该把初始化全部放到所属文档中,
            '不能写成所属文档.创建节点(节点标记, 属性集)
            整个头标记的属性集 = 获取属性集合(获取整个标记头(e.被选中的节点数据.节点))
            ' Text and comment pieces produce an empty dictionary here, so the loop never touches
            ' their 属性集, which would be Nothing.
            For Each 属性 In 整个头标记的属性集
                节点.属性集.追加属性(所属文档.创建属性(属性.Key, 属性.Value, True))
            Next
            ' The new node must be attached to this piece before its own children are selected,
            ' because each child appends itself to its parent's attached object.
            e.被选中的节点数据.节点的附加对象 = 节点

            '判断节点如何插入树中
            e.父节点数据.节点的附加对象.追加子节点(e.被选中的节点数据.节点的附加对象)
        End Sub

        Private Sub 解析(ByVal 代码 As String)
            ' All four handlers are wired before 启动遍历, because the traversal raises its events
            ' during that call.
            Dim 解析器 As New 遍历树(Of String, Xml节点)(代码)
            AddHandler 解析器.获取节点名称, AddressOf 解析器_获取节点名称
            AddHandler 解析器.获取子节点事件, AddressOf 解析器_获取子节点事件    '有新的遍历到一个节点的子节点时。可以分析子节点是什么, 能不能添加进节点集合中, 也可以不排除
            AddHandler 解析器.获取筛选条件事件, AddressOf 解析器_获取筛选条件事件
            AddHandler 解析器.有节点被选中, AddressOf 解析器_有节点被选中
            解析器.启动遍历(True)
        End Sub
#End Region

#Region "私有函数"
        '内部代码的检索
        Private Function 除去字符串前后空位(ByVal s As String) As String  '转到完整标记里的内部内容的前面去
            ' Trims leading and trailing whitespace, as defined by 字符是否空位, from both ends; for
            ' example, two spaces, ab, a space and a line feed give ab.
            Dim 前面不是空位的位置 As Integer = 0, 后面没有空位的位置 As Integer = 0
            For 顺序 As Integer = 1 To s.Length
                If 字符是否空位(s.Substring(顺序 - 1, 1)) Then
                Else
                    前面不是空位的位置 = 顺序
                    Exit For
                End If
            Next
            For 顺序 As Integer = s.Length To 1 Step -1
                If 字符是否空位(s.Substring(顺序 - 1, 1)) Then
                Else
                    后面没有空位的位置 = 顺序
                    Exit For
                End If
            Next
            ' An empty or all-whitespace string leaves the first position at 0, so the result is
            ' "".
            If 前面不是空位的位置 = 0 OrElse 前面不是空位的位置 > 后面没有空位的位置 Then Return ""
            Return s.Substring(前面不是空位的位置 - 1, 后面没有空位的位置 - 前面不是空位的位置 + 1)
        End Function
        Private Function 获取节点内部代码(ByVal 当前节点 As Xml节点) As String         '节点内部代码中, 为了警醒多余的转换, 先要转为元素或文档, 目前有Xml元素或文档有共同代码的方法只有这一个
            ' The Static counter is shared by all calls on the same node instance and is raised
            ' and lowered around each recursive call, so it returns to its start value after a
            ' full walk.
            Static 层数 As Integer = 0

            If TypeOf Me Is Xml文本 Then
                Return CType(Me, Xml文本).值 + vbCrLf
            ElseIf TypeOf Me Is Xml属性 Then
                Return ""
            Else
                Dim 结果 As String
                Dim 内部代码 As String = ""
                结果 = ""
                ' Text children are written indented at the current level; any other child opens
                ' its tag, writes its explicit attributes, and is then walked one level deeper.
                For Each 子节点 As Xml节点 In 当前节点.子节点集
                    If TypeOf 子节点 Is Xml文本 Then
                        结果 += 缩进(层数) + CType(子节点, Xml文本).值 + vbCrLf
                        Continue For
                    End If
                    结果 += 缩进(层数) + "<" + 子节点.名称
                    If 子节点.属性集 IsNot Nothing Then
                        For Each 属性 As Xml属性 In 子节点.属性集
                            If 属性.是否被显式地设置 Then
                                结果 += " " + 属性.名称 + "=""" + 属性.值 + """"
                            End If
                        Next
                    End If
                    层数 += 1
                    内部代码 = 获取节点内部代码(子节点)

                    '如果是注释节点, 输出是下面两行
                    层数 -= 1

                    ' A child whose inner code is empty or whitespace closes with "/>"; a comment
                    ' child instead gets its content and "-->".
                    If 字符串完全由空位组成(内部代码) Then
                        If Not (TypeOf 子节点 Is Xml注释) Then
                            结果 += "/>" + vbCrLf
                        Else
                            结果 += CType(子节点, Xml注释).内容 + "-->" + vbCrLf
                        End If
                    Else
                        结果 += ">" + vbCrLf + 内部代码 + 缩进(层数) + "</" + 子节点.名称 + ">" + vbCrLf
                    End If
                Next
                Return 结果
            End If
        End Function
        Private Function 获取节点内部代码2(ByVal 当前节点 As Xml节点) As String         '节点内部代码中, 为了警醒多余的转换, 先要转为元素或文档, 目前有Xml元素或文档有共同代码的方法只有这一个
            ' Same walk as 获取节点内部代码, but the level starts at 1 so that children sit one tab inside
            ' the tag written by 外部代码.
            Static 层数 As Integer = 1

            If TypeOf Me Is Xml文本 Then
                Return CType(Me, Xml文本).值 + vbCrLf
            ElseIf TypeOf Me Is Xml属性 Then
                Return ""
            Else
                Dim 结果 As String
                Dim 内部代码 As String = ""
                结果 = ""
                For Each 子节点 As Xml节点 In 当前节点.子节点集
                    If TypeOf 子节点 Is Xml文本 Then
                        结果 += 缩进(层数) + CType(子节点, Xml文本).值 + vbCrLf
                        Continue For
                    End If
                    结果 += 缩进(层数) + "<" + 子节点.名称
                    If 子节点.属性集 IsNot Nothing Then
                        For Each 属性 As Xml属性 In 子节点.属性集
                            If 属性.是否被显式地设置 Then
                                结果 += " " + 属性.名称 + "=""" + 属性.值 + """"
                            End If
                        Next
                    End If
                    层数 += 1
                    内部代码 = 获取节点内部代码2(子节点)

                    '如果是注释节点, 输出是下面两行
                    层数 -= 1

                    If 字符串完全由空位组成(内部代码) Then
                        If Not (TypeOf 子节点 Is Xml注释) Then
                            结果 += "/>" + vbCrLf
                        Else
                            结果 += CType(子节点, Xml注释).内容 + "-->" + vbCrLf
                        End If
                    Else
                        结果 += ">" + vbCrLf + 内部代码 + 缩进(层数) + "</" + 子节点.名称 + ">" + vbCrLf
                    End If
                Next
                Return 结果
            End If
        End Function
        ''' <summary>
        ''' Repeats c n times; n of 0 or less gives "".
        ''' </summary>
        Private Function 缩进(ByVal n As Integer, Optional ByVal c As String = vbTab) As String
            Dim 结果 As String = ""
            For 顺序 As Integer = 1 To n
                结果 += c
            Next
            Return 结果
        End Function

        Private Function 获取属性集合(ByVal 一个完整标记头 As String) As Dictionary(Of String, String)
            Dim 结果 As New Dictionary(Of String, String)
            Dim 只要标记 As String = 获取标记(一个完整标记头)
            If 只要标记 = "!--" Then
                Return 结果
            Else
                ' The header begins with '<', so the name ends at position Length + 1 and the scan
                ' starts at the character right after it; for <a x=1> that is position 3.
                Dim 开始查属性的位置 As Integer = 只要标记.Length + 2
                Dim 属性 As KeyValuePair(Of String, String)

                属性 = 获取一个属性(一个完整标记头, 开始查属性的位置)
                ' An empty key ends the loop; of a repeated attribute name the first value is kept.
                While 属性.Key <> ""
                    If Not 结果.ContainsKey(属性.Key) Then 结果.Add(属性.Key, 属性.Value)
                    属性 = 获取一个属性(一个完整标记头, 开始查属性的位置)
                End While
            End If

            Return 结果
        End Function

        ''' <summary>
        ''' Reads one name/value pair starting at 1-based 开始位置 and moves 开始位置 past it. Trace of
        ''' &lt;a x="1" y=2&gt; from 3: the name runs over 4..4 and the value over 7..7, giving x
        ''' and 1, with 开始位置 = 9. The next call gives y and 2 and sets 开始位置 to 14. The call after
        ''' that reads nothing and yields an empty name.
        ''' </summary>
        Private Function 获取一个属性(ByVal 一个完整标记头 As String, ByRef 开始位置 As Integer) As KeyValuePair(Of String, String)

            Dim 遇到过非空位字符 As Boolean = False
            Dim 属性名称开始位置 As Integer = 0
            Dim 遇到过空位或等号 As Boolean = False
            Dim 属性名称结束位置 As Integer = 0
            Dim 遇到过双引号 As Boolean = False
            Dim 遇到过第等号 As Boolean = False
            Dim 属性值开始位置 As Integer = 0
            Dim 遇到过空位 As Boolean = False
            Dim 属性值结束位置 As Integer = 0
            Dim 遇到过第二双引号 As Boolean = False


            Dim 正在处理字符 As String
            Dim 属性名称 As String = ""
            Dim 属性值 As String = ""
            For i As Integer = 开始位置 To 一个完整标记头.Length
                正在处理字符 = 一个完整标记头.Substring(i - 1, 1)

                If 字符是否空位(正在处理字符) = False Then
                    If 遇到过非空位字符 = False Then '第一个非空位的位置, 起始位置
                        遇到过非空位字符 = True
                        属性名称开始位置 = i
                    End If
                End If

                ' The first quote after the name has begun marks the start of a quoted stretch;
                ' while inside it, whitespace and '=' do not end the name.
                If 正在处理字符 = """" AndAlso 遇到过双引号 = False AndAlso 遇到过非空位字符 Then
                    遇到过双引号 = True
                Else

                    If 字符是否空位(正在处理字符) OrElse 正在处理字符 = "=" Then
                        If 遇到过非空位字符 Then
                            If 遇到过空位或等号 = False Then
                                If 遇到过双引号 = False Then
                                    遇到过空位或等号 = True
                                    属性名称结束位置 = i - 1
                                End If
                            End If
                        End If
                    End If

                    ' Only the first '=' after the name end and outside quotes counts as the
                    ' separator; the value can begin only after it.
                    If 正在处理字符 = "=" AndAlso 遇到过空位或等号 AndAlso 遇到过第等号 = False AndAlso 遇到过双引号 = False Then
                        遇到过第等号 = True
                    Else
                        If 字符是否空位(正在处理字符) = False AndAlso 正在处理字符 <> """" Then
                            If 遇到过第等号 Then
                                If 遇到过空位 = False Then
                                    遇到过空位 = True
                                    属性值开始位置 = i
                                End If
                            End If
                        End If

                        If 正在处理字符 = """" Then
                            If 遇到过双引号 Then
                                遇到过双引号 = False
                                ' An empty quoted value ("") ends at its closing quote.
                                If 遇到过第等号 AndAlso 遇到过空位 = False Then 遇到过空位 = True : 属性值开始位置 = i
                            End If
                        End If


                        ' An unquoted value ends at whitespace or at the '>' of the tag.
                        If (字符是否空位(正在处理字符) OrElse 正在处理字符 = ">") AndAlso 遇到过双引号 = False Then
                        Else
                            If 正在处理字符 = """" Then

                            Else
                                Continue For
                            End If
                        End If

                        ' The value ends on the character before the closing quote, whitespace or
                        ' '>', and scanning resumes just past that character.
                        If 遇到过空位 Then
                            If 遇到过第二双引号 = False Then
                                遇到过第二双引号 = True
                                属性值结束位置 = i - 1
                                开始位置 = i + 1
                                Exit For
                            End If
                        End If
                    End If

                End If

            Next
            ' A pair with no end found takes the rest of the header, so the next call finds no name.
            If 遇到过第二双引号 = False Then 开始位置 = 一个完整标记头.Length + 1

            属性名称 = 获取两个位置之间的字符串(一个完整标记头, 属性名称开始位置 - 1, 属性名称结束位置 + 1)
            属性值 = 获取两个位置之间的字符串(一个完整标记头, 属性值开始位置 - 1, 属性值结束位置 + 1)

            获取一个属性 = New KeyValuePair(Of String, String)(属性名称, 属性值)

        End Function

        ''' <summary>
        ''' For &lt;a&gt;x&lt;/a&gt; the '&lt;' is at index 0 and the first '&gt;' is at position 3,
        ''' so the bounds 0 and 4 give &lt;a&gt;; a string with no '&lt;' gives "".
        ''' </summary>
        Private Function 获取整个标记头(ByVal 一个完整标记内容 As String) As String
            Dim 标记头前面的位置 As Integer
            Dim 标记头的结束位置 As Integer
            标记头前面的位置 = 获取标记头前面的位置(一个完整标记内容)
            标记头的结束位置 = 获取标记头的结束位置(一个完整标记内容) + 1
            If 标记头前面的位置 < 0 Then Return ""
            Return 获取两个位置之间的字符串(一个完整标记内容, 标记头前面的位置, 标记头的结束位置)
        End Function
        Private Function 获取内部内容(ByVal s As String) As String
            ' Takes what lies strictly between the first '>' and the last '<'; for <a>x</a> these
            ' are positions 3 and 5, giving x.
            Return 获取两个位置之间的字符串(s, 获取标记头的结束位置(s), 获取标记尾的开始位置(s))
        End Function
        Private Function 获取标记头的结束位置(ByVal 一个完整标记内容 As String) As Integer
            Dim 正在处理字符 As String = ""
            For 顺序 As Integer = 1 To 一个完整标记内容.Length
                正在处理字符 = 一个完整标记内容.Substring(顺序 - 1, 1)
                If 正在处理字符 = ">" Then
                    Return 顺序
                End If
            Next
            ' 0 means no '>' was found.
            Return 0
        End Function
        Private Function 获取标记尾的开始位置(ByVal 一个完整标记内容 As String) As Integer
            Dim 正在处理字符 As String = ""
            For 顺序 As Integer = 一个完整标记内容.Length To 1 Step -1
                正在处理字符 = 一个完整标记内容.Substring(顺序 - 1, 1)
                If 正在处理字符 = "<" Then
                    Return 顺序
                End If
            Next
            ' 0 means no '<' was found; with both bounds at 0, 获取内部内容 returns "".
            Return 0
        End Function

        ''' <summary>
        ''' Returns the first top-level piece of WholeStr. Checks run in this order: non-blank text
        ''' before the first tag, then a self-closing tag that closes before any second start tag,
        ''' then the whole string when it has no '&lt;', and otherwise a balanced scan that counts
        ''' start tags against closings.
        ''' </summary>
        Private Function 获取一个完整标记内容(ByVal WholeStr As String, Optional ByVal 起始位置 As Integer = 1) As String
            Dim 当前字符 As String, 下一个字符 As String, 下一组字符 As String
            Dim 一个标记的开头位置 As Integer
            Dim 一个完整标记的结尾位置 As Integer
            Dim 标记名称 As String = 获取标记(WholeStr)
            Dim 标记头前面的位置 As Integer = 获取标记头前面的位置(WholeStr)
            Dim 一个完整标记的简尾后面的位置 As Integer = 获取一个完整标记的简尾后面的位置(WholeStr)

            一个标记的开头位置 = 0
            一个完整标记的结尾位置 = 0
            下一个字符 = "" '  -----   用于从字符串内容的头开始检测啊 比如old页面是没有<html>就会到达字符串头
            当前字符 = ""
            下一组字符 = ""

            Dim 处于标记尾的位置 As Boolean = False

            ' Text before the first tag is a piece of its own.
            If 标记头前面的位置 > 0 AndAlso Not 字符串完全由空位组成(WholeStr.Substring(0, 标记头前面的位置)) Then
                Return WholeStr.Substring(0, 标记头前面的位置)
            End If

            ' Example: <br/> gives 6 here, which is past the end, so the whole string from the '<'
            ' is returned.
            If 一个完整标记的简尾后面的位置 > 0 Then
                Return 获取两个位置之间的字符串(WholeStr, 标记头前面的位置, 一个完整标记的简尾后面的位置)
                '遍历标准, 如果到达了闭合标记的末尾, 才返回
                '遍历开始符是<(然后这个完整的字符串都要加进去)
                '一旦 <*, 则遍历结束符加1
                '一旦 </ 结束符减1

            ElseIf 标记头前面的位置 = -1 And 一个标记的开头位置 = 0 Then    '如果是计算浏览器文本框中内容的时候 不加标记头的方式
                '遍历标准, 遇到一个<就可以返回
                Return WholeStr
            End If

            ' Trace of <a><b/></a>: the start tags raise the depth to 2, the '>' of "/>" lowers it
            ' to 1, and the '>' of </a> lowers it to 0 at position 11. The end becomes 12, which
            ' is past the end, so the whole string is taken.
            For i As Integer = 起始位置 To WholeStr.Length
                当前字符 = WholeStr.Substring(i - 1, 1)
                下一组字符 = 获取字符位置的后N个位置组成的字符串(WholeStr, i, 1)
                If 当前字符 = "<" Then
                    If 下一组字符 <> "/" Then   '注释起始符是<!-- 当前字符会记录<!-- 下一组字符则分别记录 !  -  -
                        一个标记的开头位置 += 1
                        处于标记尾的位置 = False
                    Else
                        处于标记尾的位置 = True
                    End If
                End If
                ' 下一个字符 holds the character before 当前字符 at this test. A '>' lowers the depth when
                ' it ends a closing tag, a "/>" or a "-->".
                If 当前字符 = ">" And (
                    下一个字符 <> "\" And 处于标记尾的位置 Or
                    下一个字符 = "/" And 处于标记尾的位置 = False Or
                    下一个字符 = "-" And 处于标记尾的位置 = False) Then
                    一个标记的开头位置 -= 1
                    处于标记尾的位置 = True
                End If
                ' The piece ends once the depth is back at 0 on a closing; the end is stored one
                ' past the '>' because the bounds helper excludes it.
                If 一个标记的开头位置 = 0 And 处于标记尾的位置 = True Then
                    一个完整标记的结尾位置 = i + 1
                    处于标记尾的位置 = False
                    Exit For
                End If
                下一个字符 = 当前字符
            Next
            ' A tag whose closing tag is missing runs to the end of the string.
            If 一个完整标记的结尾位置 = 0 Then 一个完整标记的结尾位置 = WholeStr.Length + 1
            获取一个完整标记内容 = 获取两个位置之间的字符串(WholeStr, 标记头前面的位置, 一个完整标记的结尾位置)
        End Function

        ''' <summary>
        ''' Returns the characters between '&lt;' and the first '&gt;', '/' or whitespace; "&lt;a x&gt;"
        ''' gives "a". A comment yields "!--" only when whitespace follows "&lt;!--". Without a
        ''' '&lt;' the result is "".
        ''' </summary>
        Private Function 获取标记(ByVal s As String) As String
            Dim 标记头前面的位置 As Integer = 获取标记头前面的位置(s) + 1
            ' The value here is the found index plus 1, so 0 means 获取标记头前面的位置 returned -1 and
            ' there is no '<'.
            If 标记头前面的位置 = 0 Then Return ""
            Dim 正在处理字符 As String
            For i As Integer = 标记头前面的位置 To s.Length
                正在处理字符 = s.Substring(i - 1, 1)
                If 正在处理字符 = ">" Or 正在处理字符 = "/" Or 字符是否空位(正在处理字符) Then
                    Return 获取两个位置之间的字符串(s, 标记头前面的位置, i)     '这个位置没有取1(注意+1)
                End If
            Next
            Return ""
        End Function
        Private Function 获取字符位置的前N个位置组成的字符串(ByVal WholeStr As String, _
                                                ByVal 字符位置 As Integer, _
                                                Optional ByVal N As Integer = 1) As String
            If 字符位置 > N Then
                Return WholeStr.Substring(字符位置 - N - 1, N)
            Else
                Return ""
            End If
        End Function
        Private Function 获取字符位置的后N个位置组成的字符串(ByVal WholeStr As String, _
                                                ByVal 字符位置 As Integer, _
                                                Optional ByVal N As Integer = 1) As String
            ' 字符位置 is 1-based and Substring is 0-based, so this returns the N characters right
            ' after the position; for </a> at position 1 with N = 1 it returns /, and it returns
            ' "" when those characters would run past the end.
            If 字符位置 + N > WholeStr.Length Then
                Return ""
            Else
                Return WholeStr.Substring(字符位置, N)
            End If
        End Function
        Private Function 获取下一个空位(ByVal 字符位置 As Integer, ByVal WholeStr As String) As Integer
            Dim 结果 As Integer = 0, 快速计算 As Integer = 0
            快速计算 = InStr(字符位置, WholeStr, " ")
            If 快速计算 > 0 And 快速计算 < 结果 Then
                结果 = 快速计算
            End If
            快速计算 = InStr(字符位置, WholeStr, vbTab)
            If 快速计算 > 0 And 快速计算 < 结果 Then
                结果 = 快速计算
            End If

            快速计算 = InStr(字符位置, WholeStr, vbCr)
            If 快速计算 > 0 And 快速计算 < 结果 Then
                结果 = 快速计算
            End If
            快速计算 = InStr(字符位置, WholeStr, vbLf)
            If 快速计算 > 0 And 快速计算 < 结果 Then
                结果 = 快速计算
            End If
            快速计算 = InStr(字符位置, WholeStr, vbCrLf)
            If 快速计算 > 0 And 快速计算 < 结果 Then
                结果 = 快速计算
            End If
            Return 结果
        End Function
        ''' <summary>
        ''' Both bounds are excluded: p1 works as a 0-based start index and p2 as a 1-based end
        ''' position. With "abcde", 0 and 3 give ab, and any p2 past the end gives everything from
        ''' p1 on. An empty result comes from p1 &lt; 0, p1 &gt;= p2 or p1 at or past the end.
        ''' </summary>
        Private Function 获取两个位置之间的字符串(ByVal WholeStr As String, ByVal p1 As Integer, ByVal p2 As Integer) As String     '这个位置没有取1(注意+1)
            If p1 < 0 OrElse p1 >= p2 OrElse p1 >= WholeStr.Length Then Return ""
            If p2 > WholeStr.Length Then
                Return WholeStr.Substring(p1)
            Else
                Return WholeStr.Substring(p1, p2 - p1 - 1)
            End If

        End Function  '可在框架库或控件库中使用全局函数

        ''' <summary>
        ''' Returns the 0-based index of the first '&lt;' that is not preceded by '\', which is also
        ''' the 1-based position just before it; returns -1 when there is none.
        ''' </summary>
        Private Function 获取标记头前面的位置(ByVal s As String) As Integer
            Dim 正在处理上个字符 As String = ""
            Dim 正在处理字符 As String = ""
            For 顺序 As Integer = 1 To s.Length
                正在处理字符 = s.Substring(顺序 - 1, 1)
                If 正在处理字符 = "<" And 正在处理上个字符 <> "\" Then
                    Return 顺序 - 1
                End If
                正在处理上个字符 = 正在处理字符
            Next
            Return -1
        End Function
        ''' <summary>
        ''' For &lt;br/&gt; this returns 6, which is one past the 1-based position of the '&gt;'
        ''' that follows '/'.
        ''' </summary>
        Private Function 获取一个完整标记的简尾后面的位置(ByVal s As String) As Integer
            Dim 标记头加个数 As Integer = 0
            Dim 正在处理上个字符 As String = ""
            Dim 正在处理字符 As String = ""
            For 顺序 As Integer = 1 To s.Length
                正在处理字符 = s.Substring(顺序 - 1, 1)
                If 正在处理字符 = "<" And 获取字符位置的后N个位置组成的字符串(s, 顺序, 1) <> "/" Then   '注释起始符是<!-- 当前字符会记录<!-- 下一组字符则分别记录 !  -  -
                    标记头加个数 += 1
                End If
                ' A second start tag seen before any "/>" means the first tag is not self-closing,
                ' so 0 is returned.
                If 标记头加个数 >= 2 Then
                    Return 0
                End If
                If 正在处理字符 = ">" And 正在处理上个字符 = "/" Then
                    Return 顺序 + 1
                End If
                正在处理上个字符 = 正在处理字符
            Next
            Return 0
        End Function

        '一些小工具
        Private Function 字符是否空位(ByVal c As String) As Boolean
            ' Callers pass single characters, so vbCrLf matches only when a two-character string
            ' is passed in.
            Select Case c
                Case " ", vbCr, vbLf, vbCrLf, vbTab
                    Return True
                Case Else
                    Return False
            End Select
        End Function
        Private Function 字符串完全由空位组成(ByVal s As String) As Boolean
            ' An empty string returns True, so empty inner code is treated the same as blank inner
            ' code.
            For Each c As Char In s.ToCharArray
                If Not 字符是否空位(CStr(c)) Then
                    Return False
                End If
            Next
            Return True
        End Function
        Private Function CharArray转为String(ByVal c As Char()) As String
            Dim 结果 As String = ""
            For Each s As Char In c
                结果 += CStr(s)
            Next
            Return 结果
        End Function

#End Region

    End Class

    ''' <summary>
    ''' The child list; only this assembly and subclasses can add to it or remove from it, while
    ''' outside code can only read it by index.
    ''' </summary>
    Public Class Xml节点列表
        Inherits CollectionBase

        '外部操作
        Default Public ReadOnly Property Items(ByVal Index As Integer) As Xml节点
            Get
                ' The index is 0-based; an index out of range throws from the underlying list.
                Return CType(List.Item(Index), Xml节点)
            End Get
        End Property

        '内部操作
        Protected Friend Overloads Function Add(ByVal 新节点 As Xml节点) As Xml节点
            ' Returns the same node it was given, so 追加子节点 can hand it back to its caller.
            List.Add(新节点)
            Return 新节点
        End Function
        Protected Friend Overloads Sub RemoveAll()
            Dim 节点 As Xml节点
            ' Iterates over a snapshot, because removing items while enumerating the live
            ' ArrayList would throw.
            For Each 节点 In New ArrayList(List)
                List.Remove(节点)
            Next
        End Sub
        Protected Friend Overloads Sub Remove(ByVal Item As Xml节点)
            List.Remove(Item)
        End Sub

    End Class

End Namespace
