' Form for switching a customer's milk order to another product, backed by the Jet database at
' d:\Data\milk.mdb. Each handler opens and closes its own connection. Load fills the area and
' deliverer lists, Enter presses walk focus through the inputs, and Enter in TextBox1 looks the
' customer up and shows their dingnaikehu rows. Button2_Click removes the old product's future
' deliveries and order row, then writes the new order, a jilu entry, a meizhou row, one songnai
' row per delivery and, when underpaid, a yingshou row. Button1, Button3 and Button4 print through
' PrintDocument2, which reads the pr* fields last set by Button2_Click.
Imports System.Data.OleDb
Public Class genghuan
    ''' <summary>
    ''' Class-level counter; TextBox1_KeyPress and Button2_Click each declare a local count that
    ''' hides it, so their counts never reach this field.
    ''' </summary>
    Dim count As Integer
    Dim xmm As String
    Dim kushu As Decimal
    ''' <summary>
    ''' Receipt text fields. PrintDocument2_PrintPage draws prnaipin, prshuliang, prmon and pryifu,
    ''' and only Button2_Click assigns those four, so every later print shows the last saved order's
    ''' values. Before the first save they are Nothing, which concatenates as empty text.
    ''' </summary>
    Dim prnaipin As String
    Dim prshuliang As String
    Dim pryifu As String
    Dim prmon As String
    Dim prkehu As String
    Dim prshijian As String
    Dim prbeizhu As String
    Dim prdianhua As String
    Dim prdizhi As String
    Dim prdaoda As String
    Dim prwancheng As String
    Dim prqianshou As String
    Dim prfahuo As String
    Dim przhijian As String
    Dim prdanwei As String
    Dim prnian As String
    Dim pryue As String
    Dim pri As String
    Dim pzongheji As String
    Dim pdanming As String
    Dim pdiming As String
    Dim pdianhming As String
    Private Sub danjia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then

            TextBox1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Turns the input method editor off, so digits typed here reach the box directly instead of
    ''' going through composition; TextBox4 and TextBox2 do the same on focus.
    ''' </summary>
    Private Sub shuliang_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles shuliang.GotFocus
        shuliang.ImeMode = System.Windows.Forms.ImeMode.Off
    End Sub
    Private Sub shuliang_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles shuliang.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox5.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter after the product code moves to the quantity and selects it, so typing replaces the
    ''' "0" that the save handlers leave there rather than appending to it.
    ''' </summary>
    Private Sub bianhao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles bianhao.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            shuliang.Focus()
            shuliang.SelectAll()

        End If
    End Sub

    ''' <summary>
    ''' Fills ComboBox3 with the distinct songnaiyuan values and ComboBox1 with the distinct xiaoqu
    ''' values of dingnaikehu, then caches the danwei of ziliao in prdanwei. One adapter serves both
    ''' lists by swapping its CommandText. Each result goes into its own DataSet, so the two combo
    ''' boxes are bound to separate tables and keep separate selections.
    ''' </summary>
    Private Sub genghuan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim zhuce As New zhucebiao
        Dim danjia As String
        danjia = zhuce.danjia
        ComboBox1.Focus()

        Dim myconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        myconn.Open()
        Dim mycomm As New OleDbCommand
        mycomm.Connection = myconn
        Dim d1 As String = "未打印"
        Dim d2 As String = "已打印"
        Dim myAdapter As New OleDbDataAdapter()
        myAdapter.SelectCommand = New OleDbCommand()
        myAdapter.SelectCommand.Connection = myconn
        myAdapter.SelectCommand.CommandText = "select DISTINCT songnaiyuan from dingnaikehu ORDER BY songnaiyuan"
        Dim myds As New DataSet
        myAdapter.Fill(myds, "dingnaikehu")
        ComboBox3.DataSource = myds.Tables("dingnaikehu")
        ComboBox3.DisplayMember = "songnaiyuan"
        myAdapter.SelectCommand.CommandText = "select DISTINCT xiaoqu from dingnaikehu ORDER BY xiaoqu"
        Dim myds3 As New DataSet
        myAdapter.Fill(myds3, "dingnaikehu")
        ComboBox1.DataSource = myds3.Tables("dingnaikehu")
        ComboBox1.DisplayMember = "xiaoqu"

        ' Reads only the first row of ziliao. If the table is empty, Read returns False and
        ' Item(0) throws, which stops Load before the text boxes below are cleared.
        mycomm.CommandText = "select danwei from ziliao"
        Dim mydr As OleDbDataReader
        mydr = mycomm.ExecuteReader
        mydr.Read()
        Dim danwei As String = (mydr.Item(0))
        mydr.Close()
        prdanwei = danwei
        myconn.Close()

        myconn.Dispose()
        TextBox4.Text = ""
        TextBox3.Text = ""
        ' Focus ends on TextBox1, the customer name box, because this call comes after the
        ' ComboBox1.Focus call above.
        TextBox1.Focus()

    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub


    Private Sub cangku_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            bianhao.Focus()

        End If
    End Sub
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each click creates and shows a new, separate chengben window without waiting for it to
    ''' close.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim cheng As New chengben
        cheng.Show()
    End Sub
    ''' <summary>
    ''' On Enter, looks up the trimmed name in TextBox1. If dingnaikehu has such a customer, their
    ''' area, address and phone are copied into ComboBox1, TextBox3 and TextBox4, and focus moves on
    ''' to the product code. Otherwise focus goes to ComboBox1 so a new customer's details can be
    ''' typed. In both cases the grid is then refilled with that customer's dingnaikehu rows.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' This local count hides the class field. COUNT without GROUP BY returns one row even with
        ' no match, so count becomes the number of rows with that xingming, or 0 when there are
        ' none.
        Dim count As Integer
        If e.KeyChar = ChrW(Keys.Enter) Then
            Dim myconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            myconn.Open()
            Dim mycomm As New OleDbCommand
            mycomm.Connection = myconn
            Dim xingming As String
            xingming = Trim(TextBox1.Text)
            mycomm.CommandText = "select count(xingming) from dingnaikehu where xingming=?"
            mycomm.Parameters.AddWithValue("@xingming", xingming)
            Dim mydr1 As OleDbDataReader
            mydr1 = mycomm.ExecuteReader
            If mydr1.Read() = True Then
                count = (mydr1.Item(0))
                mydr1.Close()
            End If
            If count > 0 Then
                ' The @xingming parameter added for the count query is still attached to mycomm
                ' and fills this query's ? as well. Clearing Parameters in between would leave the
                ' marker unbound.
                mycomm.CommandText = "select xiaoqu,dizhi,dianhua from dingnaikehu where xingming=?"
                Try


                    Dim mydr As OleDbDataReader
                    mydr = mycomm.ExecuteReader
                    ' If several rows share the name, each row overwrites the boxes in turn, so
                    ' the last row read wins.
                    Do While mydr.Read()
                        ComboBox1.Text = mydr.Item(0).ToString
                        TextBox3.Text = mydr.Item(1).ToString
                        TextBox4.Text = mydr.Item(2).ToString

                    Loop
                    mydr.Close()
                    ' Clears the quantity so it is entered fresh for the new product.
                    shuliang.Text = ""


                    bianhao.Focus()
                Catch ex As Exception
                    ComboBox1.Focus()
                End Try
            Else
                ComboBox1.Focus()
            End If
            Dim myds1 As New DataSet
            Dim zhuangtai As String = "正常"
            Dim myAdapter As New OleDbDataAdapter()
            myAdapter.SelectCommand = New OleDbCommand()
            myAdapter.SelectCommand.Connection = myconn
            ' The AS aliases become the DataGridView1 column headers. Renaming one changes what
            ' users see but not which rows the query returns.
            myAdapter.SelectCommand.CommandText = "select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,shuliang as 数量,[money] as 金额,yifu as 已付款,weifu as 未付款,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态 from dingnaikehu where xingming=?"
            myAdapter.SelectCommand.Parameters.AddWithValue("@xingming", TextBox1.Text)
            myAdapter.Fill(myds1, "dingnaikehu")
            DataGridView1.DataSource = myds1.Tables("dingnaikehu")
            myconn.Close()

        End If
    End Sub

    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.ImeMode = System.Windows.Forms.ImeMode.Off
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            bianhao.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus along a fixed chain: ComboBox1, TextBox3, TextBox4, bianhao, shuliang,
    ''' TextBox5, TextBox2, TextBox10, TextBox9 and finally Button2.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Choosing an area returns focus to the customer name box.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        TextBox1.Focus()

    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox4.Focus()
        End If
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ComboBox1.Focus()
    End Sub

    ''' <summary>
    ''' Records a xiaoshou row, takes the next receipt number from danju, stamps it on this area's
    ''' unprinted xiaoshou rows, prints, and then flips every unprinted xiaoshou row to 已打印. The
    ''' danhao stamp has to come before the status update, because it selects rows by zhuangtai 未打印
    ''' and the update removes that value.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' What PrintDocument2_PrintPage draws comes from the pr* fields that Button2_Click set,
        ' not from the fields assigned here.
        prkehu = ComboBox1.Text
        prshijian = DateTimePicker1.Value.ToString
        prdizhi = TextBox3.Text
        przhijian = TextBox1.Text
        prdianhua = TextBox4.Text
        Dim zhuce As New zhucebiao
        Dim yonghuming As String = zhuce.name
        Dim myconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        myconn.Open()
        Dim mycomm As New OleDbCommand
        mycomm.Connection = myconn
        Dim myAdapter As New OleDbDataAdapter()
        myAdapter.SelectCommand = New OleDbCommand()
        myAdapter.SelectCommand.Connection = myconn
        Dim myds As New DataSet
        Dim vipdanhao As String = bianhao.Text
        Dim zhuangtai3 As String = "未打印"
        Dim xiaoqu As String = Trim(ComboBox1.Text)
        Dim zhuangtai1 As String = "未打印"
        Dim jiao As String
        Dim kehu As String = Trim(ComboBox1.Text)
        Dim xiangmu As String = ""
        Dim danhao As String
        Dim x As Integer
        Dim danhao1 As String
        Dim songnaiyuan As String = Trim(ComboBox3.Text)

        ' OleDb binds ? markers by position and ignores the parameter names, so the eleven values
        ' land in column order. That puts bianhao in haoma, TextBox9 in danjia, TextBox10 in
        ' money, TextBox4 in huohao and ComboBox3 in diqu. xiangmu is always the empty string
        ' here.
        mycomm.CommandText = "insert into xiaoshou(shijian,xiangmu,haoma,shuliang,danjia,[money],zhuangtai,huohao,yingyeyuan,kehu,diqu)values(?,?,?,?,?,?,?,?,?,?,?)"
        ' Converting through ToString and back drops the fraction of a second, so the stored
        ' shijian has whole seconds.
        mycomm.Parameters.Add("@shijian", OleDbType.Date).Value = Convert.ToDateTime(DateTimePicker1.Value.ToString)
        mycomm.Parameters.AddWithValue("@xiangmu", xiangmu)
        mycomm.Parameters.AddWithValue("@bianhao", bianhao.Text)
        mycomm.Parameters.AddWithValue("@shuliang", shuliang.Text)
        mycomm.Parameters.AddWithValue("@yifu", TextBox9.Text)
        mycomm.Parameters.AddWithValue("@money", TextBox10.Text)
        mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
        mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
        mycomm.Parameters.AddWithValue("@yingyeyuan", yonghuming)
        mycomm.Parameters.AddWithValue("@kehu", kehu)
        mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
        mycomm.ExecuteNonQuery()
        mycomm.Parameters.Clear()
        ' Reads the receipt counter from the first danju row. With no row, Read returns False and
        ' Item(0) throws, after the xiaoshou insert above has already been written.
        mycomm.CommandText = "select hao from danju"
        Dim mydr2 As OleDbDataReader
        mydr2 = mycomm.ExecuteReader
        mydr2.Read()
        Dim hao As Integer
        hao = (mydr2.Item(0))
        mydr2.Close()

        ' Joins year, month and day without padding, then "0" and the next counter value. For a
        ' counter of 41 the number ends in "042", and a one-digit month or day makes the whole
        ' number one character shorter.
        danjuhao = Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & "0" & (hao + 1)

        ' The new counter is bound before CommandText changes, and the UPDATE's single ? takes it.
        ' With no WHERE, every danju row gets hao + 1, so the next receipt uses the following
        ' number.
        mycomm.Parameters.Add("@newd", SqlDbType.BigInt).Value = hao + 1
        x = hao + 1
        danhao = CType(x, String)
        Label19.Text = danjuhao
        mycomm.CommandText = "update danju set hao=?"
        mycomm.ExecuteNonQuery()
        mycomm.Parameters.Clear()
        ' The kehu match uses the trimmed ComboBox1 text, the same value written as kehu above.
        ' The row just inserted therefore receives the number along with this area's other
        ' unprinted rows. The danjuhao placed in the SQL text is built only from digits, and the
        ' status is the fixed 未打印.
        mycomm.CommandText = "update xiaoshou set danhao='" & danjuhao & "' where kehu=? and zhuangtai='" & zhuangtai3 & "'"
        mycomm.Parameters.AddWithValue("@kehu", xiaoqu)
        mycomm.ExecuteNonQuery()
        Dim weidayin As String = "未打印"
        ' Print runs the PrintPage handler before returning. The counting loop that follows makes
        ' 501 passes, ending when mm reaches 1002, and has no other effect.
        PrintDocument2.Print()
        Dim mm As Integer = 0
        Do
            mm = mm + 1
            mm = mm + 1
        Loop Until mm > 1000
        Dim yidayin As String = "已打印"
        ' This UPDATE has no customer filter, so every xiaoshou row still 未打印, for any customer,
        ' becomes 已打印. The DELETE that follows removes only rows that are still 未打印 when it runs.
        mycomm.CommandText = "update xiaoshou set zhuangtai='" & yidayin & "' where zhuangtai='" & weidayin & "'"
        mycomm.ExecuteNonQuery()
        mycomm.CommandText = "delete from xiaoshou where zhuangtai='" & weidayin & "'"
        mycomm.ExecuteNonQuery()
        myconn.Close()
        myconn.Dispose()

        ' Resets the order inputs. The quantity becomes "0" so the bianhao Enter handler can
        ' select and overwrite it.
        bianhao.Text = ""
        shuliang.Text = "0"

        ComboBox1.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
    End Sub

    ''' <summary>
    ''' Shows a new lujing window on each click, without waiting for it to close.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim lj As New lujing

        lj.Show()
    End Sub

    ''' <summary>
    ''' Changing the start date moves focus to the area box.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ComboBox1.Focus()
    End Sub
    ''' <summary>
    ''' Receipt number built by Button3_Click and Button2_Click. Button3_Click also shows it in
    ''' Label19, which Button1_Click reads back.
    ''' </summary>
    Private danjuhao As String
    Private daxie As String
    ''' <summary>
    ''' Reprints the receipt whose number is in Label19. Its xiaoshou rows go back to 未打印, the money
    ''' of this area's unprinted rows is summed into pzongheji, the page prints, and then every
    ''' xiaoshou row is set to 已打印. Only Button3_Click writes Label19, so the reprint targets the
    ''' last receipt Button3_Click numbered in this form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim danjia As String
        Dim shouhuo As String
        Dim zhuce As New zhucebiao
        Dim myconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        myconn.Open()
        Dim mycomm As New OleDbCommand
        mycomm.Connection = myconn
        Dim danhao As String = Label19.Text
        Dim zhuangtai1 As String = "未打印"
        mycomm.CommandText = "update xiaoshou set zhuangtai='" & zhuangtai1 & "' where danhao=?"
        mycomm.Parameters.AddWithValue("@danhao", danhao)
        mycomm.ExecuteNonQuery()
        mycomm.Parameters.Clear()
        Dim weidayin As String = "未打印"
        Dim kehuname1 As String = Trim(ComboBox1.Text)
        mycomm.CommandText = "select sum([money]) from xiaoshou where kehu=? and zhuangtai='" & weidayin & "'"
        mycomm.Parameters.AddWithValue("@kehu", kehuname1)
        Dim mydr2 As OleDbDataReader
        mydr2 = mycomm.ExecuteReader
        mydr2.Read()
        ' SUM over no rows returns NULL, which IsDBNull turns into 0. The Decimal is then stored
        ' as text in the String field pzongheji; for example, 12.5 becomes "12.5".
        pzongheji = If(IsDBNull(mydr2.Item(0)), 0D, CDec(mydr2.Item(0)))
        mydr2.Close()
        mycomm.Parameters.Clear()
        danjia = zhuce.danjia
        shouhuo = zhuce.shouhuo
        PrintDocument2.Print()
        Dim yidayin As String = "已打印"
        Dim mm As Integer = 0
        Do
            mm = mm + 1
            mm = mm + 1
        Loop Until mm > 1000
        ' With no WHERE, this marks every xiaoshou row 已打印, including the rows reset to 未打印 at the
        ' start of this handler.
        mycomm.CommandText = "update xiaoshou set zhuangtai='" & yidayin & "'"
        mycomm.ExecuteNonQuery()
        myconn.Close()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim gmm As New gaimima
        gmm.Show()
    End Sub

    ''' <summary>
    ''' Enter on the paid box moves focus to Button2, so the next Enter or Space press clicks it and
    ''' saves.
    ''' </summary>
    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the amount copies it into the paid box as a default and selects it. The user can
    ''' accept full payment with another Enter or type a smaller sum over it.
    ''' </summary>
    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox9.Text = TextBox10.Text
            TextBox9.Focus()
            TextBox9.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Saves the product change. It validates the form, deletes the old product's songnai rows from
    ''' the start date on and its dingnaikehu row, and stores the weekday flags in meizhou. It then
    ''' inserts the new dingnaikehu order and a jilu entry and generates one songnai row per
    ''' delivery for the chosen cycle. Finally it records any unpaid balance in yingshou, refreshes
    ''' the grid and clears the inputs. TextBox6 names the product being replaced and bianhao the
    ''' new one.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' ComboBox2 supplies zaowan, ComboBox3 the songnaiyuan and ComboBox4 the delivery cycle;
        ' all three must be non-empty.
        If ComboBox2.Text = "" Or ComboBox3.Text = "" Or ComboBox4.Text = "" Then
            MessageBox.Show("信息不完整")
            Exit Sub
        End If
        If TextBox6.Text = "" Or bianhao.Text = "" Then
            MessageBox.Show("信息不完整")
            Exit Sub
        End If
        Dim qshuliang As Integer
        ' The receipt fields are filled before the numeric checks below, so a save that is then
        ' rejected still changes what the next print shows.
        prnaipin = bianhao.Text
        prshuliang = shuliang.Text
        prmon = TextBox10.Text
        pryifu = TextBox9.Text
        Dim dnaipin As String
        dnaipin = bianhao.Text
        Dim sl As Integer
        Dim dyishen As String
        Dim zhuce As New zhucebiao
        Dim jiao As String = Trim(ComboBox1.Text)
        Dim yonghuming As String = zhuce.name
        Dim count As Integer = 0
        Dim yi, er, san, si, wu, liu, qi As String
        ' CheckBox1 through CheckBox7 set yi through qi. The delivery loop pairs yi through liu
        ' with DayOfWeek 1 through 6 (Monday to Saturday) and qi with 0 (Sunday). count is the
        ' number of checked days and is the divisor for the weekday end date.
        If CheckBox1.Checked Then
            count = count + 1
            yi = "送"
        Else
            yi = "不送"
        End If
        If CheckBox2.Checked Then
            count = count + 1
            er = "送"
        Else
            er = "不送"
        End If
        If CheckBox3.Checked Then
            count = count + 1
            san = "送"
        Else
            san = "不送"
        End If
        If CheckBox4.Checked Then
            count = count + 1
            si = "送"
        Else
            si = "不送"
        End If
        If CheckBox5.Checked Then
            count = count + 1
            wu = "送"
        Else
            wu = "不送"
        End If
        If CheckBox6.Checked Then
            count = count + 1
            liu = "送"
        Else
            liu = "不送"
        End If
        If CheckBox7.Checked Then
            count = count + 1
            qi = "送"
        Else
            qi = "不送"
        End If
        ' Nothing is deleted until the numbers parse and the weekday cycle has a checked day.
        If (Trim(ComboBox4.Text) = "每周七天中选择" And count = 0) Or Not IsNumeric(shuliang.Text) Or Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox10.Text) Or Not IsNumeric(TextBox9.Text) Then
            MessageBox.Show("信息不完整")
            Exit Sub
        End If

        Dim myconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        myconn.Open()
        Dim mycomm As New OleDbCommand
        mycomm.Connection = myconn
        ' Removes only the old product's deliveries dated on or after the start date, so its
        ' earlier songnai rows stay. None of these statements share a transaction, so an exception
        ' in a later step leaves the deletes in place.
        Dim time3 As Date = DateTimePicker1.Value
        mycomm.CommandText = "delete from songnai where shijian>=? and xiangmu=? and xingming=?"
        mycomm.Parameters.Clear()
        mycomm.Parameters.Add("@shijian", OleDbType.Date).Value = time3
        mycomm.Parameters.AddWithValue("@xiangmu", TextBox6.Text)
        mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
        mycomm.ExecuteNonQuery()
        ' Removes every dingnaikehu row of this customer for the old product, whatever its dates.
        ' The new order row is inserted further down.
        mycomm.CommandText = "delete from dingnaikehu where xiangmu=? and xingming=?"
        mycomm.Parameters.Clear()
        mycomm.Parameters.AddWithValue("@xiangmu", TextBox6.Text)
        mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
        mycomm.ExecuteNonQuery()
        ' The seven flags can only hold 送 or 不送, and they go straight into the SQL text, while the
        ' customer name is bound. Each save adds a meizhou row; nothing here removes an earlier
        ' one for the same customer.
        mycomm.CommandText = "insert into meizhou(yi,er,san,si,wu,liu,qi,kehu)values('" & yi & "','" & er & "','" & san & "','" & si & "','" & wu & "','" & liu & "','" & qi & "',?)"
        mycomm.Parameters.Clear()
        mycomm.Parameters.AddWithValue("@kehu", TextBox1.Text)
        mycomm.ExecuteNonQuery()

        Dim myAdapter As New OleDbDataAdapter()
        myAdapter.SelectCommand = New OleDbCommand()
        myAdapter.SelectCommand.Connection = myconn
        Dim myds As New DataSet
        Dim vipdanhao As String = bianhao.Text
        Dim zhuangtai3 As String = "未打印"
        Dim xiaoqu As String = Trim(ComboBox1.Text)
        ' tixing is stored as one day before now, and qisong as twelve months after now.
        Dim tixing As Date = Now.AddDays(-1)
        Dim dnsj As Date = DateTimePicker1.Value
        Dim qisong As Date = Now.AddMonths(12)
        Dim zhuangtai2 As String = "未打印"
        Dim xiaoqu2 As String = Trim(ComboBox1.Text)
        Dim file As String = ""
        Dim songnaiyuan As String = Trim(ComboBox3.Text)
        Dim xiaoqu1 As String = Trim(ComboBox1.Text)
        Dim zhuangtai1 As String = "正常"
        Dim zaowan As String = Trim(ComboBox2.Text)
        Dim beizhu As String = "未送"
        Dim zhouqi As String = Trim(ComboBox4.Text)
        Dim weifu As String
        ' The unpaid part keeps the cents. For example, amount 210.5 and paid 200 store 10.5.
        weifu = CDec(TextBox10.Text) - CDec(TextBox9.Text)
        Dim mydnsj As Date = DateTimePicker1.Value
        Dim jiezhi As Date
        Dim tianshu As Integer
        Dim zhouqi1 As String
        ' Computes the end date. The weekday cycle uses deliveries / checked days × 7 with
        ' floating division, and assigning the result to the Integer tianshu rounds half to even.
        ' So 10 deliveries on 3 days give 23.33, or 23 days, and 7 on 2 days give 24.5, or 24. Any
        ' other ComboBox4 text leaves jiezhi at its default Date and writes no songnai rows below.
        If Trim(ComboBox4.Text) = "每周七天中选择" Then
            tianshu = CInt(TextBox2.Text) / count * 7
            jiezhi = mydnsj.AddDays(tianshu)


        ElseIf Trim(ComboBox4.Text) = "每天一次" Then
            ' Daily cycle: the end date lies n days after the start, one day past the last songnai
            ' row at n − 1. For example, 5 deliveries end on start + 5, with the last delivery at
            ' start + 4.
            tianshu = TextBox2.Text
            jiezhi = mydnsj.AddDays(tianshu)
        ElseIf Trim(ComboBox4.Text) = "两天一次" Then
            tianshu = CInt(TextBox2.Text) * 2
            jiezhi = mydnsj.AddDays(tianshu)
        ElseIf Trim(ComboBox4.Text) = "三天一次" Then
            tianshu = CInt(TextBox2.Text) * 3
            jiezhi = mydnsj.AddDays(tianshu)

        End If
        ' Total units = units per delivery × deliveries, e.g. 2 × 30 = 60. CInt rounds, so a count
        ' of 2.5 that passed IsNumeric becomes 2.
        Dim yushu As String = CInt(shuliang.Text) * CInt(TextBox2.Text)
        ' The twenty-three columns and twenty-three parameters are in the same order. OleDb binds
        ' by position, so a column added or removed must change both lists at the same place.
        ' zongci and yucishu both start at the full delivery count and yumoney at the full amount.
        ' The four CStr dates are stored as text in the current culture's format.
        mycomm.CommandText = "insert into dingnaikehu(dnsj,xiangmu,jzrq,shuliang,lrsj,[money],yifu,songnaiyuan,weifu,xingming,dizhi,dianhua,xiaoqu,zhuangtai,zhouqi,zaowan,tixing,qisong,zongci,yucishu,yumoney,danjia,yushu)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        mycomm.Parameters.Clear()
        mycomm.Parameters.Add("@dnsj", OleDbType.Date).Value = Convert.ToDateTime(DateTimePicker1.Value.ToString)
        mycomm.Parameters.AddWithValue("@xiangmu", bianhao.Text)
        mycomm.Parameters.AddWithValue("@jzrq", CStr(jiezhi))
        mycomm.Parameters.AddWithValue("@shuliang", shuliang.Text)
        mycomm.Parameters.AddWithValue("@lrsj", CStr(Now))
        mycomm.Parameters.AddWithValue("@money", TextBox10.Text)
        mycomm.Parameters.AddWithValue("@yifu", TextBox9.Text)
        mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
        mycomm.Parameters.AddWithValue("@weifu", weifu)
        mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
        mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
        mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
        mycomm.Parameters.AddWithValue("@xiaoqu", xiaoqu1)
        mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
        mycomm.Parameters.AddWithValue("@zhouqi", zhouqi)
        mycomm.Parameters.AddWithValue("@zaowan", zaowan)
        mycomm.Parameters.AddWithValue("@tixing", CStr(tixing))
        mycomm.Parameters.AddWithValue("@qisong", CStr(qisong))
        mycomm.Parameters.AddWithValue("@zongci", TextBox2.Text)
        mycomm.Parameters.AddWithValue("@yucishu", TextBox2.Text)
        mycomm.Parameters.AddWithValue("@yumoney", TextBox10.Text)
        mycomm.Parameters.AddWithValue("@danjia", TextBox5.Text)
        mycomm.Parameters.AddWithValue("@yushu", yushu)
        mycomm.ExecuteNonQuery()
        Dim zantingzhi As String = ""
        Dim leibie As String = "奶品更换"
        ' Logs the change in jilu with leibie 奶品更换, the new product, the amount, and the total
        ' units yushu rather than the per-delivery quantity.
        mycomm.CommandText = "insert into jilu(shijian,xiangmu,kehu,zantingzhi,leibie,mon,shuliang)values(?,?,?,?,?,?,?)"
        mycomm.Parameters.Clear()
        mycomm.Parameters.Add("@shijian", OleDbType.Date).Value = Convert.ToDateTime(DateTimePicker1.Value.ToString)
        mycomm.Parameters.AddWithValue("@xiangmu", bianhao.Text)
        mycomm.Parameters.AddWithValue("@kehu", TextBox1.Text)
        mycomm.Parameters.AddWithValue("@zantingzhi", zantingzhi)
        mycomm.Parameters.AddWithValue("@leibie", leibie)
        mycomm.Parameters.AddWithValue("@mon", TextBox10.Text)
        mycomm.Parameters.AddWithValue("@shuliang", yushu)
        mycomm.ExecuteNonQuery()

        ' Day offset from the start date, advanced by each cycle branch below.
        Dim pianyi As Integer = 0
        Dim meicishuliang As String
        meicishuliang = shuliang.Text
        ' Validation rejects this cycle when no day is checked, so count is at least 1 here and
        ' the loop always finds a delivery day within any seven days.
        If Trim(ComboBox4.Text) = "每周七天中选择" Then
            ' Walks calendar days from the start date and inserts a row only on checked weekdays,
            ' until TextBox2 rows are written. For example, 7 deliveries from a Monday with Monday,
            ' Wednesday and Friday checked end on the Monday two weeks later.
            For i = 0 To CInt(TextBox2.Text) - 1

                Dim riqi = DateAdd(DateInterval.Day, pianyi, dnsj)
                ' Trim converts the DayOfWeek enum to its number as text, e.g. Wednesday gives
                ' "3", and 0 is Sunday, paired with qi. Each row keeps the time of day of
                ' DateTimePicker1.Value, because DateAdd adds whole days.
                If Trim(riqi.DayOfWeek) = "0" And qi = "送" Then
                    mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                    mycomm.Parameters.Clear()
                    mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                    mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                    mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                    mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                    mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                    mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                    mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                    mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                    mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                    mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                    mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                    mycomm.ExecuteNonQuery()

                ElseIf Trim(riqi.DayOfWeek) = "1" And yi = "送" Then
                    mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                    mycomm.Parameters.Clear()
                    mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                    mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                    mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                    mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                    mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                    mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                    mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                    mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                    mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                    mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                    mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                    mycomm.ExecuteNonQuery()
                ElseIf Trim(riqi.DayOfWeek) = "2" And er = "送" Then
                    mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                    mycomm.Parameters.Clear()
                    mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                    mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                    mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                    mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                    mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                    mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                    mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                    mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                    mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                    mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                    mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                    mycomm.ExecuteNonQuery()
                ElseIf Trim(riqi.DayOfWeek) = "3" And san = "送" Then
                    mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                    mycomm.Parameters.Clear()
                    mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                    mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                    mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                    mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                    mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                    mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                    mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                    mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                    mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                    mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                    mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                    mycomm.ExecuteNonQuery()
                ElseIf Trim(riqi.DayOfWeek) = "4" And si = "送" Then
                    mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                    mycomm.Parameters.Clear()
                    mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                    mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                    mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                    mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                    mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                    mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                    mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                    mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                    mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                    mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                    mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                    mycomm.ExecuteNonQuery()
                ElseIf Trim(riqi.DayOfWeek) = "5" And wu = "送" Then
                    mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                    mycomm.Parameters.Clear()
                    mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                    mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                    mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                    mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                    mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                    mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                    mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                    mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                    mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                    mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                    mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                    mycomm.ExecuteNonQuery()
                ElseIf Trim(riqi.DayOfWeek) = "6" And liu = "送" Then
                    mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                    mycomm.Parameters.Clear()
                    mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                    mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                    mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                    mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                    mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                    mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                    mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                    mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                    mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                    mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                    mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                    mycomm.ExecuteNonQuery()
                End If
                ' Advances one calendar day per pass; a day without delivery does not count.
                If Choose(riqi.DayOfWeek + 1, qi, yi, er, san, si, wu, liu) <> "送" Then i = i - 1
                pianyi = pianyi + 1
            Next
        ElseIf Trim(ComboBox4.Text) = "每天一次" Then
            ' The first row is on the start date. The loop then adds TextBox2 minus one rows at
            ' 1, 2, ... days after the start date. With a count of 1 or less, only this first
            ' row is written.
            mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
            mycomm.Parameters.Clear()
            mycomm.Parameters.AddWithValue("@shijian", CStr(dnsj))
            mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
            mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
            mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
            mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
            mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
            mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
            mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
            mycomm.Parameters.AddWithValue("@zaowan", zaowan)
            mycomm.Parameters.AddWithValue("@beizhu", beizhu)
            mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
            mycomm.ExecuteNonQuery()
            For i = 0 To CInt(TextBox2.Text) - 2

                pianyi = pianyi + 1
                Dim riqi = DateAdd(DateInterval.Day, pianyi, dnsj)

                mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                mycomm.Parameters.Clear()
                mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                mycomm.ExecuteNonQuery()
            Next
        ElseIf Trim(ComboBox4.Text) = "两天一次" Then
            mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
            mycomm.Parameters.Clear()
            mycomm.Parameters.AddWithValue("@shijian", CStr(dnsj))
            mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
            mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
            mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
            mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
            mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
            mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
            mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
            mycomm.Parameters.AddWithValue("@zaowan", zaowan)
            mycomm.Parameters.AddWithValue("@beizhu", beizhu)
            mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
            mycomm.ExecuteNonQuery()

            For i = 0 To CInt(TextBox2.Text) - 2

                ' Offsets grow by two. For example, 4 deliveries give the start-date row plus
                ' rows 2, 4 and 6 days after the start.
                pianyi = pianyi + 2
                Dim riqi = DateAdd(DateInterval.Day, pianyi, dnsj)

                mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                mycomm.Parameters.Clear()
                mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                mycomm.ExecuteNonQuery()

            Next

        ElseIf Trim(ComboBox4.Text) = "三天一次" Then
            ' Three-day cycle: a start-date row, then offsets of 3, 6 and so on. For example, 3
            ' deliveries give rows at 0, 3 and 6 days.
            mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
            mycomm.Parameters.Clear()
            mycomm.Parameters.AddWithValue("@shijian", CStr(dnsj))
            mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
            mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
            mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
            mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
            mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
            mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
            mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
            mycomm.Parameters.AddWithValue("@zaowan", zaowan)
            mycomm.Parameters.AddWithValue("@beizhu", beizhu)
            mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
            mycomm.ExecuteNonQuery()

            For i = 0 To CInt(TextBox2.Text) - 2

                pianyi = pianyi + 3
                Dim riqi = DateAdd(DateInterval.Day, pianyi, dnsj)

                mycomm.CommandText = "insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values(?,?,?,?,?,?,?,?,?,?,?)"
                mycomm.Parameters.Clear()
                mycomm.Parameters.AddWithValue("@shijian", CStr(riqi))
                mycomm.Parameters.AddWithValue("@xiangmu", dnaipin)
                mycomm.Parameters.AddWithValue("@shuliang", meicishuliang)
                mycomm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
                mycomm.Parameters.AddWithValue("@xingming", TextBox1.Text)
                mycomm.Parameters.AddWithValue("@dizhi", TextBox3.Text)
                mycomm.Parameters.AddWithValue("@dianhua", TextBox4.Text)
                mycomm.Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
                mycomm.Parameters.AddWithValue("@zaowan", zaowan)
                mycomm.Parameters.AddWithValue("@beizhu", beizhu)
                mycomm.Parameters.AddWithValue("@zhuangtai", zhuangtai1)
                mycomm.ExecuteNonQuery()
            Next

        End If
        ' Only an underpayment creates a yingshou row, holding amount minus paid; for example, 100
        ' and 60 give 40. Paying in full or more adds nothing. shijian is the current time as text
        ' with a space on each side, and xiangmu is the product code with a trailing space.
        Dim qiankuan As String
        If CDec(TextBox9.Text) < CDec(TextBox10.Text) Then
            qiankuan = CDec(TextBox10.Text) - CDec(TextBox9.Text)
            mycomm.CommandText = "insert into yingshou(shijian,xiangmu,[money],kehu)values(?,?,?,?)"
            mycomm.Parameters.Clear()
            mycomm.Parameters.AddWithValue("@shijian", " " & Now & " ")
            mycomm.Parameters.AddWithValue("@xiangmu", bianhao.Text & " ")
            mycomm.Parameters.AddWithValue("@money", qiankuan)
            mycomm.Parameters.AddWithValue("@kehu", TextBox1.Text)
            mycomm.ExecuteNonQuery()

        End If

        ' This hao is a local that is never read from danju, so it is 0. danjuhao becomes the
        ' unpadded date digits followed by "01", and the danju counter is not advanced here.
        Dim hao As Integer
        danjuhao = Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & "0" & (hao + 1)

        Dim x As Integer
        x = hao + 1
        Dim danhao As String = CType(x, String)
        Dim danhao1 As String
        Dim zhuangtai4 As String = "未打印"
        Dim xiaoqu3 As String = Trim(ComboBox1.Text)
        ' Refills the grid with every dingnaikehu row of the customer, now including the order
        ' just inserted.
        Dim myds1 As New DataSet()
        Dim zhuangtai5 As String = "正常"
        Dim myAdapter1 As New OleDbDataAdapter()
        myAdapter1.SelectCommand = New OleDbCommand()
        myAdapter1.SelectCommand.Connection = myconn
        myAdapter1.SelectCommand.CommandText = "select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,shuliang as 数量,[money] as 金额,yifu as 已付款,weifu as 未付款,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态 from dingnaikehu where xingming=?"
        myAdapter1.SelectCommand.Parameters.AddWithValue("@xingming", TextBox1.Text)
        myAdapter1.Fill(myds1, "dingnaikehu")
        DataGridView1.DataSource = myds1.Tables("dingnaikehu")
        myconn.Dispose()
        Dim zhuangtaixiugai As String = "已打印"


        ' Clears the form for the next customer, while TextBox2 and TextBox6 keep their text.
        ' Emptying TextBox1 fires TextChanged, which returns at once on empty text.
        bianhao.Text = ""
        shuliang.Text = "0"

        ComboBox1.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox1.Text = ""
        TextBox10.Text = "0"
        TextBox9.Text = "0"
        ComboBox3.Text = ""
        ComboBox2.Text = ""
        ComboBox4.Text = ""
        TextBox5.Text = ""
        ComboBox1.Focus()
    End Sub



    ''' <summary>
    ''' Prints again with the pr* values left by the last Button2_Click; nothing in the database
    ''' changes.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        PrintDocument2.Print()
    End Sub
    ''' <summary>
    ''' Lays out one receipt page at fixed coordinates: a title, the print time, a rule line, then
    ''' product, quantity, amount and paid in 20-unit steps from y = 105. HasMorePages is never set,
    ''' so each Print call produces a single page.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Dim ziti As New Font("宋体", 12) '定义字体

        Dim font1 As New Font("宋体", 10) '小标题字体
        Dim yiwei As Integer = 105
        Dim yiwei1 As Integer = 5
        e.Graphics.DrawString("订奶收款单", ziti, Brushes.Black, 25, 10)
        ' The time shown is when the page prints, not the order's start date.
        e.Graphics.DrawString("时间:" + Now.ToString, font1, Brushes.Black, 10, 55)

        e.Graphics.DrawString("==========================================", ziti, Brushes.Black, yiwei1, 75)
        e.Graphics.DrawString("奶品：" + prnaipin, font1, Brushes.Black, 10, 105)
        e.Graphics.DrawString("数量：" + prshuliang, font1, Brushes.Black, 10, 125)
        e.Graphics.DrawString("金额：" + prmon, font1, Brushes.Black, 10, 145)
        e.Graphics.DrawString("已付：" + pryifu, font1, Brushes.Black, 10, 165)

    End Sub


    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.ImeMode = System.Windows.Forms.ImeMode.Off
    End Sub
    ''' <summary>
    ''' Enter computes the amount as deliveries × units per delivery × unit price, rounded to two
    ''' places; for example, 30 × 2 × 1.25 gives 75.00. CDec throws if any of the three boxes is
    ''' empty or not a number.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox10.Text = Math.Round(CDec(TextBox2.Text) * CDec(shuliang.Text) * CDec(TextBox5.Text), 2)
            TextBox10.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change to the name box. It queries dingnaikehu for names containing the
    ''' trimmed text, using LIKE with % on both sides, so typing "an" matches any name with "an"
    ''' inside. Empty text returns before a connection is opened.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "" Then Exit Sub
        Dim zhuce As New zhucebiao
        Dim myconn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        myconn.Open()


        Dim myAdapter2 As New OleDbDataAdapter()
        myAdapter2.SelectCommand = New OleDbCommand()
        myAdapter2.SelectCommand.Connection = myconn
        Dim stt As String
        stt = "%" + Trim(TextBox1.Text) + "%"
        ' The parameter can be added before CommandText is set, because only its position against
        ' the single ? matters.
        myAdapter2.SelectCommand.Parameters.Add("@stt", ADOX.DataTypeEnum.adVarChar).Value = "%" + Trim(TextBox1.Text) + "%"
        myAdapter2.SelectCommand.CommandText = "select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态 from dingnaikehu where xingming like ?"
        Dim myds2 As New DataSet
        myAdapter2.Fill(myds2, "dingnaikehu")
        myconn.Close()

    End Sub

    ''' <summary>
    ''' Enter after the unit price moves to the delivery count, whose own Enter handler computes the
    ''' amount.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox2.Focus()
        End If
    End Sub
End Class
