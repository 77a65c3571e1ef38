''' <summary>Screen behind the hidden menu item 查询发货单记录 of the order screens.</summary>
Public Class chengben
    Inherits Form

    Public Sub New()
        Text = "查询发货单记录"
    End Sub
End Class

''' <summary>Screen behind the hidden menu item 打印设置 of the order screens.</summary>
Public Class lujing
    Inherits Form

    Public Sub New()
        Text = "打印设置"
    End Sub
End Class

''' <summary>Screen behind the hidden menu item 修改密码 of the order screens.</summary>
Public Class gaimima
    Inherits Form

    Public Sub New()
        Text = "修改密码"
    End Sub
End Class
