' Records a payment for a customer or area picked in a combo box, then shows every payment saved
' under that name. On load the combo box is filled with customer names from the local Jet
' database. Button1 looks up the name's delivery person, inserts a shoukuan row with the picked
' date and typed amount, and refills the grid. Button2 opens a separate payment-query form.
Imports System.Data.OleDb

Public Class shouru

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        cn.Open()
        Dim cm As New OleDbCommand
        cm.Connection = cn
        Dim dr As OleDbDataReader
        Dim ds As DataSet

        Dim ming, songnaiyuan As String
        ming = Trim(ComboBox1.Text)
        cm.CommandText = "select songnaiyuan from dingnaikehu where xingming=?"
        ' Jet binds each ? by position, so these parameter names are only labels and the order of
        ' the Add calls must match the placeholders.
        cm.Parameters.AddWithValue("@xingming", ming)

        ' The delivery person comes from the first customer row with this name; a payment for a
        ' name or area with no such row, or with no delivery person, is saved without one.
        dr = cm.ExecuteReader
        If dr.Read() AndAlso Not IsDBNull(dr(0)) Then songnaiyuan = dr(0)
        dr.Close()
        Dim beizhu As String
        beizhu = ""
        ' Clearing lets the same command run the insert; otherwise the xingming value would bind
        ' to the first placeholder and shift every value.
        cm.Parameters.Clear()
        cm.CommandText = "insert into shoukuan(shijian,xiaoqu,[money],songnaiyuan,beizhu)" & _
        "values(?,?,?,?,?)"
        cm.Parameters.Add("@shijian", OleDbType.Date).Value = DateTimePicker1.Value
        cm.Parameters.AddWithValue("@xiaoqu", ming)
        ' The amount is bound as the raw textbox string, leaving conversion to the provider.
        cm.Parameters.AddWithValue("@money", TextBox1.Text)
        cm.Parameters.AddWithValue("@songnaiyuan", songnaiyuan)
        cm.Parameters.AddWithValue("@beizhu", beizhu)
        cm.ExecuteNonQuery()
        TextBox1.Text = ""
        Dim myadapter As New OleDbDataAdapter
        myadapter.SelectCommand = New OleDbCommand
        myadapter.SelectCommand.Connection = cn
        ' The aliases become the grid's column headers.
        myadapter.SelectCommand.CommandText = "select shijian as 时间,xiaoqu as 客户或片区,[money] as 金额,songnaiyuan as 送奶员 from shoukuan where xiaoqu=?"
        myadapter.SelectCommand.Parameters.AddWithValue("@xiaoqu", ming)
        ds = New DataSet
        myadapter.Fill(ds, "shoukuan")

        DataGridView1.DataSource = ds.Tables("shoukuan")
        cn.Close()
    End Sub

    Private Sub shouru_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim zhuce As New 至赢奶站配送管理系统.zhucebiao
        Dim a As String
        a = zhuce.danjia

        ComboBox1.Focus()
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        cn.Open()
        Dim cm As New OleDbCommand
        cm.Connection = cn

        Dim weidayin As String

        Dim yidayin As String
        weidayin = "未打印"
        yidayin = "已打印"


        Dim myadapter As New OleDbDataAdapter
        myadapter.SelectCommand = New OleDbCommand
        myadapter.SelectCommand.Connection = cn
        ' DISTINCT lists a name with several rows only once.
        myadapter.SelectCommand.CommandText = "select DISTINCT xingming from dingnaikehu ORDER BY xingming"
        Dim ds As New DataSet
        myadapter.Fill(ds, "dingnaikehu")
        Me.ComboBox1.DataSource = ds.Tables("dingnaikehu")
        ' Button1 reads ComboBox1.Text, so a typed name not in this list is still saved.
        Me.ComboBox1.DisplayMember = "xingming"
        cn.Close()
        cn.Dispose()


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim chaxun As New 至赢奶站配送管理系统.shoukuanchaxun
        chaxun.Show()
    End Sub
End Class
