' The Completed events of BookLibrary (Reference.vb) name these handler types, which the generated file lacks.
Namespace BookLibrary

    Public Delegate Sub 重新生成图书目录列表文件CompletedEventHandler(ByVal sender As Object, ByVal e As 重新生成图书目录列表文件CompletedEventArgs)

    Public Delegate Sub 加载图书目录列表文件CompletedEventHandler(ByVal sender As Object, ByVal e As 加载图书目录列表文件CompletedEventArgs)

    Public Delegate Sub 获取特定图书的特定页CompletedEventHandler(ByVal sender As Object, ByVal e As 获取特定图书的特定页CompletedEventArgs)

    Public Delegate Sub 获取页长集合CompletedEventHandler(ByVal sender As Object, ByVal e As 获取页长集合CompletedEventArgs)

End Namespace
