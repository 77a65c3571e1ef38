Imports Microsoft.Win32

''' <summary>The start, the settings it makes room for, and the member tiers read from them.</summary>
Public Class QidongTests
    Public Sub New()
        ' Each test starts from freshly made settings keys and a fresh database.
        Zhunbei()
    End Sub

    <Fact>
    Public Sub SettingStoredBySetterIsReadBack()
        Dim zhuce As New zhucebiao
        zhuce.setname("001")
        zhuce.setdanjia("3.5")
        zhuce.setshengri("5")
        zhuce.setfangshi("现金")
        Assert.Equal("001", zhuce.name())
        Assert.Equal("3.5", zhuce.danjia())
        Assert.Equal("5", zhuce.shengri())
        Assert.Equal("现金", zhuce.fangshi())
        ' tai and mm, never set here, read back as "0".
        Assert.Equal("0", zhuce.tai())
        Assert.Equal("0", zhuce.mm())
    End Sub

    <Fact>
    Public Sub TierAndDiscountAtEachLowerBound()
        Dim jian As RegistryKey = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", True)
        ' Lower bounds for the five tiers, from 100 up to 5000.
        For Each kv In {("tongka", 100), ("yinka", 500), ("jinka", 1000), ("baijinka", 2000), ("zuanshika", 5000)}
            jian.SetValue(kv.Item1, kv.Item2)
        Next
        jian.Close()
        Dim zk As New zhekou
        ' Discount percent at and just below each bound: below 100 it is 100, from 100 it is 95,
        ' stepping down 5 per tier to 80 from 2000, where 5000 still gives 80.
        Assert.Equal({100D, 95D, 95D, 90D, 90D, 85D, 85D, 80D, 80D}, {99, 100, 499, 500, 999, 1000, 1999, 2000, 5000}.Select(Function(j) zk.bili(j)).ToArray())
        ' Tier name: empty below 100, then each name from its own bound, so 4999 is still 白金卡 and
        ' 5000 becomes 钻石卡.
        Assert.Equal({"", "普通卡", "普通卡", "银卡", "银卡", "金卡", "金卡", "白金卡", "白金卡", "钻石卡"}, {99, 100, 499, 500, 999, 1000, 1999, 2000, 4999, 5000}.Select(Function(j) zk.leixing(j)).ToArray())
    End Sub

    <Fact>
    Public Sub EveryButtonOfTheMainWindowOpensItsScreen()
        Dim zhu As New zhuchuangkou
        zhu.Show()
        ' The buttons are taken from the window's first child control, and exactly 14 are
        ' expected.
        Dim anniu As List(Of Button) = zhu.Controls(0).Controls.OfType(Of Button)().ToList()
        Assert.Equal(14, anniu.Count)
        For Each a As Button In anniu
            Dim qian As Integer = Application.OpenForms.Count
            Dim kuang As List(Of String) = Dianji(Sub() a.PerformClick())
            Assert.Empty(kuang)
            ' The newest open form is taken as the one the click opened; its title must match the
            ' button text, with no message box shown.
            Dim xin As Form = Application.OpenForms(Application.OpenForms.Count - 1)
            Assert.Equal(qian + 1, Application.OpenForms.Count)
            Assert.Equal(a.Text, xin.Text)
            xin.Close()
        Next
        zhu.Close()
    End Sub
End Class
