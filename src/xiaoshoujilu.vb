' A customer-lookup form over the dingnaikehu table of an Access database, reached through the Jet
' OLE DB provider at a fixed path. On load, ComboBox1 is filled with the distinct xiaoqu values.
' Button1 shows every row in DataGrid1, Button2 shows the rows for the area picked in ComboBox1,
' and Button3 shows the rows whose xingming equals TextBox1; Button1 and Button2 also write a
' count into Label3. Button5 runs the Button2 query and copies the result into a new Excel
' workbook, while Button4 only opens the xiugai form. Each handler opens, uses and closes its own
' connection, so no database state carries over between clicks.
Option Strict Off
Option Explicit On 
Imports System.Math
Imports System.Data.OleDb
Partial Public Class xiaoshoujilu
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs once when the form loads. DISTINCT with ORDER BY lists each area once, sorted. The
    ''' combo keeps its rows after the connection closes because the DataSet holds the filled table
    ''' in memory.
    ''' </summary>
    Private Sub xiaoshoujilu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim comm As OleDbCommand
        Dim adapter As OleDbDataAdapter
        Dim Connection As OleDbConnection
        Dim dset As DataSet
        Dim jijia As New zhucebiao
        Dim jijia1 As String = jijia.danjia
        ComboBox1.Focus()
        '打开数据库
        Connection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        Connection.Open()
        comm = New OleDbCommand()  '设置命令对象comm的链接
        comm.Connection = Connection
        adapter = New OleDbDataAdapter
        adapter.SelectCommand = New OleDbCommand
        adapter.SelectCommand.Connection = Connection
        '-----------------------------------------------------------------
        '填冲ComboBox
        '-----------------------------------------------------------------
        '查询区域
        adapter.SelectCommand.CommandText = "select DISTINCT xiaoqu from dingnaikehu ORDER BY xiaoqu"
        dset = New DataSet()    '设置数据集对象dset
        adapter.Fill(dset, "dingnaikehu")  '填冲数据集
        ComboBox1.DataSource = dset.Tables("dingnaikehu")
        ' DisplayMember picks the xiaoqu column, so ComboBox1.Text, which Button2 and Button5
        ' read, is the area name itself.
        ComboBox1.DisplayMember = "xiaoqu"
        '关闭数据库指针
        Connection.Close()
        Connection.Dispose()
    End Sub

    ''' <summary>
    ''' Shows all customers plus two totals. The grid query, the count and the sum run one after
    ''' another on one open connection through the same command object; only CommandText changes
    ''' between them.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim connection As OleDbConnection
        Dim aaa As OleDbDataReader
        Dim namenow As String
        Dim bbb As OleDbDataReader
        Dim totalsum As Integer '客户总数
        Dim ds As DataSet '数据集对象

        Dim totalyushu As Integer

        Dim Adapter As OleDbDataAdapter
        '对象初始化
        Dim jijia As New zhucebiao
        '打开数据库
        connection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        connection.Open()

        Adapter = New OleDbDataAdapter()
        Adapter.SelectCommand = New OleDbCommand()
        Adapter.SelectCommand.Connection = connection

        ds = New DataSet()


        Dim gridDataType2 As String
        Dim name As New zhucebiao
        namenow = name.name


        ' These times span the chosen days from 00:00:00 to 23:59:59.
        Dim start As New System.DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim finish As New System.DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Dim strstart As String = start.ToString
        Dim strfinish As String = finish.ToString

        gridDataType2 = "正常"

        ' The Chinese aliases become the DataTable column names and so the grid headers; [money]
        ' is bracketed so it is read as a column name.
        Adapter.SelectCommand.CommandText = "select id as 记录号,xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,zongci as 总次数,yucishu as 剩余次数,shuliang as 单次数量,yushu as 剩余数量,[money] as 金额,yumoney as 剩余金额,yifu as 已付款,weifu as 未付款,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态,qisong as 暂停起送日期 from dingnaikehu"
        Adapter.Fill(ds, "dingnaikehu")
        '将客户信息转换为Datagrid
        DataGrid1.DataSource = ds.Tables("dingnaikehu")
        ' COUNT(xingming) counts rows whose xingming is not null, and DISTINCT acts on the single
        ' result row. So a name stored on two rows counts twice, and Label3 shows the row count.
        Adapter.SelectCommand.CommandText = "select DISTINCT COUNT(xingming) from dingnaikehu "
        aaa = Adapter.SelectCommand.ExecuteReader
        aaa.Read()
        totalsum = CInt(aaa.Item(0))
        '关闭指针
        aaa.Close()
        '计算剩余数量datareader
        Adapter.SelectCommand.CommandText = "select sum(yushu) from dingnaikehu"
        ' The first reader is closed before this one is opened, because an OleDb connection allows
        ' only one open data reader at a time.
        bbb = Adapter.SelectCommand.ExecuteReader
        bbb.Read()
        ' SUM returns NULL when the table has no rows, which is shown as 0. A fractional total
        ' is rounded to even, so 12.5 becomes 12.
        totalyushu = If(IsDBNull(bbb.Item(0)), 0, CInt(bbb.Item(0)))
        '关闭指针
        bbb.Close()

        Label1.Text = "剩余数量：" & totalyushu

        '断开连接，关闭disconnect stream
        connection.Close()

        Label3.Text = "共：" & totalsum & "个客户"
    End Sub

    ''' <summary>
    ''' Lists the customers of the area typed or picked in ComboBox1, trimmed of outer spaces. The
    ''' grid and the count cover the same area, so Label3 matches the rows shown.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim connection As OleDbConnection
        Dim namenow As String
        Dim aaa As OleDbDataReader
        Dim ds As DataSet '数据集对象
        Dim totalsum As Integer '客户总数
        Dim Adapter As OleDbDataAdapter
        Dim jijia As New zhucebiao
        connection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        connection.Open()

        Adapter = New OleDbDataAdapter()
        Adapter.SelectCommand = New OleDbCommand()
        Adapter.SelectCommand.Connection = connection

        ds = New DataSet()

        Dim gridDataType2 As String
        Dim name As New zhucebiao
        namenow = name.name


        Dim start As New System.DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim finish As New System.DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Dim xiaoqu As String = Trim(ComboBox1.Text)

        Dim strstart As String = start.ToString
        Dim strfinish As String = finish.ToString

        gridDataType2 = "正常"

            Adapter.SelectCommand.CommandText = "select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,shuliang as 单次数量,zongci as 总次数,[money] as 金额,yushu as 剩余数量,yucishu as 剩余次数,yumoney as 剩余金额,yifu as 已付款,weifu as 未付款,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态,qisong as 暂停起送日期 from dingnaikehu where xiaoqu=?"
            ' OleDb binds parameters by position to the ? markers; the name "@xiaoqu" is only a
            ' label.
            Adapter.SelectCommand.Parameters.AddWithValue("@xiaoqu", xiaoqu)
            Adapter.Fill(ds, "dingnaikehu")

        '将客户信息转换为Datagrid
        DataGrid1.DataSource = ds.Tables("dingnaikehu")
        ' No parameter is added here: the one bound for the grid query is still in the command's
        ' Parameters collection, so this ? receives the same area value.
        Adapter.SelectCommand.CommandText = "SELECT DISTINCT COUNT(xingming) from dingnaikehu where xiaoqu=?"
        aaa = Adapter.SelectCommand.ExecuteReader
        aaa.Read()
        totalsum = CInt(aaa.Item(0))
        '关闭指针
        aaa.Close()
        '断开连接，关闭disconnect stream
        connection.Close()

        Label3.Text = "共：" & totalsum & "个客户"
    End Sub

    ''' <summary>
    ''' Exact-match lookup on xingming using TextBox1.Text as typed, with no trimming, so a trailing
    ''' space finds nothing. Label3 is not updated and keeps its previous text.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim connection As OleDbConnection
        Dim namenow As String
        Dim ds As DataSet '数据集对象

        Dim Adapter As OleDbDataAdapter
        Dim jijia As New zhucebiao

        connection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        connection.Open()

        Adapter = New OleDbDataAdapter()
        Adapter.SelectCommand = New OleDbCommand()
        Adapter.SelectCommand.Connection = connection

        ds = New DataSet()


        Dim gridDataType2 As String
        Dim name As New zhucebiao
        namenow = name.name


        Dim start As New System.DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim finish As New System.DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Dim xiaoqu As String = Trim(ComboBox1.Text)

        Dim strstart As String = start.ToString
        Dim strfinish As String = finish.ToString

        gridDataType2 = "正常"

        Adapter.SelectCommand.CommandText = "select id as 记录号,xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,shuliang as 每次数量,zongci as 总次数,yucishu as 剩余次数,zaowan as 送奶时间,songnaiyuan as 送奶员,[money] as 金额,yushu as 剩余数量,yumoney as 剩余金额,yifu as 已付款,weifu as 未付款,zhuangtai as 状态,qisong as 暂停起送日期 from dingnaikehu where xingming=?"
        Adapter.SelectCommand.Parameters.AddWithValue("@xingming", TextBox1.Text)
        Adapter.Fill(ds, "dingnaikehu")

        '将客户信息转换为Datagrid
        DataGrid1.DataSource = ds.Tables("dingnaikehu")
        '断开连接，关闭disconnect stream
        connection.Close()

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Opens a new, non-modal xiugai window on each click, and this form stays usable.
        Dim modification As New xiugai
        modification.Show()
    End Sub

    ''' <summary>
    ''' Exports the rows of the chosen area to Excel, running the same query as Button2.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        '打开数据库
        Dim connection As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        connection.Open()

        Dim Adapter As OleDbDataAdapter = New OleDbDataAdapter

        Adapter.SelectCommand = New OleDbCommand
        Adapter.SelectCommand.Connection = connection
        Dim namenow As String
        Dim ds As DataSet = New DataSet
        Dim gridDataType2 As String
        Dim name As New zhucebiao
        namenow = name.name
        Dim start As New System.DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim finish As New System.DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Dim xiaoqu As String = Trim(ComboBox1.Text)

        Dim strstart As String = start.ToString
        Dim strfinish As String = finish.ToString
        gridDataType2 = "正常"
        ' This has the same columns as Button2's query, without id, so 20 columns reach Excel.
        ' Fill runs before the Try, so a database error here is not caught by it.
        Adapter.SelectCommand.CommandText = "select xingming as 姓名,dnsj as 订奶时间,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,jzrq as 截止日期,zhouqi as 送奶周期,shuliang as 单次数量,zongci as 总次数,[money] as 金额,yushu as 剩余数量,yucishu as 剩余次数,yumoney as 剩余金额,yifu as 已付款,weifu as 未付款,zaowan as 送奶时间,songnaiyuan as 送奶员,zhuangtai as 状态,qisong as 暂停起送日期 from dingnaikehu where xiaoqu=?"
        Adapter.SelectCommand.Parameters.AddWithValue("@xiaoqu", xiaoqu)
        Adapter.Fill(ds, "dingnaikehu")


        Try
            Dim dv As New DataView
            dv = ds.Tables("dingnaikehu").DefaultView
            Dim rowCount As Integer = dv.Table.Rows.Count
            Dim colCount As Integer = dv.Table.Columns.Count
            ' VB array bounds are upper indices, so the array is rowCount by colCount; for
            ' example, 3 rows and 20 columns give items(2, 19).
            Dim items(rowCount - 1, colCount - 1) As String
            Dim i, j As Integer


            For i = 0 To rowCount - 1
                For j = 0 To colCount - 1
                    ' A null field stays Nothing in the array, which leaves that Excel cell empty.
                    If dv.Table.Rows(i).Item(j) Is DBNull.Value Then
                        'Do Nothing
                    Else
                        items(i, j) = CType(dv.Table.Rows(i).Item(j), String) '将数据传入数组
                    End If
                Next
            Next
            Dim myapp As New Excel.Application
            myapp.Workbooks.Add(True)      '新建工作簿
            ' The workbook is made visible before any data is written, so the user sees it fill
            ' in.
            myapp.Visible = True
            For j = 0 To colCount - 1     '向Excel中写入列标题
                ' Row 1 holds the column aliases as headers; Excel cells count from 1, hence j +
                ' 1.
                myapp.Cells(1, j + 1) = dv.Table.Columns(j).ColumnName
            Next
            ' The block starts under the header at A2; with 3 rows and 20 columns, Resize gives
            ' A2:T4, which matches the array's shape, so one assignment fills every cell.
            myapp.Range("A2").Resize(rowCount, colCount).Value = items '通过Range对象，将数组一次性写入excel中，显著提高写入速度
        Catch ex As Exception
            ' The message appends the full exception text to the Excel hint, whatever the cause of
            ' the failure.
            MessageBox.Show("数据导出失败!请查看是否已经安装了Excel" & ex.ToString)
        End Try
        ' The connection is closed after the Try, so it is released whether or not the export
        ' succeeded.
        connection.Close()
        connection.Dispose()

    End Sub
  
End Class
