' Looks up records of the jilu table in a Jet database for a range of whole days and shows them in
' DataGridView1 with Chinese column headings. Button1 limits the rows to the customer typed in
' TextBox1, while Button2 returns every customer in the range. Each click builds the range, opens
' its own connection, fills a new DataSet, binds its table to the grid and closes the connection.
' Any exception is shown in a message box and the grid keeps what it showed before.
Imports System.Data.OleDb

Public Class zantingjilu

    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim riqi1 As Date
        ' The range runs from 00:00:00 on the first picker's day to 23:59:59 on the second
        ' picker's day, both ends included. The time part of each picker is dropped.
        riqi1 = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim riqi2 As Date
        ' If both pickers show the same day, the range covers that day only. If the second day is
        ' before the first, riqi2 is below riqi1 and the query returns no rows.
        riqi2 = New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Try
            Dim zhuce As zhucebiao = New zhucebiao
            ' Reading the name opens the huiyuan\\name registry key before the database is
            ' touched; if that throws, the catch shows it and no query runs.
            Dim aa As String = zhuce.name
            Dim conn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            '打开连接
            conn.Open()
            Dim cl As New OleDbCommand
            cl.Connection = conn
            Dim da As New OleDbDataAdapter
            da.SelectCommand = New OleDbCommand
            da.SelectCommand.Connection = conn
            Dim mydataset As New DataSet
            da.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 奶品,kehu as 客户,leibie as 业务备注,mon as 金额,shuliang as 数量,zantingzhi as 暂停截止时间 from jilu where shijian>=? and shijian<=? and kehu=?"
            ' OleDb binds the ? markers by position, not by name, so these Add calls must stay in
            ' the order of the markers: start, end, customer.
            da.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = riqi1
            da.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = riqi2
            ' kehu must equal the text exactly; there is no wildcard, so part of a name finds
            ' nothing.
            da.SelectCommand.Parameters.Add("?", OleDbType.VarWChar).Value = TextBox1.Text
            ' The connection is already open, so Fill leaves it open. The table takes the alias
            ' names as its columns, and these become the grid headers.
            da.Fill(mydataset, "jilu")
            ' Each click binds a new table, replacing whatever the grid showed before.
            DataGridView1.DataSource = mydataset.Tables("jilu")
            conn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim riqi1 As Date
        riqi1 = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim riqi2 As Date
        riqi2 = New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Try
            Dim zhuce As zhucebiao = New zhucebiao
            Dim aa As String = zhuce.name
            Dim conn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            '打开连接
            conn.Open()
            Dim cl As New OleDbCommand
            cl.Connection = conn
            Dim da As New OleDbDataAdapter
            da.SelectCommand = New OleDbCommand
            da.SelectCommand.Connection = conn
            Dim mydataset As New DataSet
            ' Same query without the customer condition, so only the two date parameters are added
            ' below.
            da.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 奶品,kehu as 客户,leibie as 业务备注,mon as 金额,shuliang as 数量,zantingzhi as 暂停截止时间 from jilu where shijian>=? and shijian<=?"
            da.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = riqi1
            da.SelectCommand.Parameters.Add("?", OleDbType.Date).Value = riqi2
            da.Fill(mydataset, "jilu")
            DataGridView1.DataSource = mydataset.Tables("jilu")
            conn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Class
