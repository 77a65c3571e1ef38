''' <summary>
''' Takes milk subscription orders and sales for a counter operator and stores them in an Access
''' database at a fixed path, with each handler opening its own OleDb connection. Enter-key handlers
''' move focus through the input fields, and pressing Enter on a name in TextBox1 fills area,
''' address and phone from dingnaikehu. Button2 checks the order, then writes rows to meizhou,
''' dingnaikehu, jilu, songnai (one per scheduled delivery) and, when underpaid, yingshou, and
''' finally lists that area's customers in DataGridView1. Button3 and Button1 write or re-flag
''' xiaoshou rows, print a receipt through PrintDocument2 and switch status from "未打印" to "已打印".
''' Class fields carry values between handlers: Button2 fills the values the PrintPage handler
''' draws, and danjuhao links Button3 to Label19, which Button1 reads back.
''' </summary>
Public Class liudongjiayou

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    Dim count As Integer
    Dim xmm As String
    Dim kushu As Decimal
    ''' <summary>
    ''' prnaipin, prshuliang, prmon and pryifu are copied from bianhao, shuliang, TextBox10 and
    ''' TextBox9 at the start of Button2_Click. They are the only fields the PrintPage handler
    ''' draws, so a receipt printed from Button3, Button1 or Button4 repeats the last order entered
    ''' through Button2.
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
    ''' <summary>
    ''' Receipt number built in Button3 from the current year, month and day, a literal "0" and the
    ''' next danju counter. Months and days below 10 give one digit, so its length varies. Button3
    ''' shows it in Label19, and Button1 reads it back from there.
    ''' </summary>
    Dim danjuhao As String
    Dim daxie As String
    ''' <summary>
    ''' Set once in Load from the first row of ziliao.
    ''' </summary>
    Dim prdanwei As String
    Dim prnian As String
    Dim pryue As String
    Dim pri As String
    ''' <summary>
    ''' Button1's total of the customer's unprinted money, held as text; "0" when no row matches.
    ''' </summary>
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
    ''' Turning the IME off on focus lets digits go straight into the box instead of through an
    ''' input-method composition. TextBox4 and TextBox2 do the same.
    ''' </summary>
    Private Sub shuliang_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles shuliang.GotFocus
        shuliang.ImeMode = ImeMode.Off
    End Sub

    ''' <summary>
    ''' Part of the Enter-key path for an order: bianhao, shuliang, TextBox5, TextBox2 (which also
    ''' computes TextBox10), TextBox10, TextBox9, then Button2.
    ''' </summary>
    Private Sub shuliang_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles shuliang.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox5.Focus()
        End If
    End Sub

    Private Sub bianhao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles bianhao.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            shuliang.Focus()
            ' Selecting all lets the typed quantity replace the old value; after a save shuliang
            ' is reset to "0".
            shuliang.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Loads the drop-down lists before the form is used: ComboBox3 lists the distinct songnaiyuan
    ''' and ComboBox1 the distinct xiaoqu in dingnaikehu, both sorted. It also reads danwei from
    ''' ziliao.
    ''' </summary>
    Private Sub liudongjiayou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim zhuce As New zhucebiao, danjia As String = zhuce.danjia
        Dim conOleDb As System.Data.OleDb.OleDbConnection
        Dim myCommand As OleDb.OleDbCommand
        Dim danwei As String
        ComboBox1.Focus()
        conOleDb = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        conOleDb.Open()
        myCommand = New OleDb.OleDbCommand
        myCommand.Connection = conOleDb
        Dim pizhun As String = "未打印"
        Dim pizhunt As String = "已打印"
        Dim oda As New System.Data.OleDb.OleDbDataAdapter
        Dim ods As DataSet, ods1 As DataSet
        oda.SelectCommand = New OleDb.OleDbCommand
        oda.SelectCommand.Connection = conOleDb
        oda.SelectCommand.CommandText = "select DISTINCT songnaiyuan from dingnaikehu ORDER BY songnaiyuan"
        ods = New DataSet()
        oda.Fill(ods, "dingnaikehu")
        ' The DISTINCT query returns a single column, and DisplayMember names it so each item
        ' shows its text rather than the row object.
        ComboBox3.DataSource = ods.Tables("dingnaikehu")
        ComboBox3.DisplayMember = "songnaiyuan"
        oda.SelectCommand.CommandText = "select DISTINCT xiaoqu from dingnaikehu ORDER BY xiaoqu"
        ' A fresh DataSet is needed because both queries fill a table named dingnaikehu. Filling
        ' ods again would add the xiaoqu column and rows to the table already bound to ComboBox3.
        ods1 = New DataSet()
        oda.Fill(ods1, "dingnaikehu")
        ComboBox1.DataSource = ods1.Tables("dingnaikehu")
        ComboBox1.DisplayMember = "xiaoqu"

        myCommand.CommandText = "select danwei from ziliao"
        Dim mydad As System.Data.OleDb.OleDbDataReader = myCommand.ExecuteReader()
        ' Only the first ziliao row is used. With no rows, Read returns False and the index access
        ' throws, so Load stops.
        mydad.Read()
        danwei = mydad(0)
        mydad.Close()
        prdanwei = danwei
        conOleDb.Close()
        conOleDb.Dispose()
        TextBox4.Text = ""
        TextBox3.Text = ""
        TextBox1.Focus()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dispose()
        Close()
        Dispose()
    End Sub

    Private Sub cangku_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            bianhao.Focus()
        End If
    End Sub


    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Close()
    End Sub

    ''' <summary>
    ''' Each click creates and shows a new modeless chengben window; MenuItem8 and MenuItem11 do the
    ''' same for lujing and gaimima.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim chengb As New chengben
        chengb.Show()
    End Sub

    ''' <summary>
    ''' Looks up an existing customer by exact trimmed name when Enter is pressed in TextBox1. A
    ''' match fills area, address and phone and jumps to bianhao. No match sends focus to ComboBox1
    ''' so the details can be typed in.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' This local shadows the class field and starts at 0, so if the count query returns no
            ' row the no-match branch is taken.
            Dim count As Integer
            Dim conOleDb As System.Data.OleDb.OleDbConnection
            conOleDb = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            conOleDb.Open()
            Dim myCommand As OleDb.OleDbCommand
            Dim myCheck As String
            myCommand = New OleDb.OleDbCommand
            myCommand.Connection = conOleDb
            myCheck = Trim(TextBox1.Text)
            ' OleDb binds ? placeholders by position, not by name, so this one parameter serves
            ' both the count query and the detail query that reuses the command.
            myCommand.Parameters.AddWithValue("@xingming", myCheck)
            myCommand.CommandText = "select count(xingming) from dingnaikehu where xingming=?"
            Dim checkd As System.Data.OleDb.OleDbDataReader = myCommand.ExecuteReader()
            If checkd.Read() Then
                count = checkd(0)
                checkd.Close()
            End If
            If count > 0 Then
                myCommand.CommandText = "select xiaoqu,dizhi,dianhua from dingnaikehu where xingming=?"
                Try
                    Dim dr As System.Data.OleDb.OleDbDataReader
                    dr = myCommand.ExecuteReader()
                    ' With several customers of the same name, each row overwrites the boxes, so
                    ' the last row read wins.
                    While dr.Read()
                        ComboBox1.Text = dr(0).ToString
                        TextBox3.Text = dr(1).ToString
                        TextBox4.Text = dr(2).ToString
                    End While
                    dr.Close()
                    shuliang.Text = ""
                    bianhao.Focus()
                Catch err As Exception
                    ComboBox1.Focus()
                End Try
            Else
                ComboBox1.Focus()
            End If

            conOleDb.Close()
        End If
    End Sub

    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.ImeMode = ImeMode.Off

    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            bianhao.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter-key path for a new customer's details: ComboBox1, TextBox3, TextBox4, then bianhao.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox3.Focus()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        TextBox1.Focus()

    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox4.Focus()
        End If
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox1.Focus()
    End Sub

    ''' <summary>
    ''' Records a sale in xiaoshou, takes the next receipt number from danju and stamps it on the
    ''' customer's unprinted rows. It then prints and marks rows printed. The steps must stay in
    ''' this order, because the danhao update selects rows by the "未打印" status that the later update
    ''' removes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        prkehu = ComboBox1.Text
        prshijian = DateTimePicker1.Value.ToString
        Dim conOleDb As System.Data.OleDb.OleDbConnection, myCommand As OleDb.OleDbCommand, oda As New System.Data.OleDb.OleDbDataAdapter
        Dim yidayin As String, weidayin As String
        Dim xiangmu As String, songnaiyuan As String
        Dim kehu As String, zhuangtai1 As String
        Dim newd As Integer

        prdizhi = TextBox3.Text
        przhijian = TextBox1.Text
        prdianhua = TextBox4.Text
        Dim myname As New zhucebiao
        ' The operator name from zhucebiao goes into the yingyeyuan column.
        Dim yonghuming As String = myname.name


        conOleDb = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        conOleDb.Open()
        myCommand = New OleDb.OleDbCommand
        myCommand.Connection = conOleDb
        oda.SelectCommand = New OleDb.OleDbCommand
        oda.SelectCommand.Connection = conOleDb
        Dim ods1 As New DataSet
        Dim ckguan As String = bianhao.Text
        zhuangtai1 = "未打印"
        kehu = Trim(ComboBox1.Text)
        xiangmu = ""
        songnaiyuan = Trim(ComboBox3.Text)
        With myCommand
            ' The nine values fill the nine ? after shijian and xiangmu in order: haoma from
            ' bianhao, shuliang, danjia from TextBox9, money from TextBox10, zhuangtai, huohao
            ' from TextBox4, yingyeyuan, kehu, and diqu from ComboBox3. Because binding is
            ' positional, adding or moving a column means moving its parameter too.
            .Parameters.AddWithValue("@p1", bianhao.Text)
            .Parameters.AddWithValue("@p2", shuliang.Text)
            .Parameters.AddWithValue("@p3", TextBox9.Text)
            .Parameters.AddWithValue("@p4", TextBox10.Text)
            .Parameters.AddWithValue("@zhuangtai", zhuangtai1)
            .Parameters.AddWithValue("@p5", TextBox4.Text)
            .Parameters.AddWithValue("@yingyeyuan", yonghuming)
            .Parameters.AddWithValue("@p6", kehu)
            .Parameters.AddWithValue("@p7", songnaiyuan)
            ' The picker's date is written as a Jet # date literal, and xiangmu is stored as an
            ' empty string.
            .CommandText = "insert into xiaoshou(shijian,xiangmu,haoma,shuliang,danjia,[money],zhuangtai,huohao,yingyeyuan,kehu,diqu)values(#" & Convert.ToDateTime(DateTimePicker1.Value.ToString) & "#,'" & xiangmu & "',?,?,?,?,?,?,?,?,?)"
            .ExecuteNonQuery()
            .CommandText = "select hao from danju"
            Dim gongxie As System.Data.OleDb.OleDbDataReader = .ExecuteReader()
            ' danju holds a counter, and only its first row's hao is read.
            gongxie.Read()
            newd = gongxie(0)
            gongxie.Close()
            ' In VB + binds tighter than &, so newd + 1 is added before joining; for example, a
            ' counter of 41 ends the number with "042".
            danjuhao = Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & "0" & newd + 1
            .Parameters.Clear()
            .Parameters.Add("@newd", SqlDbType.BigInt).Value = newd + 1
            Label19.Text = danjuhao
            ' The update has no WHERE clause, so it advances every danju row to the new value.
            .CommandText = "update danju set hao=?"
            .ExecuteNonQuery()
            .Parameters.Clear()
            .Parameters.AddWithValue("@kehu", kehu)
            ' Every one of this customer's rows still marked "未打印" gets the receipt number,
            ' including unprinted rows from earlier sales.
            .CommandText = "update xiaoshou set danhao='" & danjuhao & "' where kehu=? and zhuangtai='" & zhuangtai1 & "'"
            .ExecuteNonQuery()
            weidayin = "未打印"
            PrintDocument2.Print()
            Dim deng As Integer = 0
            Do Until deng > 1000
                deng = deng + 1
                deng = deng + 1
            Loop
            yidayin = "已打印"
            ' This update is not filtered by customer, so every row in xiaoshou still marked "未打印"
            ' becomes "已打印".
            .CommandText = "update xiaoshou set zhuangtai='" & yidayin & "' where zhuangtai='" & weidayin & "'"
            .ExecuteNonQuery()
            .CommandText = "delete from xiaoshou where zhuangtai='" & weidayin & "'"
            .ExecuteNonQuery()
            conOleDb.Close()
            conOleDb.Dispose()

            ' Clears the sale fields for the next entry; the quantity goes back to "0" rather than
            ' empty.
            bianhao.Text = ""
            shuliang.Text = "0"
            ComboBox1.Text = ""
            TextBox3.Text = ""
            TextBox4.Text = ""
        End With

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim luj As New lujing
        luj.Show()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ComboBox1.Focus()

    End Sub

    ''' <summary>
    ''' Reprints the receipt shown in Label19. It sets that receipt's rows back to "未打印", sums the
    ''' current customer's unprinted money into pzongheji, prints, and then marks rows printed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim zhuce As New zhucebiao, myp As String, mysh As String, yidayin As String, weidayin As String
        Dim kehu As String
        Dim conOleDb As System.Data.OleDb.OleDbConnection, danhao As String
        conOleDb = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        conOleDb.Open()
        Dim mycmm As New System.Data.OleDb.OleDbCommand
        mycmm.Connection = conOleDb
        danhao = Label19.Text
        weidayin = "未打印"
        With mycmm
            .CommandText = "update xiaoshou set zhuangtai='" & weidayin & "' where danhao='" & danhao & "'"
            .ExecuteNonQuery()
            kehu = Trim(ComboBox1.Text)
            .Parameters.AddWithValue("@kehu", kehu)
            .CommandText = "select sum([money]) from xiaoshou where kehu=? and zhuangtai='" & weidayin & "'"
            Dim sumd As System.Data.OleDb.OleDbDataReader = .ExecuteReader()
            sumd.Read()
            ' SUM over no matching rows returns DBNull, which becomes 0 here instead of failing
            ' the Decimal conversion.
            pzongheji = If(IsDBNull(sumd(0)), 0D, CDec(sumd(0)))
            sumd.Close()
            .Parameters.Clear()
        End With
        myp = zhuce.danjia
        mysh = zhuce.shouhuo

        PrintDocument2.Print()
        yidayin = "已打印"
        Dim deng As Integer = 0
        Do Until deng > 1000
            deng = deng + 1
            deng = deng + 1
        Loop
        ' Without a WHERE clause this marks every xiaoshou row printed, not just the reprinted
        ' receipt.
        mycmm.CommandText = "update xiaoshou set zhuangtai='" & yidayin & "'"
        mycmm.ExecuteNonQuery()
        conOleDb.Close()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim gai As New gaimima
        gai.Show()
    End Sub

    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button2.Focus()
        End If
    End Sub

    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox9.Text = TextBox10.Text
            TextBox9.Focus()
            TextBox9.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' Saves a new subscription. It validates the input, then writes the weekday choices, the
    ''' customer's order row, a jilu log row, one songnai row per delivery and an amount-owed row
    ''' when underpaid. It then reloads the area's customers into the grid and clears the form.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim shuju As String
        Dim count As Integer = 0
        Dim qiankuan As String
        Dim hao As Integer

        ' The three combo boxes are checked here; the numbers are checked before the first write.
        If ComboBox2.Text = "" Or ComboBox3.Text = "" Or ComboBox4.Text = "" Then
            MessageBox.Show("信息不完整")
            Return
        End If

        prnaipin = bianhao.Text
        prshuliang = shuliang.Text
        prmon = TextBox10.Text
        pryifu = TextBox9.Text
        Dim mnaip As String = bianhao.Text

        Dim myname As New zhucebiao
        Dim mydiqu As String = Trim(ComboBox1.Text)
        Dim shuju2, shuju1, shuju3, shuju4, shuju5, shuju6, shuju7 As String
        Dim yonghuming As String, zantingzhi As String, leibie As String, oda1 As System.Data.OleDb.OleDbDataAdapter

        yonghuming = myname.name
        ' CheckBox1 to CheckBox6 feed shuju1 to shuju6, which are matched below to DayOfWeek 1 to
        ' 6 (Monday to Saturday). CheckBox7 feeds shuju7 for Sunday (DayOfWeek 0). count ends as
        ' the number of checked days.
        If CheckBox1.Checked = True Then
            count = count + 1
            shuju1 = "送"
        Else
            shuju1 = "不送"
        End If
        If CheckBox2.Checked = True Then
            count = count + 1
            shuju2 = "送"
        Else
            shuju2 = "不送"
        End If
        If CheckBox3.Checked = True Then
            count = count + 1
            shuju3 = "送"
        Else
            shuju3 = "不送"
        End If
        If CheckBox4.Checked = True Then
            count = count + 1
            shuju4 = "送"
        Else
            shuju4 = "不送"
        End If
        If CheckBox5.Checked = True Then
            count = count + 1
            shuju5 = "送"
        Else
            shuju5 = "不送"
        End If
        If CheckBox6.Checked = True Then
            count = count + 1
            shuju6 = "送"
        Else
            shuju6 = "不送"
        End If
        If CheckBox7.Checked = True Then
            count = count + 1
            shuju7 = "送"
        Else
            shuju7 = "不送"
        End If
        ' IsNumeric covers the quantity, delivery count, total and paid boxes. The CInt and CDec
        ' calls below depend on this check for those four fields.
        If (Trim(ComboBox4.Text) = "每周七天中选择" And count = 0) Or Not IsNumeric(shuliang.Text) Or Not IsNumeric(TextBox2.Text) Or Not IsNumeric(TextBox10.Text) Or Not IsNumeric(TextBox9.Text) Then
            MessageBox.Show("信息不完整")
            Return
        End If

        Dim conOleDb As System.Data.OleDb.OleDbConnection, myCommand As OleDb.OleDbCommand, oda As New System.Data.OleDb.OleDbDataAdapter
        conOleDb = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        conOleDb.Open()
        myCommand = New OleDb.OleDbCommand
        myCommand.Connection = conOleDb

        myCommand.Parameters.AddWithValue("@kehu", TextBox1.Text)
        ' The weekday choices are stored as "送" or "不送" under the customer name from TextBox1,
        ' whatever cycle is chosen.
        myCommand.CommandText = ("insert into meizhou(yi,er,san,si,wu,liu,qi,kehu)values('" & shuju1 & "','" & shuju2 & "','" & shuju3 & "','" & shuju4 & "','" & shuju5 & "','" & shuju6 & "','" & shuju7 & "',?)")
        myCommand.ExecuteNonQuery()

        oda.SelectCommand = New OleDb.OleDbCommand
        oda.SelectCommand.Connection = conOleDb
        Dim ods As New DataSet
        Dim panduans As String = "未打印"
        Dim kehu As String = Trim(ComboBox1.Text)
        ' tixing is stored as the moment one day before now, and qisong as twelve months after
        ' now.
        Dim tixing As Date = Now.AddDays(-1)
        Dim dnsj As Date = DateTimePicker1.Value
        Dim qisong As Date = Now.AddMonths(12)
        Dim zhuangtai1 As String = "未打印"
        Dim myshangdian As String = Trim(ComboBox1.Text)
        shuju = ""
        Dim songnaiyuan As String = Trim(ComboBox3.Text)
        Dim xiaoqu As String = Trim(ComboBox1.Text)
        Dim zhuangtai As String = "正常"
        Dim zaowan As String = Trim(ComboBox2.Text)
        Dim beizhu As String = "未送"
        Dim zhouqi As String = Trim(ComboBox4.Text)
        ' The unpaid part keeps the cents. A total of 150 with 100.5 paid gives 49.5.
        Dim weifu As String = CDec(TextBox10.Text) - CDec(TextBox9.Text)
        Dim mydnsj As Date = DateTimePicker1.Value
        Dim tianshu As Integer
        Dim jiezhi As Date
        ' If the cycle text matches none of the four items, jiezhi keeps its default Date value and
        ' no songnai rows are written.
        If Trim(ComboBox4.Text) = "每周七天中选择" Then
            ' With weekday selection the end date spreads the total deliveries over whole weeks.
            ' For example, 10 deliveries on 5 checked days gives 10 / 5 * 7 = 14 days, and 10 on 3
            ' days gives 23.33, stored as 23. The check above keeps count above 0 here.
            tianshu = CInt(TextBox2.Text) / count * 7
            jiezhi = mydnsj.AddDays(tianshu)
        ElseIf Trim(ComboBox4.Text) = "每天一次" Then
            ' For the fixed-interval cycles the end date is the start plus count times interval.
            ' For example, 10 daily deliveries give jiezhi at dnsj + 10, while the last songnai
            ' row falls on dnsj + 9.
            tianshu = CInt(TextBox2.Text)
            jiezhi = mydnsj.AddDays(tianshu)
        ElseIf Trim(ComboBox4.Text) = "两天一次" Then
            tianshu = CInt(TextBox2.Text) * 2
            jiezhi = mydnsj.AddDays(tianshu)
        ElseIf Trim(ComboBox4.Text) = "三天一次" Then
            tianshu = CInt(TextBox2.Text) * 3
            jiezhi = mydnsj.AddDays(tianshu)
        End If
        ' The total amount is quantity per delivery times deliveries, e.g. 2 × 10 = 20. CInt
        ' rounds a fractional quantity to even, so "1.5" counts as 2.
        Dim yushu As String = CInt(shuliang.Text) * CInt(TextBox2.Text)
        With myCommand
            .Parameters.Clear()
            ' These fifteen values fill the fifteen ? in the dingnaikehu insert in order, from
            ' xiangmu through danjia. zongci and yucishu both start as the delivery count, and
            ' yumoney starts as the full total.
            .Parameters.AddWithValue("@xiangmu", bianhao.Text)
            .Parameters.AddWithValue("@shuliang", shuliang.Text)
            .Parameters.AddWithValue("@money", TextBox10.Text)
            .Parameters.AddWithValue("@yifu", TextBox9.Text)
            .Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
            .Parameters.AddWithValue("@xingming", TextBox1.Text)
            .Parameters.AddWithValue("@dizhi", TextBox3.Text)
            .Parameters.AddWithValue("@dianhua", TextBox4.Text)
            .Parameters.AddWithValue("@xiaoqu", xiaoqu)
            .Parameters.AddWithValue("@zhouqi", zhouqi)
            .Parameters.AddWithValue("@zaowan", zaowan)
            .Parameters.AddWithValue("@zongci", TextBox2.Text)
            .Parameters.AddWithValue("@yucishu", TextBox2.Text)
            .Parameters.AddWithValue("@yumoney", TextBox10.Text)
            .Parameters.AddWithValue("@danjia", TextBox5.Text)
            .CommandText = ("insert into dingnaikehu(dnsj,xiangmu,jzrq,shuliang,lrsj,[money],yifu,songnaiyuan,weifu,xingming,dizhi,dianhua,xiaoqu,zhuangtai,zhouqi,zaowan,tixing,qisong,zongci,yucishu,yumoney,danjia,yushu)values(#" & Convert.ToDateTime(DateTimePicker1.Value.ToString) & "#,?,'" & jiezhi & "',?,'" & Now() & "',?,?,?,'" & weifu & "',?,?,?,?,'" & zhuangtai & "',?,?,'" & tixing & "','" & qisong & "',?,?,?,?,'" & yushu & "')")
            .ExecuteNonQuery()
            zantingzhi = ""
            leibie = "订奶"
            .Parameters.Clear()
            .Parameters.AddWithValue("@xiangmu", bianhao.Text)
            .Parameters.AddWithValue("@kehu", TextBox1.Text)
            .Parameters.AddWithValue("@mon", TextBox10.Text)
            ' The log row records the order under leibie "订奶", with shuliang holding the total
            ' amount yushu rather than the amount per delivery.
            .CommandText = ("insert into jilu(shijian,xiangmu,kehu,zantingzhi,leibie,mon,shuliang)values(#" & Convert.ToDateTime(DateTimePicker1.Value.ToString) & "#,?,?,'" & zantingzhi & "','" & leibie & "',?,'" & yushu & "')")
            .ExecuteNonQuery()
            Dim pianyi As Integer = 0
            Dim meicishuliang As String
            meicishuliang = shuliang.Text
            .Parameters.Clear()
            ' The eight parameters match the eight ? in every songnai insert below. They are bound
            ' once, and each pass changes only CommandText, so the same values repeat on every
            ' delivery row.
            .Parameters.AddWithValue("@xiangmu", mnaip)
            .Parameters.AddWithValue("@shuliang", meicishuliang)
            .Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
            .Parameters.AddWithValue("@xingming", TextBox1.Text)
            .Parameters.AddWithValue("@dizhi", TextBox3.Text)
            .Parameters.AddWithValue("@dianhua", TextBox4.Text)
            .Parameters.AddWithValue("@xiaoqu", Trim(ComboBox1.Text))
            .Parameters.AddWithValue("@zaowan", zaowan)
            If Trim(ComboBox4.Text) = "每周七天中选择" Then
                Dim i As Integer
                ' This loop walks calendar days from dnsj and writes a row only on checked
                ' weekdays, until TextBox2 rows are written.
                For i = 0 To CInt(TextBox2.Text) - 1

                    ' pianyi counts calendar days from dnsj, so riqi is the day being tested.
                    Dim riqi As Date = DateAdd(DateInterval.Day, pianyi, dnsj)
                    ' Converting the DayOfWeek enum to text gives its number, so Sunday becomes
                    ' "0" and Saturday "6", matching the comparisons below.
                    Dim xingqi As String = Trim(riqi.DayOfWeek)
                    If xingqi = "0" And shuju7 = "送" Then
                        .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                        .ExecuteNonQuery()

                    ElseIf xingqi = "1" And shuju1 = "送" Then

                        .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                        .ExecuteNonQuery()
                    ElseIf xingqi = "2" And shuju2 = "送" Then

                        .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                        .ExecuteNonQuery()

                    ElseIf xingqi = "3" And shuju3 = "送" Then

                        .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                        .ExecuteNonQuery()

                    ElseIf xingqi = "4" And shuju4 = "送" Then

                        .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                        .ExecuteNonQuery()

                    ElseIf xingqi = "5" And shuju5 = "送" Then

                        .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                        .ExecuteNonQuery()

                    ElseIf xingqi = "6" And shuju6 = "送" Then

                        .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                        .ExecuteNonQuery()

                    End If
                    ' A day without delivery does not count toward the TextBox2 deliveries.
                    If Choose(riqi.DayOfWeek + 1, shuju7, shuju1, shuju2, shuju3, shuju4, shuju5, shuju6) <> "送" Then i = i - 1
                    ' pianyi moves one day per pass whether or not a row was written. For example,
                    ' starting on a Monday with CheckBox1 and CheckBox3 checked and 3 deliveries,
                    ' rows fall on days 0, 2 and 7.
                    pianyi = pianyi + 1
                Next
            ElseIf Trim(ComboBox4.Text) = "每天一次" Then

                ' The first delivery row is stamped with the chosen start date dnsj. The loop
                ' below adds TextBox2 - 1 more rows counted from dnsj, so TextBox2 rows are
                ' written in all. A total of 1 or 0 writes only this row.
                .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & dnsj & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                .ExecuteNonQuery()
                Dim i As Integer = 0
                For i = 0 To CInt(TextBox2.Text) - 2
                    pianyi = pianyi + 1
                    Dim riqi As Date = DateAdd(DateInterval.Day, pianyi, dnsj)
                    .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                    .ExecuteNonQuery()
                Next
            ElseIf Trim(ComboBox4.Text) = "两天一次" Then

                .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & dnsj & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                .ExecuteNonQuery()
                Dim i As Integer = 0
                For i = 0 To CInt(TextBox2.Text) - 2
                    ' Each pass moves two more days from dnsj. For 4 deliveries the rows fall on
                    ' dnsj, dnsj + 2, dnsj + 4 and dnsj + 6.
                    pianyi = pianyi + 2
                    Dim riqi As Date = DateAdd(DateInterval.Day, pianyi, dnsj)

                    .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                    .ExecuteNonQuery()
                Next
            ElseIf Trim(ComboBox4.Text) = "三天一次" Then

                .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & dnsj & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                .ExecuteNonQuery()
                Dim i As Integer = 0
                For i = 0 To CInt(TextBox2.Text) - 2
                    ' Each pass moves three more days, so 3 deliveries fall on dnsj, dnsj + 3 and
                    ' dnsj + 6.
                    pianyi = pianyi + 3
                    Dim riqi As Date = DateAdd(DateInterval.Day, pianyi, dnsj)
                    .CommandText = ("insert into songnai(shijian,xiangmu,shuliang,songnaiyuan,xingming,dizhi,dianhua,xiaoqu,zaowan,beizhu,zhuangtai)values('" & riqi & "',?,?,?,?,?,?,?,?,'" & beizhu & "','" & zhuangtai & "')")
                    .ExecuteNonQuery()
                Next
            End If

            ' An amount-owed row is written only when paid is below the total. For example, 150
            ' owed with 100 paid stores 50; full or over-payment writes nothing.
            If CDec(TextBox9.Text) < CDec(TextBox10.Text) Then
                qiankuan = CDec(TextBox10.Text) - CDec(TextBox9.Text)
                .Parameters.Clear()
                .Parameters.AddWithValue("@xiangmu", bianhao.Text & " ")
                .Parameters.AddWithValue("@kehu", TextBox1.Text)
                .CommandText = ("insert into yingshou(shijian,xiangmu,[money],kehu)values(' " & Now() & " ',?,'" & qiankuan & "',?)")
                .ExecuteNonQuery()
            End If

            danjuhao = Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & "0" & hao + 1
            Dim newd As Integer = hao + 1
            Dim shijian As String = newd

            zhuangtai1 = "未打印"
            Dim shouhuoder As String = Trim(ComboBox1.Text)
            Dim ods1 As New DataSet
            Dim myzhuangtai As String = "正常"
            oda1 = New System.Data.OleDb.OleDbDataAdapter
            oda1.SelectCommand = New OleDb.OleDbCommand
            oda1.SelectCommand.Connection = conOleDb
            ' The grid is refilled with every customer whose xiaoqu equals the area just used,
            ' with columns renamed to the Chinese headings.
            oda1.SelectCommand.Parameters.AddWithValue("@xiaoqu", shouhuoder)
            oda1.SelectCommand.CommandText = ("select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,shuliang as 数量,[money] as 金额,yifu as 已付款,weifu as 未付款,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态 from dingnaikehu where xiaoqu=?")
            oda1.Fill(ods1, "dingnaikehu")
            DataGridView1.DataSource = ods1.Tables("dingnaikehu")

            conOleDb.Dispose()
            myzhuangtai = "已打印"
            ' The form is cleared for the next order, with the money boxes set to "0". The pr
            ' fields keep this order's values for a later print.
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
        End With
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        PrintDocument2.Print()
    End Sub

    ''' <summary>
    ''' Draws a single receipt page at fixed coordinates. HasMorePages is left false, so each Print
    ''' call produces one page. The time shown is the moment of printing, not the order date from
    ''' DateTimePicker1.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(sender As Object, e As Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Dim Font As New Font("宋体", 12)
        Dim Font1 As New Font("宋体", 10)
        Dim x As Integer = 105

        Dim y As Integer = 5
        Dim g As Graphics = e.Graphics
        g.DrawString("订奶收款单", Font, Brushes.Black, 25, 10)
        g.DrawString("时间:" & Now.ToString, Font1, Brushes.Black, 10, 55)
        g.DrawString("==========================================", Font, Brushes.Black, y, 75)
        g.DrawString("奶品：" & prnaipin, Font1, Brushes.Black, 10, 105)
        g.DrawString("数量：" & prshuliang, Font1, Brushes.Black, 10, 125)
        g.DrawString("金额：" & prmon, Font1, Brushes.Black, 10, 145)
        g.DrawString("已付：" & pryifu, Font1, Brushes.Black, 10, 165)
    End Sub

    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        TextBox2.ImeMode = ImeMode.Off
    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Total equals deliveries × quantity × unit price, rounded to 2 places. For example, 3
            ' × 1 × 2.345 = 7.035 becomes 7.04 under Math.Round's default round-half-to-even. An
            ' empty or non-numeric field makes CDec throw.
            TextBox10.Text = Math.Round(CDec(TextBox2.Text) * CDec(shuliang.Text) * CDec(TextBox5.Text), 2)
            TextBox10.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change that leaves TextBox1 non-empty and queries dingnaikehu for names
    ''' containing the trimmed text.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

        If TextBox1.Text = "" Then
            Return
        End If
        Dim zhucebiao As New zhucebiao
        Dim conOleDb As System.Data.OleDb.OleDbConnection
        Dim oda As New System.Data.OleDb.OleDbDataAdapter
        Dim ym As String

        conOleDb = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        conOleDb.Open()
        oda.SelectCommand = New System.Data.OleDb.OleDbCommand()
        oda.SelectCommand.Connection = conOleDb
        ym = "%" & Trim(TextBox1.Text) & "%"
        ' The % wildcards are placed in the parameter value, so the LIKE ? needs no string
        ' building.
        oda.SelectCommand.Parameters.Add("@stt", ADOX.DataTypeEnum.adVarChar).Value = "%" & Trim(TextBox1.Text) & "%"
        oda.SelectCommand.CommandText = ("select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态 from dingnaikehu where xingming like ?")
        Dim ods As New DataSet
        oda.Fill(ods, "dingnaikehu")
        conOleDb.Close()
    End Sub

    ''' <summary>
    ''' Enter on the unit price moves to the delivery count, where Enter computes the total.
    ''' </summary>
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox2.Focus()
        End If
    End Sub
End Class
