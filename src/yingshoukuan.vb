' Shows receivable records from an Access database through the Jet OLE DB provider. Loading the
' form fills ComboBox1 with the kehu values from xiaoshou. Button4 lists the yingshou rows for the
' chosen kehu between the two picked days, and Button6 lists every row in that range; each also
' writes the sum of the money column into Label5. Button1 deletes the yingshou row whose id is
' typed into TextBox4. Every handler opens its own connection and shows any exception in a message
' box.
Imports System.Windows.Forms
Imports System.Data.OleDb
Public Class yingshoukuan
    Inherits System.Windows.Forms.Form
    Dim dsc As New DataSet
    Dim cmc As New SqlClient.SqlDataAdapter
    Private Sub yingshoukuan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim z As New zhucebiao : Dim b As New zhucebiao
            Dim connection As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            connection.Open()
            Dim command As OleDbCommand = New OleDbCommand
            command.Connection = connection
            Dim dataadapter As OleDbDataAdapter = New OleDbDataAdapter
            dataadapter.SelectCommand = New OleDbCommand
            dataadapter.SelectCommand.Connection = connection
            Dim ds As New DataSet
            ' DISTINCT with ORDER BY puts each kehu into the combo box only once, sorted, so
            ' picking a name gives a single filter value.
            dataadapter.SelectCommand.CommandText = "select DISTINCT kehu from xiaoshou ORDER BY kehu"
            Dim dd As New DataSet
            dataadapter.Fill(dd, "xiaoshou")
            ComboBox1.DataSource = dd.Tables("xiaoshou")
            ' With DisplayMember set, the shown text is the kehu value itself, and Button4 uses
            ' that text as its customer filter.
            ComboBox1.DisplayMember = "kehu"
            connection.Close()
            connection.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim b As New zhucebiao
            Dim connection As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            connection.Open()
            Dim command As OleDbCommand = New OleDbCommand
            command.Connection = connection
            Dim dataadapter As OleDbDataAdapter = New OleDbDataAdapter
            dataadapter.SelectCommand = New OleDbCommand
            dataadapter.SelectCommand.Connection = connection
            Dim ds As New DataSet
            ' The range runs from 00:00:00 on the first picked day to 23:59:59 on the second. For
            ' example, picking 3rd to 5th covers 3rd 00:00:00 through 5th 23:59:59.
            Dim date1 As Date = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            Dim date2 As Date = New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

            ' Both dates go into the SQL text as #-delimited date literals. The customer goes in
            ' through the positional ? parameter.
            dataadapter.SelectCommand.CommandText = "select id as 记录号,shijian AS 时间,kehu as 客户名称,xiangmu as 款式名称,danwei as 单位,guige as 规格型号,shuliang as 数量,danjia as 售价,yingshou as 金额,youhui as 优惠 from yingshou where shijian>=#" & date1 & "# and shijian<=#" & date2 & "# and kehu=?"
            dataadapter.SelectCommand.Parameters.AddWithValue("?", ComboBox1.Text)
            dataadapter.Fill(ds, "yingshou")
            DataGrid1.DataSource = ds.Tables("yingshou")

            ' This reuses the same command object, so its Parameters collection still holds the
            ' ComboBox1.Text value. The ? here is therefore bound to the same customer as in the
            ' grid query.
            dataadapter.SelectCommand.CommandText = "select sum([money]) from yingshou where shijian>=#" & date1 & "# and shijian<=#" & date2 & "# and kehu=?"
            ' ExecuteReader needs an open connection. It works here because the connection was
            ' opened before Fill, and Fill leaves an already-open connection open.
            Dim dr1 As OleDbDataReader = dataadapter.SelectCommand.ExecuteReader()
            dr1.Read()
            ' SUM over no matching rows returns NULL, so the total falls back to 0. With comma
            ' grouping, for example, 1234.5 is shown as "1,234.50 元".
            Dim d1 As Decimal = If(IsDBNull(dr1(0)), 0D, CDec(dr1(0)))
            dr1.Close()
            Label5.Text = FormatNumber(d1, 2) & " 元"
            connection.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            Dim b As New zhucebiao
            Dim connection As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            connection.Open()
            Dim command As OleDbCommand = New OleDbCommand
            command.Connection = connection
            Dim dataadapter As OleDbDataAdapter = New OleDbDataAdapter
            dataadapter.SelectCommand = New OleDbCommand
            dataadapter.SelectCommand.Connection = connection
            Dim ds As New DataSet
            Dim date1 As Date = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            Dim date2 As Date = New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
            Dim ss As String = "挂账"
            ' This uses the same day range as Button4 but has no customer condition, so the
            ' command needs no parameter.
            dataadapter.SelectCommand.CommandText = "select id as 记录号,shijian AS 时间,kehu as 客户名称,xiangmu as 项目名称,[money] as 金额 from yingshou where shijian>=#" & date1 & "# and shijian<=#" & date2 & "#"
            dataadapter.Fill(ds, "yingshou")
            DataGrid1.DataSource = ds.Tables("yingshou")

            ' The total covers all customers in the range, matching the rows shown in the grid.
            dataadapter.SelectCommand.CommandText = "select sum([money]) from yingshou where shijian>=#" & date1 & "# and shijian<=#" & date2 & "#"
            Dim dr1 As OleDbDataReader = dataadapter.SelectCommand.ExecuteReader()
            dr1.Read()
            Dim d1 As Decimal = If(IsDBNull(dr1(0)), 0D, CDec(dr1(0)))
            dr1.Close()
            Label5.Text = FormatNumber(d1, 2) & " 元"
            connection.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim Z As New zhucebiao

            If TextBox4.Text = "" Then
                MessageBox.Show("请输入记录号！")
                Exit Sub
            End If
            ' Text such as "12" becomes 12. Non-numeric text makes CInt throw, and the Catch below
            ' shows the exception.
            Dim id As Integer = CInt(TextBox4.Text)
            Dim connection As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            connection.Open()
            Dim strname As String
            strname = Z.name()
            Dim command As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand
            command.Connection = connection
            Dim aaa, ss As String
            aaa = "现金" : ss = "挂账"
            ' When no row has this id, nothing is deleted, yet the completion message below is
            ' still shown.
            command.CommandText = "delete from yingshou where id=" & id & ""
            command.ExecuteNonQuery()
            ' The grid is not reloaded here, so the deleted row stays visible until Button4 or
            ' Button6 is clicked again.
            MessageBox.Show("删除完成!重新点击查询可以查看最新应收款信息")
            connection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Class
