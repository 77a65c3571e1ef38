Imports System.IO

''' <summary>Queries and exports: customers (xiaoshoujilu), deliveries (songnaichaxun), bottle returns (xianjinjizhangbiao).</summary>
Public Class ChaxunTests
    ''' <summary>
    ''' Read once per test instance, so the seeded rows and the picker range of one test fall on the
    ''' same day.
    ''' </summary>
    Private ReadOnly Jintian As Date = Date.Today

    Public Sub New()
        Zhunbei()
        ' These are three orders whose remaining quantities (yushu, the last tuple item) are 20,
        ' 10 and 5. The all-customers query therefore expects 共：3个客户 and 剩余数量：35. Two of the
        ' orders are in 东区.
        For Each d In {("张三", "东区", "酸奶", 20), ("李四", "西区", "鲜奶", 10), ("王二", "东区", "鲜奶", 5)}
            Sql("insert into dingnaikehu(dnsj,xiangmu,jzrq,shuliang,lrsj,[money],yifu,songnaiyuan,weifu,xingming,xiaoqu,zhuangtai,zhouqi,zaowan,zongci,yucishu,yumoney,danjia,yushu) values(?,?,?,1,?,30,30,'王五',0,?,?,'正常','每天一次','早上',10,10,30,3,?)",
                Jintian, d.Item3, Jintian.AddDays(10), Jintian, d.Item1, d.Item2, d.Item4)
        Next
        ' Deliveries marked 已送 and bottle returns are written by parts of the larger program not here.
        For Each s In {(-1, "张三", "酸奶", 2, "王五", "已送"), (0, "李四", "鲜奶", 1, "刘七", "已送"), (0, "张三", "酸奶", 2, "王五", "未送"), (-10, "李四", "鲜奶", 1, "刘七", "已送")}
            ' Tuple items are day offset, name, product, quantity, courier and the beizhu text,
            ' and the parameters are passed in column order, not tuple order. In the range
            ' yesterday to today only the two 已送 rows count, 2 + 1 = 3. The 未送 row of today and
            ' the row from ten days back are left out.
            Sql("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,xiaoqu,zaowan,beizhu,zhuangtai) values(?,?,?,?,?,'东区','早上',?,'正常')", Jintian.AddDays(s.Item1).AddHours(9), s.Item3, s.Item4, s.Item5, s.Item2, s.Item6)
        Next
        For Each h In {(0, "奶瓶", "玻璃瓶", 3, "王五"), (0, "奶箱", "塑料箱", 2, "刘七"), (-20, "奶瓶", "玻璃瓶", 4, "王五")}
            ' Tuple items are day offset, category (xiangmu), model (guige), quantity and courier,
            ' and each row is stamped 10:00. Only today's two rows fall inside the test's range,
            ' so the 玻璃瓶 filter later gives 3, not 3 + 4.
            Sql("insert into huishou(shijian,xiangmu,guige,shuliang,songnaiyuan,beizhu) values(?,?,?,?,?,'')", Jintian.AddDays(h.Item1).AddHours(10), h.Item2, h.Item3, h.Item4, h.Item5)
        Next
        ' Removed so that an export test reads only the Book1.csv its own click writes in the
        ' working directory.
        File.Delete("Book1.csv")
    End Sub

    ''' <summary>
    ''' Casts the grid's DataSource to a DataTable, so a grid bound to anything else fails the cast.
    ''' It then sorts the column's text ordinally, so a comparison ignores row order.
    ''' </summary>
    Private Shared Function Lie(ByVal biao As Object, ByVal ming As String) As String()
        Return CType(biao, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(ming))).OrderBy(Function(z) z, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>
    ''' Sorts expected values the same ordinal way as Lie and Liebiao, so the arrays compare item by
    ''' item.
    ''' </summary>
    Private Shared Function Paixu(ParamArray zhi() As String) As String()
        Return zhi.OrderBy(Function(z) z, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>
    ''' GetItemText gives the shown text whether the items are plain strings or bound rows shown
    ''' through a DisplayMember.
    ''' </summary>
    Private Shared Function Liebiao(ByVal kuang As ComboBox) As String()
        Return Paixu(kuang.Items.Cast(Of Object).Select(Function(x) kuang.GetItemText(x)).ToArray())
    End Function

    <Fact>
    Public Sub AllCustomersWithCountAndRemainingQuantity()
        Dim f As xiaoshoujilu = Dakai(Of xiaoshoujilu)()
        f.Button1.PerformClick()
        Assert.Equal(Paixu("张三", "李四", "王二"), Lie(f.DataGrid1.DataSource, "姓名"))
        Assert.Equal("共：3个客户", f.Label3.Text)
        Assert.Equal("剩余数量：35", f.Label1.Text)
        Sql("delete from dingnaikehu")
        ' After the table is emptied, a second click must reset both labels to zero rather than
        ' keep the old totals.
        f.Button1.PerformClick()
        Assert.Equal({"共：0个客户", "剩余数量：0"}, {f.Label3.Text, f.Label1.Text})
    End Sub

    <Fact>
    Public Sub CustomersByAreaFromTheLoadedList()
        Dim f As xiaoshoujilu = Dakai(Of xiaoshoujilu)()
        ' The area list holds 东区 once, although two orders are in it.
        Assert.Equal(Paixu("东区", "西区"), Liebiao(f.ComboBox1))
        f.ComboBox1.Text = "东区"
        f.Button2.PerformClick()
        Assert.Equal(Paixu("张三", "王二"), Lie(f.DataGrid1.DataSource, "姓名"))
        Assert.Equal("共：2个客户", f.Label3.Text)
    End Sub

    <Fact>
    Public Sub CustomerByNameAndEditOpensTheEditScreen()
        Dim f As xiaoshoujilu = Dakai(Of xiaoshoujilu)()
        f.TextBox1.Text = "李四"
        f.Button3.PerformClick()
        ' The name search is expected to return only 李四's one 鲜奶 order.
        Assert.Equal({"鲜奶"}, Lie(f.DataGrid1.DataSource, "奶品"))
        f.Button4.PerformClick()
        ' Button4 is expected to leave a visible edit screen (xiugai) among the open forms.
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is xiugai AndAlso x.Visible)
    End Sub

    <Fact>
    Public Sub ExportAreaPutsTitlesInRowOneAndOneRowPerOrder()
        Dim f As xiaoshoujilu = Dakai(Of xiaoshoujilu)()
        f.ComboBox1.Text = "东区"
        ' Dianji's result must be empty for the export click. In the CSV, line one holds the
        ' titles and each later line holds one order, with the name as its first field.
        Assert.Empty(Dianji(Sub() f.Button5.PerformClick()))
        Dim hang() As String = File.ReadAllLines("Book1.csv")
        Assert.StartsWith("姓名,订奶时间,住址区域", hang(0))
        Assert.Equal(Paixu("张三", "王二"), hang.Skip(1).Select(Function(h) h.Split(","c)(0)).OrderBy(Function(z) z, StringComparer.Ordinal).ToArray())
    End Sub

    Private Function Songnai() As songnaichaxun
        Dim f As songnaichaxun = Dakai(Of songnaichaxun)()
        ' A range of yesterday through today covers the rows at offsets -1 and 0 and leaves out
        ' the one at -10.
        f.DateTimePicker1.Value = Jintian.AddDays(-1)
        f.DateTimePicker2.Value = Jintian
        Return f
    End Function

    <Fact>
    Public Sub DeliveredAllByCourierCustomerAndProduct()
        Dim f As songnaichaxun = Songnai()
        Assert.Equal(Paixu("刘七", "王五"), Liebiao(f.ComboBox1))
        Assert.Equal(Paixu("张三", "李四"), Liebiao(f.ComboBox2))
        Assert.Equal(Paixu("酸奶", "鲜奶"), Liebiao(f.ComboBox3))
        f.Button1.PerformClick()
        Assert.Equal(Paixu("张三", "李四"), Lie(f.DataGridView1.DataSource, "姓名"))
        ' Deliveries stamped 9:00 today still count for a range ending on Jintian, since the total
        ' 3 includes 李四's 1 of today.
        Assert.Equal("3", f.Label5.Text)
        f.ComboBox1.Text = "王五"
        ' Button2 filters by courier: 王五 has only 张三's 2 in range.
        f.Button2.PerformClick()
        Assert.Equal({"张三"}, Lie(f.DataGridView1.DataSource, "姓名"))
        Assert.Equal("2", f.Label5.Text)
        f.ComboBox1.Text = "赵六"
        ' A courier with no rows gives an empty grid, an empty Dianji result and a total of 0.
        Assert.Empty(Dianji(Sub() f.Button2.PerformClick()))
        Assert.Equal("0", f.Label5.Text)
        f.ComboBox2.Text = "李四"
        ' ComboBox1 still holds 赵六, yet the customer filter returns 刘七's row. So Button3 looks at
        ' the customer alone.
        f.Button3.PerformClick()
        Assert.Equal({"刘七"}, Lie(f.DataGridView1.DataSource, "送奶员"))
        Assert.Equal("1", f.Label5.Text)
        f.ComboBox3.Text = "酸奶"
        ' Product 酸奶 gives 张三's delivered 2, and the 未送 酸奶 row of today is not counted.
        f.Button4.PerformClick()
        Assert.Equal({"张三"}, Lie(f.DataGridView1.DataSource, "姓名"))
        Assert.Equal("2", f.Label5.Text)
    End Sub

    <Fact>
    Public Sub ExportDeliveriesOfACourierAndOfACustomer()
        Dim f As songnaichaxun = Songnai()
        f.ComboBox1.Text = "王五"
        Assert.Empty(Dianji(Sub() f.Button5.PerformClick()))
        Dim hang() As String = File.ReadAllLines("Book1.csv")
        ' The titles are checked exactly. In the lines after them, field 1 is the name and field 7
        ' is the courier.
        Assert.Equal("时间,姓名,住址区域,详细地址,电话,奶品,数量,送奶员", hang(0))
        Assert.Equal({"张三"}, hang.Skip(1).Select(Function(h) h.Split(","c)(1)).ToArray())
        f.ComboBox2.Text = "李四"
        ' With ComboBox1 still on 王五, the customer export gives only 李四's row, delivered by 刘七, so
        ' it ignores the courier box.
        Assert.Empty(Dianji(Sub() f.Button6.PerformClick()))
        hang = File.ReadAllLines("Book1.csv")
        Assert.Equal({"刘七"}, hang.Skip(1).Select(Function(h) h.Split(","c)(7)).ToArray())
    End Sub

    <Fact>
    Public Sub BottleReturnsAllByCategoryModelAndCourier()
        Dim f As xianjinjizhangbiao = Dakai(Of xianjinjizhangbiao)()
        f.DateTimePicker1.Value = Jintian.AddDays(-1)
        f.DateTimePicker2.Value = Jintian
        Assert.Equal(Paixu("塑料箱", "玻璃瓶"), Liebiao(f.ComboBox2))
        Assert.Equal(Paixu("刘七", "王五"), Liebiao(f.ComboBox3))
        f.Button1.PerformClick()
        ' Both of today's returns appear, while the 玻璃瓶 row from 20 days back is outside the
        ' range.
        Assert.Equal(Paixu("塑料箱", "玻璃瓶"), Lie(f.DataGrid1.DataSource, "型号名称"))
        f.ComboBox1.Text = "奶桶"
        ' An unknown category gives an empty grid, an empty Dianji result and a total of 0.
        Assert.Empty(Dianji(Sub() f.Button2.PerformClick()))
        Assert.Equal("0", f.Label6.Text)
        f.ComboBox1.Text = "奶箱"
        f.Button2.PerformClick()
        Assert.Equal({"刘七"}, Lie(f.DataGrid1.DataSource, "送奶员"))
        Assert.Equal("2", f.Label6.Text)
        f.ComboBox2.Text = "玻璃瓶"
        ' The model filter sums only today's 3 玻璃瓶 although ComboBox1 still says 奶箱, so Button3
        ' ignores the category box.
        f.Button3.PerformClick()
        Assert.Equal({"奶瓶"}, Lie(f.DataGrid1.DataSource, "类别"))
        Assert.Equal("3", f.Label6.Text)
        f.ComboBox3.Text = "刘七"
        ' The courier filter on 刘七 likewise ignores the model box and gives the 2 塑料箱.
        f.Button4.PerformClick()
        Assert.Equal({"塑料箱"}, Lie(f.DataGrid1.DataSource, "型号名称"))
        Assert.Equal("2", f.Label6.Text)
    End Sub
End Class
