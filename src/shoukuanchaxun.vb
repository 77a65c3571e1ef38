' Lists payment rows from the shoukuan table of a Jet database in DataGridView1 and shows their
' sum in Label4. On load, ComboBox1 and ComboBox2 are filled with the distinct area (xiaoqu) and
' deliverer (songnaiyuan) values found in that same table. Each button turns the two date pickers
' into a range, runs a listing query, then runs a SUM query with the same filter on the same open
' connection. Button1 filters by date only, Button2 also by the ComboBox1 text, and Button3 also
' by the ComboBox2 text. Each handler opens and closes its own connection, so the handlers share
' only the form's controls.
Imports System.Data.OleDb
Public Class shoukuanchaxun

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        '连接到数据库,更名为收款查询,读取收款表,添加到DataGridView(DataSource)
        Dim zhucecarp As New zhucebiao()
        ' The database path is fixed, so the form only works where d:\Data\milk.mdb exists.
        Dim conn1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        '打开数据库
        conn1.Open()
        '创建SELECT命令
        Dim comm_read As New OleDbDataAdapter
        comm_read.SelectCommand = New OleDbCommand
        comm_read.SelectCommand.Connection = conn1
        Dim ShowDataSet = New DataSet()
        Dim zhucecarp2 As New zhucebiao()
        Dim username As String = zhucecarp2.name
        ' The range runs from 00:00:00 on the start day to 23:59:59 on the end day, so a payment
        ' stamped exactly at midnight on the start day is counted. A start date later than the
        ' end date gives no rows and a total of 0.
        Dim time1 As New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim time2 As New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
        Dim strtime1 As String = time1.ToString
        Dim strtime2 As String = time2.ToString
        Dim shifuchaxun As String = "正常"
        '将查询结果传递到dataset里面
        comm_read.SelectCommand.CommandText = "select shijian as 时间,xiaoqu as 客户片区,[money] as 金额,songnaiyuan as 送奶员 from shoukuan where shijian>=? and shijian<=?"
        ' OleDb ignores parameter names and binds them to the ? placeholders in the order they are
        ' added, so time1 must be added before time2.
        comm_read.SelectCommand.Parameters.Add("@time1", OleDbType.Date).Value = time1
        comm_read.SelectCommand.Parameters.Add("@time2", OleDbType.Date).Value = time2
        ' The connection is already open, so Fill leaves it open afterwards and the reader below
        ' can run on it.
        comm_read.Fill(ShowDataSet, "shoukuan")
        '赋值到DataGridView
        DataGridView1.DataSource = ShowDataSet.Tables("shoukuan")
        '统计已付金额
        comm_read.SelectCommand.CommandText = "select sum([money]) from shoukuan where shijian>=? and shijian<=?"
        ' The SUM query reuses the command and its existing parameter collection, so its WHERE
        ' clause must keep the same number and order of placeholders as the listing query.
        Dim money_read As OleDbDataReader = comm_read.SelectCommand.ExecuteReader
        money_read.Read()
        ' SUM over no matching rows returns NULL rather than 0, so the IsDBNull check turns an
        ' empty range into a total of 0.
        Dim money As Decimal = If(IsDBNull(money_read.Item(0)), 0D, CDec(money_read.Item(0)))
        money = FormatNumber(money, 2)
        money_read.Close()
        conn1.Close()
        ' Math.Round(Decimal, 2) keeps two decimal places, so a sum of 12.5 shows as 12.5 and
        ' 7.125 shows as 7.12.
        Label4.Text = "累计金额：" & Math.Round(money, 2)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '连接到数据库,更名为收款查询,读取收款表,添加DataGridView(DataSource)
        Dim zhucecarp As New zhucebiao()
        Dim conn1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")

        '打开数据库
        conn1.Open()
        '创建SELECT命令
        Dim comm_read As New OleDbDataAdapter
        comm_read.SelectCommand = New OleDbCommand
        comm_read.SelectCommand.Connection = conn1
        Dim ShowDataSet = New DataSet()
        Dim zhucecarp2 As New zhucebiao()
        Dim username As String = zhucecarp2.name
        ' The range runs from 00:00:00 on the first picker's day to 23:59:59 on the second's, the
        ' same as in Button1.
        Dim time1 As New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim time2 As New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
        Dim strtime1 As String = time1.ToString
        Dim strtime2 As String = time2.ToString
        Dim xiaoqu_string As String
        ' Trim strips surrounding spaces from the typed or selected text, so " A区 " matches rows
        ' stored as "A区". The match is otherwise exact, and rows whose xiaoqu is NULL never match.
        xiaoqu_string = Trim(ComboBox1.Text)
        '将查询结果传递到dataset里面
        comm_read.SelectCommand.CommandText = "select shijian as 时间,xiaoqu as 客户片区,[money] as 金额,songnaiyuan as 送奶员 from shoukuan where shijian>=? and shijian<=? and xiaoqu=?"
        comm_read.SelectCommand.Parameters.Add("@time1", OleDbType.Date).Value = time1
        comm_read.SelectCommand.Parameters.Add("@time2", OleDbType.Date).Value = time2
        ' This third parameter fills the third ?, so it has to be added after the two dates.
        comm_read.SelectCommand.Parameters.Add("@xiaoqu", OleDbType.VarWChar).Value = xiaoqu_string
        comm_read.Fill(ShowDataSet, "shoukuan")
        '赋值到DataGridView
        DataGridView1.DataSource = ShowDataSet.Tables("shoukuan")
        '统计已付金额
        comm_read.SelectCommand.CommandText = "select sum([money]) from shoukuan where shijian>=? and shijian<=? and xiaoqu=?"
        ' The area parameter stays in the collection, so the total covers the same area and dates
        ' as the grid.
        Dim money_read As OleDbDataReader = comm_read.SelectCommand.ExecuteReader
        money_read.Read()
        Dim money As Decimal = If(IsDBNull(money_read.Item(0)), 0D, CDec(money_read.Item(0)))
        money = FormatNumber(money, 2)
        money_read.Close()
        conn1.Close()
        Label4.Text = "累计金额：" & Math.Round(money, 2)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '连接到数据库,更名为收款查询,读取收款表,添加DataGridView(DataSource)
        Dim zhucecarp As New zhucebiao()
        Dim conn1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")

        '打开数据库
        conn1.Open()
        '创建SELECT命令
        Dim comm_read As New OleDbDataAdapter
        comm_read.SelectCommand = New OleDbCommand
        comm_read.SelectCommand.Connection = conn1
        Dim ShowDataSet = New DataSet()
        Dim zhucecarp2 As New zhucebiao()
        Dim username As String = zhucecarp2.name
        ' The same day-start to day-end range is used here, only under different variable names.
        Dim time3 As New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim time4 As New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
        Dim strtime3 As String = time3.ToString
        Dim strtime4 As String = time4.ToString
        Dim songnaiyuan_string As String
        ' The deliverer name must equal the stored songnaiyuan value after trimming, and NULL
        ' deliverers are never matched.
        songnaiyuan_string = Trim(ComboBox2.Text)
        '将查询结果传递到dataset里面
        comm_read.SelectCommand.CommandText = "select shijian as 时间,xiaoqu as 客户片区,[money] as 金额,songnaiyuan as 送奶员 from shoukuan where shijian>=? and shijian<=? and songnaiyuan=?"
        comm_read.SelectCommand.Parameters.Add("@time3", OleDbType.Date).Value = time3
        comm_read.SelectCommand.Parameters.Add("@time4", OleDbType.Date).Value = time4
        ' The name is added last because it fills the last ? in both queries.
        comm_read.SelectCommand.Parameters.Add("@songnaiyuan", OleDbType.VarWChar).Value = songnaiyuan_string
        comm_read.Fill(ShowDataSet, "shoukuan")
        '赋值到DataGridView
        DataGridView1.DataSource = ShowDataSet.Tables("shoukuan")
        '统计已付金额
        comm_read.SelectCommand.CommandText = "select sum([money]) from shoukuan where shijian>=? and shijian<=? and songnaiyuan=?"
        Dim money_read As OleDbDataReader = comm_read.SelectCommand.ExecuteReader
        money_read.Read()
        Dim money As Decimal = If(IsDBNull(money_read.Item(0)), 0D, CDec(money_read.Item(0)))
        money = FormatNumber(money, 2)
        money_read.Close()
        conn1.Close()
        ' The label shows only the total for the filtered rows, not for the whole table.
        Label4.Text = "累计金额：" & Math.Round(money, 2)
    End Sub

    Private Sub shoukuanchaxun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim zhucecarp As New zhucebiao()
        Dim danjia As String = zhucecarp.danjia
        ComboBox1.Focus()
        '连接到数据库,更名为收款查询.读取收款表,添加到datagridview
        Dim conn1 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        '打开数据库
        conn1.Open()
        '创建一个OleDbcommand修改字段内容
        Dim comm_write As OleDbCommand = New OleDbCommand
        comm_write.Connection = conn1
        Dim weiyin As String = "未打印"
        Dim yiyin As String = "已打印"
        '--------------------创建Select命令----------------
        Dim comm_read As New OleDbDataAdapter
        comm_read.SelectCommand = New OleDbCommand
        comm_read.SelectCommand.Connection = conn1
        '添加xiaoqu字段的不重复内容到combobox1
        comm_read.SelectCommand.CommandText = "select DISTINCT xiaoqu from shoukuan ORDER BY xiaoqu"
        Dim ReadDataSet1 As New DataSet()
        ' Each list is filled into its own DataSet. Filling a second query into an existing table
        ' named shoukuan would add its rows to that table, mixing areas and deliverers in one
        ' list.
        comm_read.Fill(ReadDataSet1, "shoukuan")
        ComboBox1.DataSource = ReadDataSet1.Tables("shoukuan")
        ComboBox1.DisplayMember = "xiaoqu"
        '添加songnaiyuan字段的不重复内容到combobox2
        comm_read.SelectCommand.CommandText = "select DISTINCT songnaiyuan from shoukuan ORDER BY songnaiyuan"
        ' The adapter is reused with new CommandText, and because the connection is open, both
        ' Fill calls run on it without reopening.
        Dim ReadDataSet2 As New DataSet()
        comm_read.Fill(ReadDataSet2, "shoukuan")
        ComboBox2.DataSource = ReadDataSet2.Tables("shoukuan")
        ComboBox2.DisplayMember = "songnaiyuan"
        '--------------------创建Select命令完毕-------------
        '关闭数据库
        conn1.Close()
        ' Dispose follows Close, so this connection is not used again after the combo boxes are
        ' filled.
        conn1.Dispose()

    End Sub
End Class
