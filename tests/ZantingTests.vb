''' <summary>Order adjustments (bianma) and the pause records they leave (zantingjilu).</summary>
Public Class ZantingTests
    ''' <summary>
    ''' Captured once per test instance so all dates share one midnight.
    ''' </summary>
    Private ReadOnly Jintian As Date = Date.Today

    Public Sub New()
        Zhunbei()
        ' Orders as the order screens save them: 张三 takes 酸奶 and 鲜奶, 李四 酸奶, 赵六 酸奶 already paused.
        For Each d In {("张三", "酸奶", "正常"), ("张三", "鲜奶", "正常"), ("李四", "酸奶", "正常"), ("赵六", "酸奶", "酸奶暂停")}
            ' Each order holds 2 bottles, a delivery reminder (tixing) of yesterday, a start
            ' (qisong) a year ahead and an end date (jzrq) ten days out; remaining quantity 20,
            ' money 30 and count 10.
            Sql("insert into dingnaikehu(dnsj,xiangmu,jzrq,shuliang,lrsj,[money],yifu,songnaiyuan,weifu,xingming,xiaoqu,zhuangtai,zhouqi,zaowan,tixing,qisong,zongci,yucishu,yumoney,danjia,yushu) values(?,?,?,2,?,60,60,'王五',0,?,'东区',?,'每天一次','早上',?,?,10,10,30,3,20)",
                Jintian, d.Item2, Jintian.AddDays(10), Jintian, d.Item1, d.Item3, Jintian.AddDays(-1), Jintian.AddMonths(12))
            ' Ten deliveries per order, days 0 to 9 at 8 o'clock.
            For i As Integer = 0 To 9
                Sql("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,xiaoqu,zaowan,beizhu,zhuangtai) values(?,?,2,'王五',?,'东区','早上','未送','正常')", Jintian.AddDays(i).AddHours(8), d.Item2, d.Item1)
            Next
        Next
    End Sub

    Private Shared Function Dingdan(ByVal xingming As String, ByVal xiangmu As String) As DataRow
        ' Takes the first matching order row; with no match Rows(0) throws.
        Return Sql("select * from dingnaikehu where xingming=? and xiangmu=?", xingming, xiangmu).Rows(0)
    End Function

    <Fact>
    Public Sub RemainingFiguresShowQuantityMoneyAndCount()
        Dim f As bianma = Dakai(Of bianma)()
        ' Button3 without a customer name only asks for one.
        Assert.Equal({"请输入客户姓名"}, Dianji(Sub() f.Button3.PerformClick()))
        f.TextBox1.Text = "李四"
        f.Button3.PerformClick()
        ' The three figures come from 李四's yushu 20, yumoney 30 and yucishu 10; the quantity also
        ' fills TextBox2.
        Assert.Equal("剩余数量：20；剩余金额：30；剩余次数：10", f.Label2.Text)
        Assert.Equal("20", f.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub PauseOneProductMovesEndDateAndRemovesItsDeliveries()
        ' The customer's other product ends later; the pause moves the paused product's own end date.
        Sql("update dingnaikehu set jzrq=? where xingming='张三' and xiangmu='酸奶'", Jintian.AddDays(20))
        Dim f As bianma = Dakai(Of bianma)()
        ' Button2 with no name refuses to pause.
        Assert.Equal({"请输入正确的客户姓名"}, Dianji(Sub() f.Button2.PerformClick()))
        f.TextBox1.Text = "张三"
        f.TextBox4.Text = "鲜奶"
        f.DateTimePicker4.Value = Jintian.AddDays(2)
        ' DateTimePicker4 is the pause start and DateTimePicker1 the pause end, shifted five days
        ' on from its shown value, which the assertions take as day 5.
        f.DateTimePicker1.Value = f.DateTimePicker1.Value.AddDays(5)
        Assert.Equal({"暂停成功"}, Dianji(Sub() f.Button2.PerformClick()))
        Dim hang As DataRow = Dingdan("张三", "鲜奶")
        Assert.Equal("暂停", hang("zhuangtai"))
        ' Paused from day 2 to day 5, the end date moves three days.
        Assert.Equal({Jintian.AddDays(5), Jintian.AddDays(6), Jintian.AddDays(13)}, {hang("tixing"), hang("qisong"), hang("jzrq")}.Select(Function(z) CDate(z).Date).ToArray())
        Assert.Equal("正常", Dingdan("张三", "酸奶")("zhuangtai"))
        ' 鲜奶 deliveries from day 2 on are removed, leaving days 0 and 1.
        Assert.Equal(Jintian.AddDays(1), CDate(Yige("select max(shijian) from songnai where xingming='张三' and xiangmu='鲜奶'")).Date)
        ' 酸奶 keeps all ten deliveries.
        Assert.Equal(10L, Yige("select count(*) from songnai where xingming='张三' and xiangmu='酸奶'"))
        Dim jilu As DataRow = Sql("select * from jilu").Rows(0)
        ' The pause end is stored as text without zero padding, formatted yyyyMd.
        Assert.Equal({"张三", "暂停", Jintian.AddDays(5).ToString("yyyyMd")}, {jilu("kehu"), jilu("leibie"), jilu("zantingzhi")})
    End Sub

    <Fact>
    Public Sub PauseWithoutEndPausesEveryOrderOfTheCustomer()
        Dim f As bianma = Dakai(Of bianma)()
        f.TextBox1.Text = "张三"
        ' Button4 with no product pauses every order of the customer and leaves 李四 alone.
        Assert.Equal({"修改成功"}, Dianji(Sub() f.Button4.PerformClick()))
        Assert.Equal({"暂停", "暂停", "正常"}, {Dingdan("张三", "酸奶")("zhuangtai"), Dingdan("张三", "鲜奶")("zhuangtai"), Dingdan("李四", "酸奶")("zhuangtai")})
        Assert.Equal("暂停", Yige("select leibie from jilu where kehu='张三'"))
    End Sub

    <Fact>
    Public Sub PauseProductForAllSkipsThosePausedUnlessAskedTo()
        Dim f As bianma = Dakai(Of bianma)()
        ' Button5 without a product name only asks for one.
        Assert.Equal({"请输入奶品名称"}, Dianji(Sub() f.Button5.PerformClick()))
        f.TextBox3.Text = "酸奶"
        f.DateTimePicker3.Value = f.DateTimePicker3.Value.AddDays(3)
        ' With CheckBox8 cleared, orders already in the 酸奶暂停 state (赵六's) are skipped.
        f.CheckBox8.Checked = False
        Assert.Equal({"批量暂停成功"}, Dianji(Sub() f.Button5.PerformClick()))
        For Each ming As String In {"张三", "李四"}
            Dim hang As DataRow = Dingdan(ming, "酸奶")
            Assert.Equal("酸奶暂停", hang("zhuangtai"))
            ' Paused from today to day 3: reminder day 3, restart day 4, end 10 + 3 = 13.
            Assert.Equal({Jintian.AddDays(3), Jintian.AddDays(4), Jintian.AddDays(13)}, {hang("tixing"), hang("qisong"), hang("jzrq")}.Select(Function(z) CDate(z).Date).ToArray())
        Next
        Assert.Equal(Jintian.AddDays(10), CDate(Dingdan("赵六", "酸奶")("jzrq")).Date)
        ' 张三's 鲜奶 is another product and keeps its state and end date.
        Assert.Equal({"正常", Jintian.AddDays(10).ToString()}, {Dingdan("张三", "鲜奶")("zhuangtai"), CDate(Dingdan("张三", "鲜奶")("jzrq")).Date.ToString()})
        f.CheckBox8.Checked = True
        Dianji(Sub() f.Button5.PerformClick())
        ' With CheckBox8 set, 赵六's end date also moves three days, to day 13.
        Assert.Equal(Jintian.AddDays(13), CDate(Dingdan("赵六", "酸奶")("jzrq")).Date)
        Assert.Equal(2L, Yige("select count(*) from jilu where leibie='酸奶暂停'"))
        ' Button1 closes the screen.
        f.Button1.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub PauseRecordsByCustomerAndForAll()
        Dim f As bianma = Dakai(Of bianma)()
        ' Each customer's 酸奶 is paused from day 1 to day 4, each pause writing a record with
        ' today's date.
        For Each ming As String In {"张三", "李四"}
            f.TextBox1.Text = ming
            f.TextBox4.Text = "酸奶"
            f.DateTimePicker4.Value = Jintian.AddDays(1)
            f.DateTimePicker1.Value = Jintian.AddDays(4)
            Dianji(Sub() f.Button2.PerformClick())
        Next
        ' An older 张三 record, ten days back, sits outside the range queried below.
        Sql("insert into jilu(shijian,xiangmu,kehu,zantingzhi,leibie,mon,shuliang) values(?,'',?,'2026101','暂停',0,0)", Jintian.AddDays(-10), "张三")
        Dim z As zantingjilu = Dakai(Of zantingjilu)()
        z.DateTimePicker1.Value = Jintian.AddDays(-1)
        z.DateTimePicker2.Value = Jintian
        z.TextBox1.Text = "张三"
        ' Button1 filters by the name in TextBox1 over yesterday to today, so only the record
        ' written today for 张三 shows.
        z.Button1.PerformClick()
        Dim biao As DataTable = CType(z.DataGridView1.DataSource, DataTable)
        Assert.Equal({"张三"}, biao.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("客户"))).ToArray())
        Assert.Equal(Jintian.AddDays(4).ToString("yyyyMd"), biao.Rows(0)("暂停截止时间"))
        ' Button2 lists every customer in the range: one record each for 张三 and 李四.
        z.Button2.PerformClick()
        biao = CType(z.DataGridView1.DataSource, DataTable)
        Assert.Equal(2, biao.Rows.Count)
        Assert.NotEqual(biao.Rows(0)("客户"), biao.Rows(1)("客户"))
    End Sub
End Class
