' Maintains a milk delivery subscription form backed by a Jet database file. Staff look up a
' customer by name, then edit the product, quantity, price, cycle and payment. Saving replaces
' that customer's subscription row for the product and rebuilds its delivery schedule from the
' start date onward. Pressing Enter moves focus through the fields in a fixed order, and the
' delivery-count box computes the amount before focus reaches the paid box and the save button.
' Every database handler opens its own connection, binds positional ? values (mostly through
' canshu) and closes it. A save also stores four values in fields that the print handler draws,
' while the two slip buttons number, reset and mark rows in the sales table.
Imports System.Data.OleDb
Imports ADOX

''' <summary>
''' State shared between handlers lives in private fields. The save handler fills the four fields
''' that PrintPage draws, and Load fills prdanwei.
''' </summary>
Public Class xiugai
    Inherits System.Windows.Forms.Form

    Private Sub danjia_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox1.Focus()
        End If
    End Sub
    Private count As Integer
    Private xmm As String

    Dim kushu As Decimal
    Private Sub shuliang_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles shuliang.GotFocus
        ' Switches the input method off so digits go straight into the box without composition.
        ' The same is done for the phone and delivery-count boxes.
        shuliang.ImeMode = ImeMode.Off
    End Sub

    Private Sub shuliang_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles shuliang.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox5.Focus()
        End If
    End Sub

    Private Sub bianhao_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles bianhao.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            shuliang.Focus()
            ' Selecting the whole quantity lets the next typed digits replace it instead of being
            ' appended.
            shuliang.SelectAll()
        End If
    End Sub

    Private Sub xiugai_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim zhuce As New zhucebiao
        Dim danjia As String = zhuce.danjia()
        ComboBox1.Focus()
        Dim odc As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        odc.Open()

        Dim oc As New OleDbCommand()
        oc.Connection = odc
        Dim weidayin As String = "未打印"
        Dim yidayin As String = "已打印"
        Dim da As New OleDbDataAdapter
        da.SelectCommand = New OleDbCommand
        da.SelectCommand.Connection = odc

        ' Both lists reuse one adapter. Each Fill goes into a fresh DataSet, so the staff list in
        ' ComboBox3 and the area list in ComboBox1 stay bound to separate tables.
        da.SelectCommand.CommandText = "select DISTINCT songnaiyuan from dingnaikehu ORDER BY songnaiyuan"
        Dim ds As New DataSet
        da.Fill(ds, "dingnaikehu")
        ComboBox3.DataSource = ds.Tables("dingnaikehu")
        ComboBox3.DisplayMember = "songnaiyuan"

        da.SelectCommand.CommandText = "select DISTINCT xiaoqu from dingnaikehu ORDER BY xiaoqu"
        Dim ds1 As New DataSet
        da.Fill(ds1, "dingnaikehu")
        ComboBox1.DataSource = ds1.Tables("dingnaikehu")
        ComboBox1.DisplayMember = "xiaoqu"

        ' Only the first row of ziliao is read. The table must hold at least one row, because
        ' reading odr(0) after a Read that found nothing throws.
        oc.CommandText = "select danwei from ziliao"
        Dim odr As OleDbDataReader = oc.ExecuteReader
        odr.Read()
        Dim danwei As String = (odr(0))
        odr.Close()
        prdanwei = danwei
        odc.Close()
        odc.Dispose()
        TextBox4.Text = ""
        TextBox3.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dispose()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub cangku_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            bianhao.Focus()
        End If
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.Close()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim chengben As New chengben
        chengben.Show()
    End Sub

    ''' <summary>
    ''' On Enter, looks up the typed name. If it exists, its area, address and phone are copied into
    ''' the boxes and focus jumps to the product box; otherwise focus goes to the area box for a new
    ''' entry. Either way, the grid then lists every subscription row for that name.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then

            Dim odc As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            odc.Open()

            Dim oc As New OleDbCommand()
            oc.Connection = odc
            Dim xingming As String = Trim(TextBox1.Text)
            oc.CommandText = ("select count(xingming) from dingnaikehu where xingming=?")
            canshu(oc, xingming)
            ' A count query returns one row, so Read normally succeeds. If it does not, shumu
            ' stays 0 and the not-found path is taken.
            Dim os As OleDbDataReader = oc.ExecuteReader()
            Dim shumu As Integer
            If os.Read() Then
                shumu = CType(os(0), Integer)
                os.Close()
            End If
            Dim sjs As DataSet
            Dim zt1 As String
            If shumu > 0 Then
                ' The command keeps the name parameter that canshu bound above, so the same ?
                ' value serves this query too.
                oc.CommandText = ("select xiaoqu,dizhi,dianhua from dingnaikehu where xingming=?")
                Try
                    Dim oe As OleDbDataReader = oc.ExecuteReader()
                    ' A name can have several rows, one per product. Each row overwrites the
                    ' boxes, so they end up holding the last row's values.
                    Do While oe.Read()
                        ComboBox1.Text = oe(0).ToString
                        TextBox3.Text = oe(1).ToString
                        TextBox4.Text = oe(2).ToString
                    Loop
                    oe.Close()
                    shuliang.Text = ""
                    bianhao.Focus()
                Catch ex As Exception
                    ' A null column reads as empty text; any read error only moves focus to the area
                    ' box.
                    ComboBox1.Focus()
                End Try
            Else
                ComboBox1.Focus()
            End If
            sjs = New DataSet
            zt1 = "正常"
            Dim da As New OleDbDataAdapter
            da.SelectCommand = New OleDbCommand
            da.SelectCommand.Connection = odc
            ' The aliases give the grid its Chinese column headers. The adapter has its own
            ' command, so its parameter is bound here, separately from oc.
            da.SelectCommand.CommandText = "select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,shuliang as 数量,[money] as 金额,yifu as 已付款,weifu as 未付款,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态 from dingnaikehu where xingming=?"
            da.SelectCommand.Parameters.AddWithValue("?", TextBox1.Text)
            da.Fill(sjs, "dingnaikehu")

            DataGridView1.DataSource = sjs.Tables("dingnaikehu")
            odc.Close()
        End If

    End Sub

    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.ImeMode = ImeMode.Off
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            bianhao.Focus()
        End If
    End Sub

    Private Sub ComboBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox3.Focus()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Picking an area sends focus back to the name box.
        TextBox1.Focus()
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox4.Focus()
        End If
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox1.Focus()
    End Sub
    ''' <summary>
    ''' Button3 writes several of these slip values. PrintPage draws none of them; it reads only
    ''' prnaipin, prshuliang, prmon and pryifu, which the save handler sets.
    ''' </summary>
    Private prkehu As String
    Private prshijian As String
    Private prbeizhu As String
    Private prdianhua As String
    Private prdizhi As String
    Private prdaoda As String
    Private prwancheng As String
    Private prqianshou As String
    Private prfahuo As String
    Private przhijian As String
    Private danjuhao As String
    ''' <summary>
    ''' Records one sale row and gives all of the customer's unprinted sale rows a new slip number.
    ''' It then prints and marks unprinted rows as printed. The slip number comes from a counter in
    ''' danju that this handler reads and increments.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        prkehu = ComboBox1.Text
        prshijian = DateTimePicker1.Value.ToString
        prdizhi = TextBox3.Text
        przhijian = TextBox1.Text
        prdianhua = TextBox4.Text
        Dim zhuce1 As New zhucebiao
        Dim yonghuming As String = zhuce1.name

        Dim odc As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        odc.Open()

        Dim oc As New OleDbCommand()
        oc.Connection = odc

        Dim da As New OleDbDataAdapter
        da.SelectCommand = New OleDbCommand
        da.SelectCommand.Connection = odc


        Dim ds As New DataSet
        Dim bianhao1 As String = (Me.bianhao.Text)
        Dim weidayin As String = "未打印"
        Dim kehu1 As String = Trim((ComboBox1.Text))
        Dim zhuangtai1 As String = "未打印"
        Dim kehu As String = Trim((ComboBox1.Text))
        Dim beizhu As String = ""
        Dim yuangong As String = Trim((ComboBox3.Text))
        ' The picker date is written into the SQL text between # marks. The ten values follow the
        ' column order, so xiangmu gets the empty beizhu, danjia gets TextBox9, money gets
        ' TextBox10, and diqu gets the staff name from ComboBox3.
        oc.CommandText = "insert into xiaoshou(shijian,xiangmu,haoma,shuliang,danjia,[money],zhuangtai,huohao,yingyeyuan,kehu,diqu)values(#" & Convert.ToDateTime(DateTimePicker1.Value.ToString) & "#,?,?,?,?,?,?,?,?,?,?)"
        canshu(oc, beizhu, Me.bianhao.Text, Me.shuliang.Text, TextBox9.Text, TextBox10.Text, zhuangtai1, TextBox4.Text, yonghuming, kehu, yuangong)
        oc.ExecuteNonQuery()
        Dim hao As Integer

        ' Clearing the insert's values lets the select run with no parameters, and makes the next
        ' Add the only parameter.
        oc.Parameters.Clear()
        oc.CommandText = "select hao from danju"
        Dim odr As OleDbDataReader = oc.ExecuteReader
        odr.Read()
        ' Takes hao from the first danju row as the current counter.
        hao = odr(0)
        odr.Close()
        ' + binds tighter than &, so with hao 41 the text ends in "042". Year, month and day are
        ' joined without padding, so a single-digit month or day adds only one digit.
        danjuhao = (Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & "0" & hao + 1)
        ' Left in the collection so that it binds to the ? of the danju update two statements
        ' below. canshu clears it afterwards.
        oc.Parameters.Add("@newd", SqlDbType.BigInt).Value = hao + 1
        Dim abc As Integer

        abc = hao + 1
        Dim xx As String
        xx = abc
        Label19.Text = danjuhao
        ' The update has no where clause, so every danju row takes the new number.
        oc.CommandText = ("update danju set hao=?")
        oc.ExecuteNonQuery()
        ' Stamps the new slip number on every unprinted row of the customer, not just the row
        ' inserted above.
        oc.CommandText = ("update xiaoshou set danhao='" & danjuhao & "' where kehu=? and zhuangtai='" & weidayin & "'")
        canshu(oc, kehu1)
        oc.ExecuteNonQuery()

        ' Print raises PrintPage, which draws the fields last set by the save handler rather than
        ' this sale's values.
        PrintDocument2.Print()
        Dim v As Integer
        For v = 0 To 1000
            v = v + 1
        Next
        Dim yidayin As String = "已打印"
        oc.CommandText = "update xiaoshou set zhuangtai='" & yidayin & "' where zhuangtai='" & weidayin & "'"
        oc.ExecuteNonQuery()
        oc.CommandText = "delete from xiaoshou where zhuangtai='" & weidayin & "'"
        oc.ExecuteNonQuery()
        odc.Close()
        odc.Dispose()
        ' Resets the entry boxes. The quantity goes back to "0", not empty.
        bianhao.Text = ""
        shuliang.Text = "0"
        ComboBox1.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
    End Sub
    Private daxie As String
    Private prdanwei As String
    Private prnian As String
    Private pryue As String
    Private pri As String
    Private pzongheji As String
    Private pdanming As String
    Private pdiming As String
    Private pdianhming As String
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim lujing As New lujing
        lujing.Show()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ComboBox1.Focus()
    End Sub

    ''' <summary>
    ''' Reprints the slip shown in Label19. Its rows go back to unprinted, the customer's unprinted
    ''' total is summed into pzongheji, the page is printed, and then every sales row is marked
    ''' printed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim zhuce2 As New zhucebiao

        Dim odc As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        odc.Open()

        Dim oc As New OleDbCommand()
        oc.Connection = odc

        Dim danhao As String = (Label19.Text)

        Dim weidayin As String = "未打印"
        oc.CommandText = ("update xiaoshou set zhuangtai='" & weidayin & "' where danhao=?")
        canshu(oc, danhao)
        oc.ExecuteNonQuery()

        Dim kehu As String = Trim((ComboBox1.Text))
        ' Selects by customer and status rather than slip number, so unprinted rows of that
        ' customer from other slips join the total.
        oc.CommandText = ("select sum([money]) from xiaoshou where kehu=? and zhuangtai='" & weidayin & "'")
        canshu(oc, kehu)
        Dim odr As OleDbDataReader = oc.ExecuteReader
        odr.Read()
        ' No matching rows give a null sum, which is stored as 0. Otherwise the decimal total is
        ' kept as text, so 37.5 becomes "37.5".
        pzongheji = If(IsDBNull(odr(0)), 0D, CDec(odr(0)))
        odr.Close()
        Dim danjia As String = zhuce2.danjia
        Dim shouhuo As String = zhuce2.shouhuo
        PrintDocument2.Print()
        Dim d As Integer
        Dim yidayin As String = ("已打印")
        For d = 0 To 1000
            d = d + 1
        Next
        ' The next update has no ? and no filter. Clearing the values first leaves nothing stale
        ' bound, and every row of xiaoshou becomes printed.
        oc.Parameters.Clear()
        oc.CommandText = "update xiaoshou set zhuangtai='" & yidayin & "'"
        oc.ExecuteNonQuery()

        odc.Close()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim gaimima As New gaimima
        gaimima.Show()
    End Sub


    Private Sub TextBox9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter in the paid box moves to the save button.
            Button2.Focus()
        End If
    End Sub

    Private Sub TextBox10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Paid defaults to the full amount. With an amount of 90, the paid box shows 90,
            ' selected so it can be typed over.
            TextBox9.Text = TextBox10.Text
            TextBox9.Focus()
            TextBox9.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Saves the edited subscription. After two rounds of checks, it deletes the customer's row for
    ''' this product and its scheduled deliveries from the start date on. It then writes a weekday
    ''' row, the new subscription, a log row and the delivery rows for the chosen cycle, records any
    ''' unpaid remainder, refreshes the grid and clears the form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim count As Integer
        count = 0
        ' Delivery time, delivery staff and cycle must all be chosen.
        If ComboBox2.Text = "" Or ComboBox3.Text = "" Or ComboBox4.Text = "" Then
            MessageBox.Show("信息不完整")
            Exit Sub
        End If
        ' These four are set before the numeric check below, so they hold the entered text even
        ' when that check exits.
        prnaipin = bianhao.Text
        prshuliang = shuliang.Text
        prmon = TextBox10.Text
        pryifu = TextBox9.Text

        Dim bianhao2 As String = (bianhao.Text)

        Dim zhuce1 As New zhucebiao
        Dim kehu1 As String = Trim((ComboBox1.Text))
        Dim yonghuming As String = zhuce1.name
        ' count is the number of checked weekdays. Only the weekly-choice cycle uses it.
        Dim xingqiyi, xingqier, xingqisan, xingqisi, xingqiwu, xingqiliu, xingqiri As String
        If (CheckBox1.Checked) Then
            count = count + 1
            xingqiyi = "送"
        Else
            xingqiyi = "不送"
        End If
        If (CheckBox2.Checked) Then
            count = count + 1
            xingqier = "送"
        Else
            xingqier = "不送"
        End If
        If (CheckBox3.Checked) Then
            count = count + 1
            xingqisan = "送"
        Else
            xingqisan = "不送"
        End If
        If (CheckBox4.Checked) Then
            count = count + 1
            xingqisi = "送"
        Else
            xingqisi = "不送"
        End If
        If (CheckBox5.Checked) Then
            count = count + 1
            xingqiwu = "送"
        Else
            xingqiwu = "不送"
        End If
        If (CheckBox6.Checked) Then
            count = count + 1
            xingqiliu = "送"
        Else
            xingqiliu = "不送"
        End If
        If (CheckBox7.Checked) Then
            count = count + 1
            xingqiri = "送"
        Else
            xingqiri = "不送"
        End If
        ' Nothing is deleted until the numbers parse and the weekday cycle has a checked day.
        If (Trim((ComboBox4.Text)) = "每周七天中选择" And count = 0) Or Not IsNumeric(shuliang.Text) Or Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox10.Text) Or Not IsNumeric(TextBox9.Text) Then
            MessageBox.Show("信息不完整")
            Exit Sub
        End If

        Dim odc As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        odc.Open()

        Dim oc As New OleDbCommand()
        oc.Connection = odc


        ' Only deliveries dated on or after the picker date are removed for this product and name.
        ' Earlier delivery rows stay as they were.
        oc.CommandText = ("delete from songnai where shijian>=#" & DateTimePicker1.Value & "# and xiangmu=? and xingming=?")
        canshu(oc, bianhao.Text, TextBox1.Text)
        oc.ExecuteNonQuery()
        ' Removes every subscription row of this product and name. The insert further down then
        ' writes the single replacement.
        oc.CommandText = ("delete from dingnaikehu where xiangmu=? and xingming=?")
        canshu(oc, bianhao.Text, TextBox1.Text)
        oc.ExecuteNonQuery()


        ' A new meizhou row is added on each save; no earlier meizhou row for the customer is
        ' removed here.
        oc.CommandText = "insert into meizhou(yi,er,san,si,wu,liu,qi,kehu)values(?,?,?,?,?,?,?,?)"
        canshu(oc, xingqiyi, xingqier, xingqisan, xingqisi, xingqiwu, xingqiliu, xingqiri, TextBox1.Text)
        oc.ExecuteNonQuery()

        Dim da As New OleDbDataAdapter
        da.SelectCommand = New OleDbCommand
        da.SelectCommand.Connection = odc


        Dim ds As New DataSet
        Dim bianhao1 As String = (Me.bianhao.Text)
        Dim piqian As String = "未打印"


        Dim kehu As String = Trim((ComboBox1.Text))
        Dim tixing As Date = (Now.AddDays(-1))
        Dim dnsj As Date = (DateTimePicker1.Value)
        Dim qisong As Date = (Now.AddMonths(12))
        Dim yifu As String = "未打印"
        Dim kehu2 As String = Trim((ComboBox1.Text))
        Dim yuangong As String = Trim((ComboBox3.Text))
        Dim xiaoqu As String = Trim((ComboBox1.Text))
        Dim zhuangtai As String = "正常"
        Dim zaowan As String = Trim((ComboBox2.Text))
        Dim beizhu As String = "未送"
        Dim zhouqi As String = Trim((ComboBox4.Text))
        ' The unpaid part keeps the cents. For example, 37.5 and 20 give 17.5.
        Dim weifu As String = CStr(CDec(Me.TextBox10.Text) - CDec(Me.TextBox9.Text))
        Dim mydnsj As Date = DateTimePicker1.Value

        Dim jiezhi As Date
        Dim tianshu As Integer
        ' jiezhi is the end date, stored in jzrq: start date plus the days needed for TextBox2
        ' deliveries. For a cycle of every three days, 10 deliveries give start + 30. With no
        ' cycle matched, jiezhi stays at its default date.
        If Trim((ComboBox4.Text)) = "每周七天中选择" Then
            ' / is floating division and CInt rounds. For example, 10 deliveries on 3 weekdays
            ' gives 10 / 3 × 7 ≈ 23.3, so 23 days. The check above keeps count above 0 here.
            tianshu = (CInt(TextBox2.Text) / count) * 7
            jiezhi = (mydnsj.AddDays(tianshu))
        ElseIf Trim((ComboBox4.Text)) = "每天一次" Then
            tianshu = CInt(TextBox2.Text)
            jiezhi = (mydnsj.AddDays(tianshu))
        ElseIf Trim((ComboBox4.Text)) = "两天一次" Then
            tianshu = (CInt(TextBox2.Text) * 2)
            jiezhi = (mydnsj.AddDays(tianshu))
        ElseIf Trim((ComboBox4.Text)) = "三天一次" Then
            tianshu = (CInt(TextBox2.Text) * 3)
            jiezhi = (mydnsj.AddDays(tianshu))
        End If

        Dim i As Integer
        ' CInt rounds halves to even, so a text of 2.5 counts as 2. With 2 per delivery and 30
        ' deliveries, yushu is "60".
        Dim yushu As String = CStr(CInt(Me.shuliang.Text) * CInt(Me.TextBox2.Text))
        ' The 18 values bind to the ? marks in order. Some columns are filled inline instead: dnsj
        ' gets the start date, jzrq gets jiezhi, lrsj gets now, tixing gets yesterday and qisong gets
        ' a year from now.
        oc.CommandText = ("insert into dingnaikehu(dnsj,xiangmu,jzrq,shuliang,lrsj,[money],yifu,songnaiyuan,weifu,xingming,dizhi,dianhua,xiaoqu,zhuangtai,zhouqi,zaowan,tixing,qisong,zongci,yucishu,yumoney,danjia,yushu)values(#" & Convert.ToDateTime(DateTimePicker1.Value.ToString) & "#,?,'" & jiezhi & "',?,'" & Now & "',?,?,?,?,?,?,?,?,?,?,?,'" & tixing & "','" & qisong & "',?,?,?,?,?)")
        ' TextBox2 fills both zongci and yucishu, TextBox10 fills both money and yumoney, and
        ' TextBox5, the price, fills danjia.
        canshu(oc, Me.bianhao.Text, Me.shuliang.Text, TextBox10.Text, TextBox9.Text, yuangong, weifu, Me.TextBox1.Text, TextBox3.Text, TextBox4.Text, xiaoqu, zhuangtai, zhouqi, zaowan, TextBox2.Text, TextBox2.Text, TextBox10.Text, TextBox5.Text, yushu)
        oc.ExecuteNonQuery()
        Dim zantingzhi As String = ("")
        Dim leibie As String = ("修改资料")
        ' The log row carries the start date, the label for a data change, the amount, and yushu
        ' as its quantity.
        oc.CommandText = ("insert into jilu(shijian,xiangmu,kehu,zantingzhi,leibie,mon,shuliang)values(#" & Convert.ToDateTime(DateTimePicker1.Value.ToString) & "#,?,?,?,?,?,?)")
        canshu(oc, bianhao.Text, Me.TextBox1.Text, zantingzhi, leibie, TextBox10.Text, yushu)

        oc.ExecuteNonQuery()
        ' pianyi is the day offset from the start date. It starts at 0 and only grows; it moves
        ' independently of i, which counts deliveries.
        Dim pianyi As Integer
        Dim meicishuliang As String = (shuliang.Text)
        ' Walks calendar days from the start date. A delivery is written only on days whose
        ' weekday is checked, until TextBox2 deliveries are written.
        If Trim((ComboBox4.Text)) = "每周七天中选择" Then
            ' Example: starting on a Monday with Monday and Thursday checked and 3 deliveries,
            ' rows are written at offsets 0, 3 and 7. The loop stops once i passes 2.
            For i = 0 To CInt(TextBox2.Text) - 1
                Dim riqi As Date = DateAdd(DateInterval.Day, pianyi, dnsj)
                ' Trim turns the DayOfWeek value into its number as text, with 0 for Sunday
                ' through 6 for Saturday. The Choose call below uses DayOfWeek + 1 because Choose
                ' counts from 1, which gives the same Sunday-first order.
                If Trim((riqi.DayOfWeek)) = "0" And xingqiri = "送" Then
                    oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                    canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                    oc.ExecuteNonQuery()
                ElseIf Trim((riqi.DayOfWeek)) = "1" And xingqiyi = "送" Then
                    oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                    canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                    oc.ExecuteNonQuery()
                ElseIf Trim((riqi.DayOfWeek)) = "2" And xingqier = "送" Then
                    oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                    canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                    oc.ExecuteNonQuery()
                ElseIf Trim((riqi.DayOfWeek)) = "3" And xingqisan = "送" Then
                    oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                    canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                    oc.ExecuteNonQuery()
                ElseIf Trim((riqi.DayOfWeek)) = "4" And xingqisi = "送" Then
                    oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                    canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                    oc.ExecuteNonQuery()
                ElseIf Trim((riqi.DayOfWeek)) = "5" And xingqiwu = "送" Then
                    oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                    canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                    oc.ExecuteNonQuery()
                ElseIf Trim((riqi.DayOfWeek)) = "6" And xingqiliu = "送" Then
                    oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                    canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                    oc.ExecuteNonQuery()
                End If
                ' A day without delivery does not count toward the TextBox2 deliveries.
                If Choose(riqi.DayOfWeek + 1, xingqiri, xingqiyi, xingqier, xingqisan, xingqisi, xingqiwu, xingqiliu) <> "送" Then i = i - 1
                pianyi = pianyi + 1
            Next
        ElseIf Trim((ComboBox4.Text)) = "每天一次" Then
            ' The first delivery is dated on the start date. The loop then adds TextBox2 − 1
            ' more, so TextBox2 rows are written in total. A count of 1 skips the loop.
            oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & dnsj & "',?,?,?,?,?,?,?,?,?,?)")
            canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
            oc.ExecuteNonQuery()
            ' pianyi starts at 0 and grows before each use, so the loop's first row is one step after
            ' the start date. For every two days, start on the 10th and 4 deliveries, the rows are
            ' the 10th, the 12th, the 14th and the 16th.
            For i = 0 To CInt(TextBox2.Text) - 2
                pianyi = pianyi + 1
                Dim riqi As Date = DateAdd(DateInterval.Day, pianyi, dnsj)
                oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                oc.ExecuteNonQuery()
            Next
        ElseIf Trim((ComboBox4.Text)) = "两天一次" Then
            ' As in the daily branch, the first row is dated on the start date, and the loop adds
            ' TextBox2 − 1 more.
            oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & dnsj & "',?,?,?,?,?,?,?,?,?,?)")
            canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
            oc.ExecuteNonQuery()
            For i = 0 To CInt(TextBox2.Text) - 2
                pianyi = pianyi + 2
                Dim riqi As Date = DateAdd(DateInterval.Day, pianyi, dnsj)
                oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                oc.ExecuteNonQuery()
            Next
        ElseIf Trim((ComboBox4.Text)) = "三天一次" Then
            oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & dnsj & "',?,?,?,?,?,?,?,?,?,?)")
            canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
            oc.ExecuteNonQuery()
            ' Offsets grow by three, so 3 deliveries land on offsets 0, 3 and 6, while jiezhi
            ' above is start + 9.
            For i = 0 To CInt(TextBox2.Text) - 2
                pianyi = pianyi + 3
                Dim riqi As Date = DateAdd(DateInterval.Day, pianyi, dnsj)
                oc.CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,?,?)")
                canshu(oc, bianhao2, meicishuliang, yuangong, Me.TextBox1.Text, Me.TextBox3.Text, Me.TextBox4.Text, Trim((ComboBox1.Text)), zaowan, beizhu, zhuangtai)
                oc.ExecuteNonQuery()
            Next
        End If
        ' Money is owed only when paid is below the amount. The difference is recorded as
        ' receivable.
        If CDec(TextBox9.Text) < CDec(TextBox10.Text) Then
            Dim qiankuan As String = CStr(CDec(TextBox10.Text) - CDec(TextBox9.Text))
            ' The timestamp is quoted with a space on each side. The product code stored in this
            ' row gets a trailing space.
            oc.CommandText = ("insert into yingshou(shijian,xiangmu,[money],kehu)values(' " & Now & " ',?,?,?)")
            canshu(oc, Me.bianhao.Text & " ", qiankuan, TextBox1.Text)
            oc.ExecuteNonQuery()
        End If
        Dim hao As Integer
        ' hao is not assigned in this handler, so it is 0 and the text ends in "01".
        danjuhao = (Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & "0" & hao + 1)
        Dim abc As Integer
        abc = hao + 1
        Dim xx As String
        xx = abc
        Dim dayinzhuangtai As String = "未打印"
        Dim yuangong1 As String = Trim((ComboBox1.Text))
        Dim fahuo As New DataSet
        Dim zhuangtai1 As String = "正常"
        Dim da1 As New OleDbDataAdapter
        da1.SelectCommand = New OleDbCommand
        da1.SelectCommand.Connection = odc
        ' Same listing as the name lookup. It binds TextBox1 before the form is cleared below, so
        ' the grid shows the rows just saved.
        da1.SelectCommand.CommandText = "select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,shuliang as 数量,[money] as 金额,yifu as 已付款,weifu as 未付款,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态 from dingnaikehu where xingming=?"
        da1.SelectCommand.Parameters.AddWithValue("?", TextBox1.Text)
        da1.Fill(fahuo, "dingnaikehu")

        DataGridView1.DataSource = fahuo.Tables("dingnaikehu")
        ' Dispose closes the connection. The grid keeps its DataSet, which is already filled.
        odc.Dispose()
        Dim zl As String = "已打印"
        bianhao.Text = ""
        shuliang.Text = "0"
        ComboBox1.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        ' Clearing the name raises TextChanged, which returns at once on empty text.
        TextBox1.Text = ""
        TextBox10.Text = "0"
        TextBox9.Text = "0"
        ComboBox3.Text = ""
        ComboBox2.Text = ""
        ComboBox4.Text = ""
        TextBox5.Text = ""
        ComboBox1.Focus()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Prints whatever the four print fields hold. Before any save they are Nothing, so each
        ' label prints with nothing after it.
        PrintDocument2.Print()
    End Sub
    Private prnaipin, prshuliang, pryifu, prmon As String

    ''' <summary>
    ''' Draws a receipt title, the current time, a rule line and four labelled lines at fixed
    ''' positions. All values come from form fields, not from the database.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Dim ziti As New Font("宋体", 12)
        Dim ziti1 As New Font("宋体", 10)
        Dim hzx As Integer = 105
        Dim hzx1 As Integer = 5
        e.Graphics.DrawString("订奶收款单", ziti, Brushes.Black, 25, 10)
        e.Graphics.DrawString("时间:" & Now.ToString(), ziti1, Brushes.Black, 10, 55)
        e.Graphics.DrawString("==========================================", ziti, Brushes.Black, hzx1, 75)
        e.Graphics.DrawString("奶品：" & prnaipin, ziti1, Brushes.Black, 10, 105)
        e.Graphics.DrawString("数量：" & prshuliang, ziti1, Brushes.Black, 10, 125)
        e.Graphics.DrawString("金额：" & prmon, ziti1, Brushes.Black, 10, 145)
        e.Graphics.DrawString("已付：" & pryifu, ziti1, Brushes.Black, 10, 165)
    End Sub


    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.ImeMode = ImeMode.Off
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Amount = deliveries × quantity per delivery × unit price, rounded to 2 places. For
            ' example, 30 × 2 × 1.5 gives 90. CDec throws if any of the three boxes holds
            ' non-numeric text.
            TextBox10.Text = Math.Round(CDec(TextBox2.Text) * CDec(shuliang.Text) * CDec(TextBox5.Text), 2)
            TextBox10.Focus()
        End If
    End Sub

    ''' <summary>
    ''' On each edit, runs a contains search on customer names. Empty text returns before any
    ''' database work.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "" Then Exit Sub
        Dim zhuce1 As New zhucebiao

        Dim odb As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        odb.Open()

        Dim oda As New OleDbDataAdapter
        oda.SelectCommand = New OleDbCommand
        oda.SelectCommand.Connection = odb

        Dim stt As String
        ' Wrapping the trimmed text in % matches it anywhere, so typing ab finds every name that
        ' contains ab.
        stt = ("%" + Trim(TextBox1.Text) + "%")
        oda.SelectCommand.Parameters.Add("@stt", DataTypeEnum.adVarChar).Value = ("%" + Trim(TextBox1.Text) + "%")
        oda.SelectCommand.CommandText = ("select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态 from dingnaikehu where xingming like ?")
        Dim dss As DataSet = New DataSet
        oda.Fill(dss, "dingnaikehu")

        odb.Close()

    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        ' Enter in the price box moves to the delivery count.
        If e.KeyChar = ChrW(Keys.Enter) Then TextBox2.Focus()
    End Sub

    ''' <summary>
    ''' Replaces all parameters on the command with the given values, in order. OleDb binds ? marks
    ''' by position, not by name, so the argument order must match the order of the ? marks in
    ''' CommandText. Each call discards earlier bindings, so a command reused for a new statement
    ''' needs a new call unless it should keep the old values.
    ''' </summary>
    Private Sub canshu(ByVal oc As OleDbCommand, ByVal ParamArray zhi() As Object)
        oc.Parameters.Clear()
        For Each z As Object In zhi
            oc.Parameters.AddWithValue("?", z)
        Next
    End Sub
End Class
