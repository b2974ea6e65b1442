' Declares two empty subclasses of 逻辑控件 that add no members.
Namespace 公共
    Class CLR逻辑控件
        Inherits 逻辑控件
    End Class

    Class COM逻辑控件
        Inherits 逻辑控件
    End Class
End Namespace
