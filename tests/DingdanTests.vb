Imports System.Drawing
Imports System.Drawing.Printing

''' <summary>
''' The three order screens (new order, renewal and edit, product change) share one layout, so each
''' job is driven the same way on all three.
''' </summary>
Public Class DingdanTests
    ''' <summary>
    ''' Fixed per test instance. The seeded order and every expected date are offsets from it.
    ''' </summary>
    Private ReadOnly Jintian As Date = Date.Today

    Public Sub New()
        Zhunbei()
        ' 张三 ordered 酸奶 five days ago, one a day on ten days around today, as the order screens save it.
        Dim kaishi As Date = Jintian.AddDays(-5).AddHours(8)
        ' Parameters fill dnsj, jzrq, lrsj, tixing and qisong in that order: the start, the start
        ' plus ten days, then the start three times. The order has 10 counts left (yucishu), 10
        ' bottles left (yushu) and is fully paid, 30 of 30.
        Sql("insert into dingnaikehu(dnsj,xiangmu,jzrq,shuliang,lrsj,[money],yifu,songnaiyuan,weifu,xingming,dizhi,dianhua,xiaoqu,zhuangtai,zhouqi,zaowan,tixing,qisong,zongci,yucishu,yumoney,danjia,yushu) values(?,'酸奶',?,1,?,30,30,'王五',0,'张三','幸福路1号','13800000000','东区','正常','每天一次','早上',?,?,10,10,30,3,10)",
            kaishi, kaishi.AddDays(10), kaishi, kaishi, kaishi)
        ' Offset 5 is skipped because kaishi plus five days is today at 8:00. That leaves five
        ' deliveries before today, five after and none today, and the save test counts on that
        ' split.
        For Each i As Integer In {0, 1, 2, 3, 4, 6, 7, 8, 9, 10}
            Sql("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai) values(?,'酸奶',1,'王五','张三','幸福路1号','13800000000','东区','早上','未送','正常')", kaishi.AddDays(i))
        Next
    End Sub

    ''' <summary>
    ''' Class names of the three order screens. Each theory below runs once per name.
    ''' </summary>
    Public Shared ReadOnly Pingmu As New TheoryData(Of String) From {"liudongjiayou", "xiugai", "genghuan"}

    Friend Shared Function Kai(ByVal ming As String) As Form
        ' Finds the screen by name in the 至赢奶站配送管理系统 namespace of the assembly holding zhucebiao,
        ' so a renamed class gives a null type and fails here. Show raises Load before returning,
        ' so the lists are filled before the test reads them.
        Dim f As Form = CType(Activator.CreateInstance(GetType(zhucebiao).Assembly.GetType("至赢奶站配送管理系统." & ming)), Form)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Friend Shared Function K(Of T As Control)(ByVal f As Form, ByVal ming As String) As T
        ' Also searches nested containers and takes the first control with that name. A name found
        ' nowhere throws on the index.
        Return CType(f.Controls.Find(ming, True)(0), T)
    End Function

    Private Shared Function Dayinji(ByVal f As Form) As PrintDocument
        ' Reads the screen's non-public PrintDocument2 property so a test can set its
        ' PrintController to a preview.
        Return CType(f.GetType().GetProperty("PrintDocument2", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), PrintDocument)
    End Function

    ''' <summary>Fills the order as a user does: name, product, quantity, price, count, Enter on the amount, paid.</summary>
    Private Shared Sub Tianxie(ByVal f As Form, ByVal zhouqi As String, ByVal cishu As Integer, ByVal yifu As String)
        K(Of TextBox)(f, "TextBox1").Text = "张三"
        Huiche(K(Of TextBox)(f, "TextBox1"))
        ' xiugai edits the saved 酸奶 order, so it keeps that product, while the other two screens
        ' order 鲜奶.
        K(Of TextBox)(f, "bianhao").Text = If(f.GetType().Name = "xiugai", "酸奶", "鲜奶")
        K(Of TextBox)(f, "shuliang").Text = "2"
        K(Of TextBox)(f, "TextBox5").Text = "3.5"
        K(Of TextBox)(f, "TextBox2").Text = CStr(cishu)
        ' Enter on the count fills the amount, 2 × 3.5 × count, and Enter on the amount copies it
        ' into the paid box. The next line overwrites the paid box, so the unpaid rest becomes the
        ' amount minus yifu.
        Huiche(K(Of TextBox)(f, "TextBox2"))
        Huiche(K(Of TextBox)(f, "TextBox10"))
        K(Of TextBox)(f, "TextBox9").Text = yifu
        K(Of ComboBox)(f, "ComboBox2").Text = "早上"
        K(Of ComboBox)(f, "ComboBox3").Text = "王五"
        K(Of ComboBox)(f, "ComboBox4").Text = zhouqi
        ' genghuan also needs the product being replaced, or saving reports 信息不完整.
        If f.GetType().Name = "genghuan" Then K(Of TextBox)(f, "TextBox6").Text = "酸奶"
    End Sub

    <Theory>
    <MemberData(NameOf(Pingmu))>
    Public Sub LoadListsCouriersAndAreasOfSavedCustomers(ByVal ming As String)
        Dim f As Form = Kai(ming)
        ' With one saved customer, 王五 and 东区 are the first list items.
        Assert.Equal("王五", K(Of ComboBox)(f, "ComboBox3").GetItemText(K(Of ComboBox)(f, "ComboBox3").Items(0)))
        Assert.Equal("东区", K(Of ComboBox)(f, "ComboBox1").GetItemText(K(Of ComboBox)(f, "ComboBox1").Items(0)))
    End Sub

    <Theory>
    <MemberData(NameOf(Pingmu))>
    Public Sub EnterOnNameLooksUpTheCustomer(ByVal ming As String)
        Dim f As Form = Kai(ming)
        K(Of TextBox)(f, "TextBox1").Text = "张三"
        Huiche(K(Of TextBox)(f, "TextBox1"))
        Assert.Equal("东区", K(Of ComboBox)(f, "ComboBox1").Text)
        Assert.Equal("幸福路1号", K(Of TextBox)(f, "TextBox3").Text)
        Assert.Equal("13800000000", K(Of TextBox)(f, "TextBox4").Text)
        ' A known customer moves focus to the product box.
        Assert.Same(K(Of TextBox)(f, "bianhao"), f.ActiveControl)
        ' Renewal and change also list the customer's one saved order. The new-order screen's grid
        ' is not checked.
        If ming <> "liudongjiayou" Then Assert.Equal(1, CType(K(Of DataGridView)(f, "DataGridView1").DataSource, DataTable).Rows.Count)
        K(Of TextBox)(f, "TextBox1").Text = "李四"
        Huiche(K(Of TextBox)(f, "TextBox1"))
        ' An unknown name leaves focus on the area box instead of the product box.
        Assert.Same(K(Of ComboBox)(f, "ComboBox1"), f.ActiveControl)
        ' A customer saved elsewhere without address and phone is still found.
        Sql("insert into dingnaikehu(xingming,xiaoqu,xiangmu) values('赵六','西区','酸奶')")
        K(Of TextBox)(f, "TextBox1").Text = "赵六"
        Huiche(K(Of TextBox)(f, "TextBox1"))
        ' The missing address shows as empty text, and focus still moves on.
        Assert.Equal({"西区", ""}, {K(Of ComboBox)(f, "ComboBox1").Text, K(Of TextBox)(f, "TextBox3").Text})
        Assert.Same(K(Of TextBox)(f, "bianhao"), f.ActiveControl)
    End Sub

    <Theory>
    <MemberData(NameOf(Pingmu))>
    Public Sub EnterOnCountSetsAmountAndEnterOnAmountSetsPaid(ByVal ming As String)
        Dim f As Form = Kai(ming)
        K(Of TextBox)(f, "shuliang").Text = "2"
        K(Of TextBox)(f, "TextBox5").Text = "3.5"
        K(Of TextBox)(f, "TextBox2").Text = "30"
        Huiche(K(Of TextBox)(f, "TextBox2"))
        ' 2 × 3.5 × 30 = 210, shown with one decimal.
        Assert.Equal("210.0", K(Of TextBox)(f, "TextBox10").Text)
        Huiche(K(Of TextBox)(f, "TextBox10"))
        Assert.Equal("210.0", K(Of TextBox)(f, "TextBox9").Text)
    End Sub

    <Theory>
    <InlineData("liudongjiayou", "订奶")>
    <InlineData("xiugai", "修改资料")>
    <InlineData("genghuan", "奶品更换")>
    Public Sub SaveWritesOrderHistoryDeliveriesAndReceivable(ByVal ming As String, ByVal leibie As String)
        Dim f As Form = Kai(ming)
        ' The order runs every two days with 4 counts of 2 at 3.5 each, and 19.5 is paid.
        Tianxie(f, "两天一次", 4, "19.5")
        Assert.Empty(Dianji(Sub() K(Of Button)(f, "Button2").PerformClick()))
        Dim naipin As String = If(ming = "xiugai", "酸奶", "鲜奶")
        Dim dingdan As DataTable = Sql("select * from dingnaikehu where xingming='张三' and xiangmu=?", naipin)
        Assert.Equal(1, dingdan.Rows.Count)
        Dim hang As DataRow = dingdan.Rows(0)
        ' The end date is 4 counts × 2 days = 8 days from today.
        Assert.Equal(Jintian.AddDays(8), CDate(hang("jzrq")).Date)
        ' Counts left 4, bottles left 4 × 2 = 8, amount 2 × 3.5 × 4 = 28, paid 19.5 and unpaid 28
        ' − 19.5 = 8.5.
        Assert.Equal({4D, 8D, 28D, 19.5D, 8.5D}, {hang("yucishu"), hang("yushu"), hang("money"), hang("yifu"), hang("weifu")}.Select(Function(z) CDec(z)).ToArray())
        Assert.Equal("东区", hang("xiaoqu"))
        Assert.Equal("王五", hang("songnaiyuan"))
        Assert.Equal(1L, Yige("select count(*) from meizhou where kehu='张三'"))
        Assert.Equal(leibie, Yige("select leibie from jilu where kehu='张三'"))
        Dim riqi = Sql("select shijian,beizhu from songnai where xiangmu=? order by shijian", naipin).Rows.Cast(Of DataRow)
        ' The edit screen keeps the product 酸奶, so its five seeded past deliveries are dropped
        ' before the dates are compared.
        If ming = "xiugai" Then riqi = riqi.Where(Function(r) CDate(r(0)) >= Jintian)
        ' Four deliveries two days apart from today: days 0, 2, 4 and 6.
        Assert.Equal({Jintian, Jintian.AddDays(2), Jintian.AddDays(4), Jintian.AddDays(6)}, riqi.Select(Function(r) CDate(r(0)).Date).ToArray())
        Assert.All(riqi, Sub(r) Assert.Equal("未送", r(1)))
        ' The receivable row carries the unpaid 8.5.
        Assert.Equal(8.5D, CDec(Yige("select [money] from yingshou where kehu='张三'")))
        ' The old 酸奶 order stays for a new order; renewal and change replace it and its deliveries from today on.
        Assert.Equal(If(ming = "liudongjiayou", 1L, 0L), Yige("select count(*) from dingnaikehu where xiangmu='酸奶' and yucishu=10"))
        ' New deliveries have quantity 2, so shuliang = 1 counts only seeded ones: all 10 for a
        ' new order, and the 5 before today for renewal and change.
        Assert.Equal(If(ming = "liudongjiayou", 10L, 5L), Yige("select count(*) from songnai where xiangmu='酸奶' and shuliang=1"))
        ' The screen's grid must show rows after a save.
        Assert.NotEqual(0, CType(K(Of DataGridView)(f, "DataGridView1").DataSource, DataTable).Rows.Count)
    End Sub

    <Theory>
    <MemberData(NameOf(Pingmu))>
    Public Sub SaveWithoutCycleOrOldProductShowsIncompleteAndWritesNothing(ByVal ming As String)
        Dim f As Form = Kai(ming)
        Tianxie(f, "", 4, "20")
        ' An empty cycle must stop the save with 信息不完整.
        Assert.Equal({"信息不完整"}, Dianji(Sub() K(Of Button)(f, "Button2").PerformClick()))
        If ming = "genghuan" Then
            ' With the cycle now set, an empty old product alone must still stop genghuan.
            K(Of ComboBox)(f, "ComboBox4").Text = "每天一次"
            K(Of TextBox)(f, "TextBox6").Text = ""
            Assert.Equal({"信息不完整"}, Dianji(Sub() K(Of Button)(f, "Button2").PerformClick()))
        End If
        ' A weekday cycle with no day checked, or a count that is not a number, deletes nothing.
        If ming = "genghuan" Then K(Of TextBox)(f, "TextBox6").Text = "酸奶"
        K(Of ComboBox)(f, "ComboBox4").Text = "每周七天中选择"
        For Each i As Integer In Enumerable.Range(1, 7)
            ' Clears all seven weekday boxes, so the weekday cycle has no day.
            K(Of CheckBox)(f, "CheckBox" & i).Checked = False
        Next
        Assert.Equal({"信息不完整"}, Dianji(Sub() K(Of Button)(f, "Button2").PerformClick()))
        K(Of CheckBox)(f, "CheckBox1").Checked = True
        ' One day checked but no count is still incomplete.
        K(Of TextBox)(f, "TextBox2").Text = ""
        Assert.Equal({"信息不完整"}, Dianji(Sub() K(Of Button)(f, "Button2").PerformClick()))
        ' Nothing is written: there is no jilu row, and only the seeded order and its 10
        ' deliveries remain.
        Assert.Equal(0L, Yige("select count(*) from jilu"))
        Assert.Equal(1L, Yige("select count(*) from dingnaikehu"))
        Assert.Equal(10L, Yige("select count(*) from songnai"))
    End Sub

    <Theory>
    <MemberData(NameOf(Pingmu))>
    Public Sub EachCycleSetsEndDateAndDeliveryDays(ByVal ming As String)
        Dim f As Form = Kai(ming)
        ' The order starts tomorrow; seven deliveries on Mondays and Wednesdays take the first seven such days.
        Dim zhouyisan As Func(Of Integer, Boolean) = Function(i) Jintian.AddDays(i).DayOfWeek = DayOfWeek.Monday OrElse Jintian.AddDays(i).DayOfWeek = DayOfWeek.Wednesday
        ' Each tuple is the cycle, the count, the end-date offset and the delivery-day offsets.
        ' Daily from tomorrow gives days 1, 2 and 3 and ends at day 1 + 3 × 1 = 4. Every three
        ' days gives days 1, 4 and 7 and ends at day 1 + 3 × 3 = 10.
        For Each li In {("每天一次", 3, 4, {1, 2, 3}), ("三天一次", 3, 10, {1, 4, 7}),
                        ("每周七天中选择", 7, 25, Enumerable.Range(1, 30).Where(zhouyisan).Take(7).ToArray())}
            ' Before each round this removes the 鲜奶 order and every delivery from today on, so the
            ' queries below see only this round's rows.
            Sql("delete from songnai where xiangmu='鲜奶' or shijian>=?; delete from dingnaikehu where xiangmu='鲜奶'", Jintian)
            Tianxie(f, li.Item1, li.Item2, "100")
            ' Set after Tianxie so the order starts tomorrow at 8:00.
            K(Of DateTimePicker)(f, "DateTimePicker1").Value = Jintian.AddDays(1).AddHours(8)
            For Each i As Integer In Enumerable.Range(1, 7)
                ' Checks CheckBox1 and CheckBox3, which the weekday case expects to mean Monday
                ' and Wednesday. The expected days of the other cycles show the boxes do not
                ' affect them.
                K(Of CheckBox)(f, "CheckBox" & i).Checked = (i = 1 OrElse i = 3)
            Next
            Dianji(Sub() K(Of Button)(f, "Button2").PerformClick())
            Dim naipin As String = If(ming = "xiugai", "酸奶", "鲜奶")
            Assert.Equal(Jintian.AddDays(li.Item3), CDate(Yige("select jzrq from dingnaikehu where xiangmu=?", naipin)).Date)
            Assert.Equal(li.Item4.Select(Function(i) Jintian.AddDays(i)).ToArray(), Sql("select shijian from songnai where xiangmu=? and shijian>=? order by shijian", naipin, Jintian).Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0)).Date).ToArray())
            ' Paying 100 covers every round, since the largest amount is 2 × 3.5 × 7 = 49, so no
            ' receivable row is written.
            Assert.Equal(0L, Yige("select count(*) from yingshou"))
        Next
    End Sub

    <Theory>
    <MemberData(NameOf(Pingmu))>
    Public Sub PrintRendersTheReceiptOfTheLastSave(ByVal ming As String)
        Dim f As Form = Kai(ming)
        Dim dayin As PrintDocument = Dayinji(f)
        ' Prints through a fresh PreviewPrintController each time and counts the dark pixels in
        ' the top-left 400 × 200 of the first page, so two prints can be compared by how much was
        ' drawn.
        Dim mo As Func(Of Integer) = Function()
                                         Dim yulan As New PreviewPrintController
                                         dayin.PrintController = yulan
                                         K(Of Button)(f, "Button4").PerformClick()
                                         Dim ye As Bitmap = CType(yulan.GetPreviewPageInfo()(0).Image, Bitmap)
                                         Return Enumerable.Range(0, 400).Sum(Function(x) Enumerable.Range(0, 200).Count(Function(y) ye.GetPixel(x, y).GetBrightness() < 0.5))
                                     End Function
        ' The baseline is the receipt printed before any save.
        Dim kong As Integer = mo()
        Tianxie(f, "每天一次", 30, "100")
        Dianji(Sub() K(Of Button)(f, "Button2").PerformClick())
        ' After a save, the receipt must draw more than the empty one.
        Assert.True(mo() > kong)
    End Sub

    <Theory>
    <MemberData(NameOf(Pingmu))>
    Public Sub HiddenSaleButtonRecordsAPrintedSaleAndNumbersReceiptsInTurn(ByVal ming As String)
        Dim f As Form = Kai(ming)
        Dim dayin As PrintDocument = Dayinji(f)
        Dim an As Action(Of String) = Sub(anniu)
                                          ' A new preview controller for each click renders the
                                          ' receipt to page images instead of a printer.
                                          dayin.PrintController = New PreviewPrintController
                                          ' The buttons are driven through OnClick because
                                          ' PerformClick does nothing for a button that cannot be
                                          ' selected, such as a hidden one.
                                          GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(K(Of Button)(f, anniu), {EventArgs.Empty})
                                      End Sub
        For Each hao As Integer In {1, 2}
            Tianxie(f, "每天一次", 10, "70")
            an("Button3")
            ' Receipt numbers end in 01 and then 02, and danju holds the latest number.
            Assert.EndsWith("0" & hao, K(Of Label)(f, "Label19").Text)
            Assert.Equal(CLng(hao), Yige("select hao from danju"))
        Next
        ' Row 1 is taken as the second sale. It must store the area as kehu, the state 已打印, the
        ' receipt number shown and the paid 70.
        Dim hang As DataRow = Sql("select * from xiaoshou").Rows(1)
        Assert.Equal({"东区", "已打印", K(Of Label)(f, "Label19").Text, "70"}, {hang("kehu"), hang("zhuangtai"), hang("danhao"), CStr(hang("money"))})
        ' Reprinting when the area box is empty finds no unprinted sale and prints a zero total.
        an("Button1")
        ' No sale row may be left unprinted after the reprint.
        Assert.Equal(0L, Yige("select count(*) from xiaoshou where zhuangtai<>'已打印'"))
    End Sub
End Class
