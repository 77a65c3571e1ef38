' Shows ledger rows from jilu for a picked date range in a grid and totals amounts from three
' tables over that range; another button opens a yingshoukuan form. Button2_Click opens one Jet
' connection and binds the two date parameters once. It fills the grid, then reuses the same
' command with new SQL for each sum, and closes the connection before writing the label.
Imports System.Data.OleDb

Public Class leibieshezhi

    Inherits System.Windows.Forms.Form
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim con As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim dr1 As OleDbDataReader
        Dim dr2 As OleDbDataReader
        Dim s1 As String
        Dim k As Decimal
        Dim g As Decimal
        Dim sj1 As Date                          '开始时间
        Dim sj2 As Date
        Dim s2 As String
        Dim x As New zhucebiao
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        con.Open()
        da = New OleDbDataAdapter
        da.SelectCommand = New OleDbCommand
        da.SelectCommand.Connection = con
        ds = New DataSet
        Dim s3 As String
        Dim zhuce As New zhucebiao
        Dim names As String
        names = zhuce.name()
        Dim z As Decimal
        Dim ex As Exception
        ' The range covers whole days: it starts at midnight of the first picked date and ends
        ' at 23:59:59 of the last.
        sj1 = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        sj2 = New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
        s1 = sj1.ToString
        s2 = sj2.ToString
        s3 = "正常"
        ' Jet OleDb parameters are positional, so the two ? placeholders take sj1 then sj2 in the
        ' order added, whatever their @ names.
        da.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 奶品,kehu as 客户,leibie as 收费项目,mon as 金额,shuliang as 数量 from jilu where shijian>=? and shijian<=?"
        da.SelectCommand.Parameters.Add("@sj1", OleDbType.Date).Value = sj1
        da.SelectCommand.Parameters.Add("@sj2", OleDbType.Date).Value = sj2
        da.Fill(ds, "jilu")
        DataGrid1.DataSource = ds.Tables("jilu")
        ' The following queries keep the same two parameters, so each must keep exactly two ?
        ' placeholders in start-then-end order.
        da.SelectCommand.CommandText = "select sum(mon) from jilu where shijian>=? and shijian<=?"
        dr1 = da.SelectCommand.ExecuteReader
        dr1.Read()
        ' SUM gives DBNull when no rows match, so the total becomes 0 instead of failing the cast.
        If IsDBNull(dr1.Item(0)) Then k = 0 Else k = dr1.Item(0) '读取金额
        ' FormatNumber returns text rounded to two places, which is converted back to Decimal
        ' here.
        k = FormatNumber(k, 2)                '显示保留两位小数
        dr1.Close()
        da.SelectCommand.CommandText = "select sum(weifu) from dingnaikehu where lrsj>=? and lrsj<=?"
        dr2 = da.SelectCommand.ExecuteReader
        dr2.Read()
        If IsDBNull(dr2.Item(0)) Then g = 0 Else g = dr2.Item(0) '读取金额
        dr2.Close()
        ' This sum has no DBNull check, so an empty range or any query error lands in Catch and
        ' shows 0.
        Try
            da.SelectCommand.CommandText = "select sum(mon) from shouru where shijian>=? and shijian<=?"
            dr1 = da.SelectCommand.ExecuteReader
            dr1.Read()
            z = dr1.Item(0)                           '读取金额
            z = FormatNumber(z, 2)                '显示保留两位小数
            dr1.Close()
        Catch ex
            z = 0
        End Try

        ' The filled DataSet stays bound to the grid after the connection closes.
        con.Close()
        Label1.Text = "累计金额：" & Math.Round(k, 2) & "客户欠款：" & Math.Round(g, 2) & "订奶调整收入：" & Math.Round(z, 2)
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Enter moves focus to Button2, the query button.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button2.Focus()


        End If
    End Sub

    Private Sub leibieshezhi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Each click opens another yingshoukuan window without closing earlier ones.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim lqk As New yingshoukuan
        lqk.Show()

    End Sub
End Class
