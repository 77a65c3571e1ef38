Imports System.Reflection

''' <summary>Money and data: payments, payment query, accounts, receivables, data management, product lookup.</summary>
Public Class QianTests
    ''' <summary>
    ''' Captured once per test instance at today's midnight, so every inserted date and every
    ''' expected date derive from the same day even if a test runs past midnight.
    ''' </summary>
    Private ReadOnly Jintian As Date = Date.Today

    Public Sub New()
        ' Each test gets a new instance of this class, so each one starts from a fresh database
        ' and a fresh set of message box answers.
        Zhunbei()
        ' Each tuple is name, area, courier and unpaid amount: 张三 owes 8 (paid 30 - 8 = 22) and 李四
        ' owes 0 (paid 30), which the account summary test later reads back as the customer debt
        ' of 8.
        For Each d In {("张三", "东区", "王五", 8), ("李四", "西区", "刘七", 0)}
            Sql("insert into dingnaikehu(dnsj,xiangmu,jzrq,shuliang,lrsj,[money],yifu,songnaiyuan,weifu,xingming,dianhua,dizhi,xiaoqu,zhuangtai,zhouqi,zaowan,zongci,yucishu,yumoney,danjia,yushu) values(?,'酸奶',?,1,?,30,?,?,?,?,'138','幸福路','东区','正常','每天一次','早上',10,10,30,3,10)",
                Jintian, Jintian.AddDays(10), Jintian.AddHours(9), 30 - d.Item4, d.Item3, d.Item4, d.Item1)
            ' One undelivered 酸奶 delivery per customer, set for tomorrow.
            Sql("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,beizhu,zhuangtai) values(?,'酸奶',1,?,?,'未送','正常')", Jintian.AddDays(1), d.Item3, d.Item1)
            ' Weekly schedule row marking all seven days as delivery days.
            Sql("insert into meizhou(yi,er,san,si,wu,liu,qi,kehu) values('送','送','送','送','送','送','送',?)", d.Item1)
        Next
    End Sub

    <Fact>
    Public Sub RecordAPaymentForACustomerWithTheirCourier()
        Dim f As shouru = Dakai(Of shouru)()
        ' The box must list exactly the two customers; both sides are sorted ordinally, so the
        ' order in which the screen loads them does not matter.
        Assert.Equal({"张三", "李四"}.OrderBy(Function(z) z, StringComparer.Ordinal), f.ComboBox1.Items.Cast(Of Object).Select(Function(x) f.ComboBox1.GetItemText(x)).OrderBy(Function(z) z, StringComparer.Ordinal))
        f.ComboBox1.Text = "张三"
        f.TextBox1.Text = "50"
        f.Button1.PerformClick()
        Dim hang As DataRow = Sql("select * from shoukuan").Rows(0)
        ' The chosen customer name lands in the xiaoqu column, and the courier 王五 is filled from
        ' that customer's order row.
        Assert.Equal({"张三", "王五", "50"}, {hang("xiaoqu"), hang("songnaiyuan"), CStr(hang("money"))})
        ' Only the date is compared, because the saved time is the moment of the click.
        Assert.Equal(Jintian, CDate(hang("shijian")).Date)
        Assert.Equal(1, CType(f.DataGridView1.DataSource, DataTable).Rows.Count)
        Assert.Equal("", f.TextBox1.Text)
        ' A payment for an area, which no customer row names, is kept without a courier.
        f.ComboBox1.Text = "东区"
        f.TextBox1.Text = "30"
        f.Button1.PerformClick()
        ' With no order row naming 东区, the courier column stays null, which Yige hands back as
        ' DBNull.
        Assert.Equal(DBNull.Value, Yige("select songnaiyuan from shoukuan where xiaoqu='东区'"))
        ' Button2 opens the payment query screen alongside this one.
        f.Button2.PerformClick()
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is shoukuanchaxun)
    End Sub

    <Fact>
    Public Sub PaymentQueryAllByAreaAndByCourier()
        ' Tuples are day offset, customer or area, amount and courier, each stamped at 9 o'clock;
        ' the third row lies ten days back.
        For Each s In {(0, "张三", 50, "王五"), (0, "东区", 30, "刘七"), (-10, "张三", 20, "王五")}
            Sql("insert into shoukuan(shijian,xiaoqu,[money],songnaiyuan,beizhu) values(?,?,?,?,'')", Jintian.AddDays(s.Item1).AddHours(9), s.Item2, s.Item3, s.Item4)
        Next
        Dim f As shoukuanchaxun = Dakai(Of shoukuanchaxun)()
        f.DateTimePicker1.Value = Jintian.AddDays(-1)
        ' From yesterday on, only the two rows from today count: 50 + 30 = 80, shown with two
        ' decimals.
        f.Button1.PerformClick()
        Assert.Equal(2, CType(f.DataGridView1.DataSource, DataTable).Rows.Count)
        Assert.Equal("累计金额：80.00", f.Label4.Text)
        f.ComboBox1.Text = "东区"
        ' Filtering by area 东区 leaves only the 30 row.
        f.Button2.PerformClick()
        Assert.Equal("累计金额：30.00", f.Label4.Text)
        f.ComboBox2.Text = "王五"
        ' Filtering by courier 王五 leaves 张三's 50 from today; his older 20 falls outside the range.
        f.Button3.PerformClick()
        Assert.Equal("累计金额：50.00", f.Label4.Text)
        Assert.Equal("张三", CType(f.DataGridView1.DataSource, DataTable).Rows(0)("客户片区"))
    End Sub

    <Fact>
    Public Sub AccountSummaryOfHistoryUnpaidAndIncome()
        ' Rows stamped at midnight; the one on the first day of the range counts.
        For Each j In {(0, 30), (-1, 12), (-10, 100)}
            ' Tuples are day offset and amount, all at midnight; from yesterday on, 30 + 12 = 42
            ' over two rows, and the 100 row ten days back is left out.
            Sql("insert into jilu(shijian,xiangmu,kehu,zantingzhi,leibie,mon,shuliang) values(?,'酸奶','张三','','订奶',?,10)", Jintian.AddDays(j.Item1), j.Item2)
        Next
        Sql("insert into shouru(shijian,mon) values(?,15)", Jintian.AddHours(9))
        Dim f As leibieshezhi = Dakai(Of leibieshezhi)()
        f.DateTimePicker1.Value = Jintian.AddDays(-1)
        f.Button2.PerformClick()
        Assert.Equal(2, CType(f.DataGrid1.DataSource, DataTable).Rows.Count)
        ' The label joins three figures: 42 from jilu, the unpaid 8 from the order rows, and 15
        ' from shouru.
        Assert.Equal("累计金额：42.00客户欠款：8订奶调整收入：15.00", f.Label1.Text)
        ' Button1 opens the receivables screen.
        f.Button1.PerformClick()
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is yingshoukuan)
    End Sub

    <Fact>
    Public Sub ReceivablesByCustomerAllAndDeleteByRecordNumber()
        For Each y In {(0, "张三", 8), (0, "李四", 5), (-10, "张三", 7)}
            ' Tuples are day offset, customer and amount.
            Sql("insert into yingshou(shijian,xiangmu,[money],kehu) values(?,'酸奶 ',?,?)", Jintian.AddDays(y.Item1).AddHours(9), y.Item3, y.Item2)
        Next
        Dim f As yingshoukuan = Dakai(Of yingshoukuan)()
        f.DateTimePicker1.Value = Jintian.AddDays(-1)
        f.ComboBox1.Text = "张三"
        ' Button4 filters by the customer in ComboBox1: only 张三's 8 from today, since his 7 lies
        ' ten days back.
        f.Button4.PerformClick()
        Assert.Equal(1, CType(f.DataGrid1.DataSource, DataTable).Rows.Count)
        Assert.Equal("8.00 元", f.Label5.Text)
        ' Button6 drops the customer filter: 8 + 5 = 13 over two rows.
        f.Button6.PerformClick()
        Assert.Equal(2, CType(f.DataGrid1.DataSource, DataTable).Rows.Count)
        Assert.Equal("13.00 元", f.Label5.Text)
        Assert.Equal({"请输入记录号！"}, Dianji(Sub() f.Button1.PerformClick()))
        ' Record number 2 is the row inserted second, 李四's; deleting it leaves two of the three
        ' rows.
        f.TextBox4.Text = "2"
        Dianji(Sub() f.Button1.PerformClick())
        Assert.Equal(2L, Yige("select count(*) from yingshou"))
        Assert.Equal(0L, Yige("select count(*) from yingshou where kehu='李四'"))
    End Sub

    <Fact>
    Public Sub DeleteAllOrderAndStockDataOnlyAfterYes()
        Sql("insert into kucun(tiaoma,xiangmu,guige,shuliang,shoujia,leibie) values('690001','酸奶','瓶',10,3,'奶')")
        Dim f As shanchu = Dakai(Of shanchu)()
        ' The grid lists the two customer orders from the constructor.
        Assert.Equal(2, CType(f.DataGridView1.DataSource, DataTable).Rows.Count)
        ' Answering No to the confirmation must leave every table as it was.
        Dianji(Sub() f.Button1.PerformClick(), DialogResult.No)
        Assert.Equal(2L, Yige("select count(*) from dingnaikehu"))
        ' Both message texts are captured in order: the confirmation, then the success notice.
        Assert.Equal({"删除后数据不能恢复，是否确认删除?", "删除成功！"}, Dianji(Sub() f.Button1.PerformClick(), DialogResult.Yes))
        ' Orders, deliveries and stock are emptied together by the one button.
        Assert.Equal(0L, Yige("select (select count(*) from dingnaikehu)+(select count(*) from songnai)+(select count(*) from kucun)"))
    End Sub

    <Fact>
    Public Sub DeleteMemberCardDataOnlyForUser001()
        Sql("insert into huiyuanka(id) values(1); insert into xiaofei(id) values(1); insert into fanhuanjilu(id) values(1)")
        Dim zhuce As New zhucebiao
        ' The user name is written through the settings store, which lives under the temporary
        ' HOME.
        zhuce.setname("002")
        Dim f As shanchu = Dakai(Of shanchu)()
        ' As user 002 the button shows no message box and deletes nothing.
        Assert.Empty(Dianji(Sub() f.Button3.PerformClick(), DialogResult.Yes))
        Assert.Equal(1L, Yige("select count(*) from huiyuanka"))
        zhuce.setname("001")
        ' As user 001 the same click clears all three member card tables.
        Dianji(Sub() f.Button3.PerformClick(), DialogResult.Yes)
        Assert.Equal(0L, Yige("select (select count(*) from huiyuanka)+(select count(*) from xiaofei)+(select count(*) from fanhuanjilu)"))
    End Sub

    <Fact>
    Public Sub DeleteOneCustomerNeedsStockPermission()
        Dim zhuce As New zhucebiao
        zhuce.setname("店员")
        ' The current user's row grants no stock permission (kucun = 0).
        Sql("insert into yonghu(xingming,kucun) values('店员',0)")
        Dim f As shanchu = Dakai(Of shanchu)()
        f.TextBox8.Text = "张三"
        ' The confirmation comes first, so the refusal is the last text shown.
        Assert.Equal("没有权限", Dianji(Sub() f.Button5.PerformClick(), DialogResult.Yes).Last())
        Assert.Equal(2L, Yige("select count(*) from dingnaikehu"))
        Sql("update yonghu set kucun=1")
        Dianji(Sub() f.Button5.PerformClick(), DialogResult.Yes)
        ' Granting permission removes 张三 from orders, weekly schedule and deliveries; group_concat
        ' over what remains yields only 李四.
        Assert.Equal({"李四", "李四", "李四"}, {Yige("select group_concat(xingming) from dingnaikehu"), Yige("select group_concat(kehu) from meizhou"), Yige("select group_concat(xingming) from songnai")})
    End Sub

    <Fact>
    Public Sub ProductLookupByCategoryAndSearchTextHandsBackTheBarcode()
        ' Two categories over three products: two under 奶 and one under 箱.
        For Each k In {("690001", "酸奶", "奶"), ("690002", "鲜奶", "奶"), ("780001", "奶箱", "箱")}
            Sql("insert into kucun(tiaoma,xiangmu,guige,shuliang,shoujia,leibie) values(?,?,'个',10,3,?)", k.Item1, k.Item2, k.Item3)
        Next
        ' With an empty search text the tree lists the categories and the grid lists every
        ' product.
        Program.spbianhao = ""
        Dim f As shangpin = Dakai(Of shangpin)()
        Assert.Equal({"奶", "箱"}, f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(z) z, StringComparer.Ordinal))
        Assert.Equal(3, CType(f.DataGridView1.DataSource, DataTable).Rows.Count)
        ' Selecting a category node filters the grid to that category's one product.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "箱")
        Assert.Equal("780001", CType(f.DataGridView1.DataSource, DataTable).Rows.Cast(Of DataRow).Single()("条码"))
        f.Close()
        ' With the search text set, only the barcodes beginning 6900 are listed.
        Program.spbianhao = "6900"
        f = Dakai(Of shangpin)()
        Dim biao As DataTable = CType(f.DataGridView1.DataSource, DataTable)
        Assert.Equal({"690001", "690002"}, biao.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("条码"))).OrderBy(Function(z) z))
        ' The barcode is read before the double-click, because the double-click disposes the form.
        Dim tiaoma As String = CStr(f.DataGridView1.Rows(1).Cells(0).Value)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DataGridView1, {New DataGridViewCellEventArgs(0, 1)})
        ' A double-click on a row hands its barcode back through Program.sptiaoma and closes the
        ' screen.
        Assert.Equal(tiaoma, Program.sptiaoma)
        Assert.True(f.IsDisposed)
        ' Program.spbianhao is shared state, so it is cleared again for later tests.
        Program.spbianhao = ""
    End Sub
End Class
