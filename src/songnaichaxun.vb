''' <summary>
''' Lists delivery records from the songnai table of an Access database within a chosen date range,
''' and totals their shuliang column. Loading the form fills three combo boxes with the distinct
''' songnaiyuan, xingming and xiangmu values. Button1 lists every record in the range. Button2,
''' Button3 and Button4 each add one equality filter taken from ComboBox1, ComboBox2 or ComboBox3,
''' show the rows in DataGridView1 and put the total in Label5. Button5 and Button6 rerun the
''' ComboBox1 and ComboBox2 queries without a total and copy the rows into a new Excel workbook.
''' Every query keeps only rows whose beizhu equals one fixed string, and each handler opens a
''' connection of its own.
''' </summary>
Public Class songnaichaxun

    ''' <summary>
    ''' Runs three DISTINCT queries through one adapter, changing only its CommandText between
    ''' fills. Each result goes into a separate DataSet, so each combo box binds to a table of its
    ''' own, and the ORDER BY decides which value appears first in each box.
    ''' </summary>
    Private Sub songnaichaxun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim da As OleDb.OleDbDataAdapter
        Dim cn As OleDb.OleDbConnection
        Dim ds As DataSet
        Dim xq As DataSet
        Dim kh As DataSet
        Dim name As zhucebiao = New zhucebiao
        '打开一个Access数据库，得到一个数据集
        cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")

        ' The connection is opened once by hand so that all three Fill calls run on it. Fill
        ' leaves an already open connection open, which is why the explicit Close after the third
        ' fill is needed.
        cn.Open()
        da = New OleDb.OleDbDataAdapter
        da.SelectCommand = New OleDb.OleDbCommand
        da.SelectCommand.Connection = cn
        da.SelectCommand.CommandText = "select DISTINCT songnaiyuan from songnai ORDER BY songnaiyuan"
        ds = New DataSet
        '将记录添加到数据集
        da.Fill(ds, "songnai")
        ' DisplayMember names the single selected column, so the text the buttons later read
        ' through ComboBox1.Text is the songnaiyuan value itself.
        ComboBox1.DataSource = ds.Tables("songnai")
        ComboBox1.DisplayMember = "songnaiyuan"

        da.SelectCommand.CommandText = "select DISTINCT xingming from songnai ORDER BY xingming"
        kh = New DataSet
        '将记录添加到数据集
        da.Fill(kh, "songnai")
        ComboBox2.DataSource = kh.Tables("songnai")
        ComboBox2.DisplayMember = "xingming"

        da.SelectCommand.CommandText = "select DISTINCT xiangmu from songnai ORDER BY xiangmu"
        xq = New DataSet
        '将记录添加到数据集
        da.Fill(xq, "songnai")
        ComboBox3.DataSource = xq.Tables("songnai")
        ComboBox3.DisplayMember = "xiangmu"
        cn.Close()

    End Sub

    ''' <summary>
    ''' Lists the records in the date range for the courier chosen in ComboBox1, then totals their
    ''' shuliang. The list and the total are filtered with the same three parameters, so the grid
    ''' and Label5 cover rows chosen the same way.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only the date part of each picker is used; pickers on the 3rd and the 5th give 00:00:00
        ' on the 3rd through 23:59:59 on the 5th. The time shown on the pickers has no effect.
        Dim ks As DateTime = New DateTime(Me.DateTimePicker1.Value.Year, Me.DateTimePicker1.Value.Month, Me.DateTimePicker1.Value.Day, 0, 0, 0)
        Dim js As DateTime = New DateTime(Me.DateTimePicker2.Value.Year, Me.DateTimePicker2.Value.Month, Me.DateTimePicker2.Value.Day, 23, 59, 59)
        Try
            Dim name As zhucebiao = New zhucebiao
            '如果不是时间参照客户查询，就是所有出奶人员的全部已送奶记录
            Dim beizhu As String
            Dim sqlcom As OleDb.OleDbCommand
            Dim DataAdapter As OleDb.OleDbDataAdapter
            Dim cn As OleDb.OleDbConnection
            Dim ry As String
            Dim xm As String
            Dim dqname As String
            Dim dr As OleDb.OleDbDataReader
            Dim sl As String
            Dim hm As String

            '创建我的数据集，与数据源交互使用
            Dim ds As DataSet
            dqname = name.name
            '创建一个Access项目，我的数据集和项目一起使用
            cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            '打开数据库链接
            cn.Open()

            '创建一个命令，用来获取数据
            sqlcom = New OleDb.OleDbCommand
            sqlcom.Connection = cn

            ' Trim drops spaces around the typed or selected text before it is compared. An empty
            ' box gives an empty string, which matches only rows whose field is an empty string,
            ' not rows where it is NULL.
            hm = Trim(Me.ComboBox1.Text)
            ry = Trim(Me.ComboBox2.Text)
            xm = Trim(Me.ComboBox3.Text)

            '创建数据集，并选择表进行操作
            DataAdapter = New OleDb.OleDbDataAdapter
            DataAdapter.SelectCommand = New OleDb.OleDbCommand
            DataAdapter.SelectCommand.Connection = cn
            beizhu = "已送"


            ' OleDb binds ? placeholders by position, not by name, so the Add calls below must
            ' follow the placeholders in order: start bound, end bound, then the courier. The
            ' beizhu value is written into the SQL text instead, as the fixed string assigned just
            ' above.
            DataAdapter.SelectCommand.CommandText = "select shijian as 时间,xingming as 姓名,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,shuliang as 数量,songnaiyuan as 送奶员 from songnai where shijian>=? and shijian<=? and songnaiyuan=? and beizhu='" + beizhu + "'" '根据选择的时间操作 
            ' OleDbType.Date carries the time of day as well as the date, so the 23:59:59 end
            ' bound still takes in records stamped late on the end day.
            DataAdapter.SelectCommand.Parameters.Add("ks", OleDb.OleDbType.Date).Value = ks
            DataAdapter.SelectCommand.Parameters.Add("js", OleDb.OleDbType.Date).Value = js
            DataAdapter.SelectCommand.Parameters.Add("hm", OleDb.OleDbType.VarWChar).Value = hm
            ds = New DataSet
            '将记录添加到数据集
            DataAdapter.Fill(ds, "songnai")

            '显示数据集的方法
            Me.DataGridView1.DataSource = ds.Tables("songnai")
            '求和过程
            DataAdapter.SelectCommand.CommandText = "select sum(shuliang) from songnai where shijian>=? and shijian<=? and songnaiyuan=? and beizhu='" + beizhu + "'" '根据选择的时间操作 

            ' The sum query reuses the same command object, so the three parameters added for the
            ' list query are still attached and bind to the new placeholders in the same order. A
            ' change to one WHERE clause must be made to the other too. ExecuteReader needs an
            ' open connection; it still is open, because Fill did not close a connection opened
            ' before it ran.
            dr = DataAdapter.SelectCommand.ExecuteReader()
            dr.Read()
            ' SUM over no matching rows returns one row holding NULL, so Read still succeeds and
            ' the IsDBNull test turns that NULL into 0. For example, matching rows with shuliang
            ' 2, 3 and 5 give 10, which sl holds as the text shown in Label5.
            sl = If(IsDBNull(dr(0)), 0, dr(0))
            dr.Close()

            '显示选择日期时间的数量
            cn.Close()
            Label5.Text = sl
        Catch ex As Exception
            ' Any exception, from opening the database to reading the total, is shown with its
            ' full text. Controls assigned before the failure keep their new values, and the rest
            ' keep their old ones.
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Follows Button2 step by step but with no courier, customer or product filter. Every record
    ''' in the date range with the fixed beizhu is listed and totalled, whatever the combo boxes
    ''' hold.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Whole-day bounds as in the other handlers. If the start date is later than the end date,
        ' no row can match, so the grid is empty and the total is 0.
        Dim ks As DateTime = New DateTime(Me.DateTimePicker1.Value.Year, Me.DateTimePicker1.Value.Month, Me.DateTimePicker1.Value.Day, 0, 0, 0)
        Dim js As DateTime = New DateTime(Me.DateTimePicker2.Value.Year, Me.DateTimePicker2.Value.Month, Me.DateTimePicker2.Value.Day, 23, 59, 59)
        Try
            Dim name As zhucebiao = New zhucebiao
            '如果不是时间参照客户查询，就是所有出奶人员的全部已送奶记录
            Dim beizhu As String
            Dim sqlcom As OleDb.OleDbCommand
            Dim DataAdapter As OleDb.OleDbDataAdapter
            Dim cn As OleDb.OleDbConnection
            Dim hm As String
            Dim dqname As String
            Dim dr As OleDb.OleDbDataReader
            Dim sl As String
            Dim xiangmu As String

            Dim ds As DataSet
            '创建我的数据集，与数据源交互使用

            '##用户名称##
            dqname = name.name

            '创建一个Access项目，我的数据集和项目一起使用
            cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            '打开数据库链接
            cn.Open()

            '创建一个命令，用来获取数据
            sqlcom = New OleDb.OleDbCommand
            sqlcom.Connection = cn

            xiangmu = Trim(Me.ComboBox3.Text)
            hm = Trim(Me.ComboBox1.Text)
            '查询语句

            beizhu = "已送"
            '创建数据集，并选择表进行操作
            DataAdapter = New OleDb.OleDbDataAdapter
            DataAdapter.SelectCommand = New OleDb.OleDbCommand
            DataAdapter.SelectCommand.Connection = cn

            ' There are only two placeholders here, matching the two Add calls that follow. A new
            ' filter needs its parameter added at the matching position, for this query and for
            ' the sum query alike.
            DataAdapter.SelectCommand.CommandText = "select shijian as 时间,xingming as 姓名,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,shuliang as 数量,songnaiyuan as 送奶员 from songnai where shijian>=? and shijian<=? and beizhu='" + beizhu + "'" '根据选择的时间操作 
            DataAdapter.SelectCommand.Parameters.Add("ks", OleDb.OleDbType.Date).Value = ks
            DataAdapter.SelectCommand.Parameters.Add("js", OleDb.OleDbType.Date).Value = js
            ds = New DataSet

            '将记录添加到数据集
            DataAdapter.Fill(ds, "songnai")

            '显示数据集的方法
            Me.DataGridView1.DataSource = ds.Tables("songnai")
            '求和过程
            DataAdapter.SelectCommand.CommandText = "select sum(shuliang) from songnai where shijian>=? and shijian<=? and beizhu='" + beizhu + "'" '根据选择的时间操作 

            ' The sum runs over the same two date parameters. An empty range yields NULL from SUM,
            ' which the next lines turn into 0.
            dr = DataAdapter.SelectCommand.ExecuteReader()
            dr.Read()
            sl = If(IsDBNull(dr(0)), 0, dr(0))
            dr.Close()

            cn.Close()
            Label5.Text = sl
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same as Button2 except that the filter is the xingming chosen in ComboBox2, bound as the
    ''' third parameter from ry.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ks As DateTime = New DateTime(Me.DateTimePicker1.Value.Year, Me.DateTimePicker1.Value.Month, Me.DateTimePicker1.Value.Day, 0, 0, 0)
        Dim js As DateTime = New DateTime(Me.DateTimePicker2.Value.Year, Me.DateTimePicker2.Value.Month, Me.DateTimePicker2.Value.Day, 23, 59, 59)
        Try
            Dim name As zhucebiao = New zhucebiao
            '如果不是时间参照客户查询，就是所有出奶人员的全部已送奶记录
            Dim beizhu As String
            Dim sqlcom As OleDb.OleDbCommand
            Dim DataAdapter As OleDb.OleDbDataAdapter
            Dim cn As OleDb.OleDbConnection
            Dim ry As String
            Dim xm As String
            Dim dqname As String
            Dim dr As OleDb.OleDbDataReader
            Dim sl As String
            Dim hm As String

            '创建我的数据集，与数据源交互使用
            Dim ds As DataSet
            dqname = name.name
            '创建一个Access项目，我的数据集和项目一起使用
            cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            '打开数据库链接
            cn.Open()

            '创建一个命令，用来获取数据
            sqlcom = New OleDb.OleDbCommand
            sqlcom.Connection = cn

            hm = Trim(Me.ComboBox1.Text)
            ry = Trim(Me.ComboBox2.Text)
            xm = Trim(Me.ComboBox3.Text)

            '创建数据集，并选择表进行操作
            DataAdapter = New OleDb.OleDbDataAdapter
            DataAdapter.SelectCommand = New OleDb.OleDbCommand
            beizhu = "已送"

            DataAdapter.SelectCommand.Connection = cn
            ' Placeholder order is start, end, xingming, matching the Add calls for ks, js and ry
            ' below. The sum query further down keeps that order so it can reuse these parameters
            ' unchanged.
            DataAdapter.SelectCommand.CommandText = "select shijian as 时间,xingming as 姓名,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,shuliang as 数量,songnaiyuan as 送奶员 from songnai where shijian>=? and shijian<=? and xingming=? and beizhu='" + beizhu + "'" '根据选择的时间操作 
            DataAdapter.SelectCommand.Parameters.Add("ks", OleDb.OleDbType.Date).Value = ks
            DataAdapter.SelectCommand.Parameters.Add("js", OleDb.OleDbType.Date).Value = js
            DataAdapter.SelectCommand.Parameters.Add("ry", OleDb.OleDbType.VarWChar).Value = ry
            ds = New DataSet
            '将记录添加到数据集
            DataAdapter.Fill(ds, "songnai")

            '显示数据集的方法
            Me.DataGridView1.DataSource = ds.Tables("songnai")
            '求和过程
            DataAdapter.SelectCommand.CommandText = "select sum(shuliang) from songnai where shijian>=? and shijian<=? and xingming=? and beizhu='" + beizhu + "'" '根据选择的时间操作 

            dr = DataAdapter.SelectCommand.ExecuteReader()
            dr.Read()
            sl = If(IsDBNull(dr(0)), 0, dr(0))
            dr.Close()

            '显示选择日期时间的数量
            cn.Close()
            Label5.Text = sl
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same as Button2 except that the filter is the xiangmu chosen in ComboBox3, bound from xm.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ks As DateTime = New DateTime(Me.DateTimePicker1.Value.Year, Me.DateTimePicker1.Value.Month, Me.DateTimePicker1.Value.Day, 0, 0, 0)
        Dim js As DateTime = New DateTime(Me.DateTimePicker2.Value.Year, Me.DateTimePicker2.Value.Month, Me.DateTimePicker2.Value.Day, 23, 59, 59)
        Try
            Dim name As zhucebiao = New zhucebiao
            '如果不是时间参照客户查询，就是所有出奶人员的全部已送奶记录
            Dim beizhu As String
            Dim sqlcom As OleDb.OleDbCommand
            Dim DataAdapter As OleDb.OleDbDataAdapter
            Dim cn As OleDb.OleDbConnection
            Dim ry As String
            Dim dqname As String
            Dim dr As OleDb.OleDbDataReader
            Dim sl As String
            Dim xm As String
            Dim hm As String

            '创建我的数据集，与数据源交互使用
            Dim ds As DataSet
            dqname = name.name
            '创建一个Access项目，我的数据集和项目一起使用
            cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            '打开数据库链接
            cn.Open()

            '创建一个命令，用来获取数据
            sqlcom = New OleDb.OleDbCommand
            sqlcom.Connection = cn

            hm = Trim(Me.ComboBox1.Text)
            ry = Trim(Me.ComboBox2.Text)
            xm = Trim(Me.ComboBox3.Text)

            '创建数据集，并选择表进行操作
            DataAdapter = New OleDb.OleDbDataAdapter
            DataAdapter.SelectCommand = New OleDb.OleDbCommand
            DataAdapter.SelectCommand.Connection = cn
            beizhu = "已送"

            ' The third placeholder is xiangmu, bound from xm. Both this query and the sum query
            ' below rely on that order.
            DataAdapter.SelectCommand.CommandText = "select shijian as 时间,xingming as 姓名,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,shuliang as 数量,songnaiyuan as 送奶员 from songnai where shijian>=? and shijian<=? and xiangmu=? and beizhu='" + beizhu + "'" '根据选择的时间操作 
            DataAdapter.SelectCommand.Parameters.Add("ks", OleDb.OleDbType.Date).Value = ks
            DataAdapter.SelectCommand.Parameters.Add("js", OleDb.OleDbType.Date).Value = js
            DataAdapter.SelectCommand.Parameters.Add("xm", OleDb.OleDbType.VarWChar).Value = xm
            ds = New DataSet
            '将记录添加到数据集
            DataAdapter.Fill(ds, "songnai")

            '显示数据集的方法
            Me.DataGridView1.DataSource = ds.Tables("songnai")
            '求和过程
            DataAdapter.SelectCommand.CommandText = "select sum(shuliang) from songnai where shijian>=? and shijian<=? and xiangmu=? and beizhu='" + beizhu + "'" '根据选择的时间操作 

            dr = DataAdapter.SelectCommand.ExecuteReader()
            dr.Read()
            ' A product with no matching rows in the range still yields one NULL row, so Label5
            ' shows 0 rather than keeping the previous total.
            sl = If(IsDBNull(dr(0)), 0, dr(0))
            dr.Close()

            cn.Close()
            Label5.Text = sl
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Exports to Excel the same rows Button2 lists: those for the courier in ComboBox1 within the
    ''' date range, with no total. The query and Fill run before the Try, so the Try catches only
    ''' exceptions from the Excel steps, and those are reported with a hint to check that Excel is
    ''' installed.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim beizhu As String
        Dim sqlcom As OleDb.OleDbCommand
        Dim DataAdapter As OleDb.OleDbDataAdapter
        Dim cn As OleDb.OleDbConnection
        Dim ry As String
        Dim hm As String
        Dim xm As String
        Dim ks As DateTime = New DateTime(Me.DateTimePicker1.Value.Year, Me.DateTimePicker1.Value.Month, Me.DateTimePicker1.Value.Day, 0, 0, 0)
        Dim js As DateTime = New DateTime(Me.DateTimePicker2.Value.Year, Me.DateTimePicker2.Value.Month, Me.DateTimePicker2.Value.Day, 23, 59, 59)

        Dim DataSet1 As DataSet
        Dim name As zhucebiao = New zhucebiao

        'excel------------------
        Dim DV As DataView
        Dim ObjExcel As Excel.Application
        Dim Arr(,) As String
        Dim NumCol As Integer
        Dim y As Integer
        Dim x As Integer
        Dim NumRow As Integer
        Dim dqname As String
        '---------------------------
        '创建一个Access项目，我的数据集和项目一起使用
        cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        '打开数据库链接
        cn.Open()

        '创建一个命令，用来获取数据
        sqlcom = New OleDb.OleDbCommand
        sqlcom.Connection = cn


        '##用户名称##
        dqname = name.name
        ry = Trim(Me.ComboBox2.Text)
        hm = Trim(Me.ComboBox1.Text)
        xm = Trim(Me.ComboBox3.Text)

        '创建数据集，并选择表进行操作
        DataAdapter = New OleDb.OleDbDataAdapter
        DataAdapter.SelectCommand = New OleDb.OleDbCommand
        DataAdapter.SelectCommand.Connection = cn
        beizhu = "已送"

        ' Same WHERE clause and parameter order as Button2. The column aliases become the Excel
        ' header row, because the export reads the column names of the filled table.
        DataAdapter.SelectCommand.CommandText = "select shijian as 时间,xingming as 姓名,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,shuliang as 数量,songnaiyuan as 送奶员 from songnai where shijian>=? and shijian<=? and songnaiyuan=? and beizhu='" + beizhu + "'" '根据选择的时间操作 
        DataAdapter.SelectCommand.Parameters.Add("ks", OleDb.OleDbType.Date).Value = ks
        DataAdapter.SelectCommand.Parameters.Add("js", OleDb.OleDbType.Date).Value = js
        DataAdapter.SelectCommand.Parameters.Add("hm", OleDb.OleDbType.VarWChar).Value = hm
        DataSet1 = New DataSet
        '将记录添加到数据集
        DataAdapter.Fill(DataSet1, "songnai")

        '导出excel方法

        Try
            '得到数据表格
            DV = New DataView
            ' Rows are read through DV.Table, the filled table itself, so they come out in the
            ' order Fill stored them. The query has no ORDER BY, so that order is the one the
            ' database returns.
            DV = DataSet1.Tables("songnai").DefaultView
            NumRow = DV.Table.Rows.Count
            NumCol = DV.Table.Columns.Count
            ' Arr is sized to the result, with indices 0 to NumRow - 1 and 0 to NumCol - 1. With 4
            ' rows and the 8 selected columns, it is 4 by 8. With no rows the first upper bound
            ' becomes -1, which VB accepts as an empty dimension.
            ReDim Arr(NumRow - 1, NumCol - 1)
            ' Excel is started before any data is copied. If it cannot be created, the loops never
            ' run and the Catch shows its message.
            ObjExcel = New Excel.ApplicationClass
            For y = 0 To NumRow - 1
                For x = 0 To NumCol - 1
                    ' NULL fields are skipped and their array slot is left as Nothing, so CStr is
                    ' never applied to DBNull and the matching Excel cell gets no text.
                    If DV.Table.Rows(y)(x) Is DBNull.Value Then Continue For
                    Arr(y, x) = CStr(DV.Table.Rows(y)(x))
                Next x
            Next y
            ' The new workbook becomes the active one, so the Cells and Range calls below, which
            ' name no sheet, write to its active sheet.
            ObjExcel.Application.Workbooks.Add(True)
            ObjExcel.Visible = True
            For x = 0 To NumCol - 1
                ' Excel cells are 1-based, so zero-based column x maps to column x + 1 of header
                ' row 1; the data therefore starts on row 2.
                ObjExcel.Cells(1, x + 1) = DV.Table.Columns.Item(x).ColumnName
            Next x
            ' The whole array goes to Excel in one assignment. A2 resized to NumRow by NumCol, for
            ' example 4 rows by 8 columns, covers A2:H5, one call instead of one per cell.
            ObjExcel.Range("A2").Resize(NumRow, NumCol).Value = Arr

        Catch ex As Exception
            MessageBox.Show("数据导出失败!请查看是否已经安装了Excel" & ex.ToString)
        End Try

        ' The connection is closed here whether or not the export failed, since the Try covers
        ' only the Excel part. Excel stays open and visible.
        cn.Close()
        cn.Dispose()

    End Sub

    ''' <summary>
    ''' Exports to Excel the rows Button3 lists: those for the xingming in ComboBox2 within the date
    ''' range. Apart from that filter and its parameter, it follows Button5 step by step.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim beizhu As String
        Dim sqlcom As OleDb.OleDbCommand
        Dim DataAdapter As OleDb.OleDbDataAdapter
        Dim cn As OleDb.OleDbConnection
        Dim ry As String
        Dim hm As String
        Dim xm As String

        Dim ks As DateTime = New DateTime(Me.DateTimePicker1.Value.Year, Me.DateTimePicker1.Value.Month, Me.DateTimePicker1.Value.Day, 0, 0, 0)
        Dim js As DateTime = New DateTime(Me.DateTimePicker2.Value.Year, Me.DateTimePicker2.Value.Month, Me.DateTimePicker2.Value.Day, 23, 59, 59)
        Dim DataSet1 As DataSet
        Dim name As zhucebiao = New zhucebiao

        'excel------------------
        Dim DV As DataView
        Dim ObjExcel As Excel.Application
        Dim Arr(,) As String
        Dim NumCol As Integer
        Dim y As Integer
        Dim x As Integer
        Dim NumRow As Integer
        Dim dqname As String
        '---------------------------
        '创建一个Access项目，我的数据集和项目一起使用
        cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        '打开数据库链接
        cn.Open()

        '创建一个命令，用来获取数据
        sqlcom = New OleDb.OleDbCommand
        sqlcom.Connection = cn


        '##用户名称##
        dqname = name.name
        ry = Trim(Me.ComboBox2.Text)
        hm = Trim(Me.ComboBox1.Text)
        xm = Trim(Me.ComboBox3.Text)

        '创建数据集，并选择表进行操作
        DataAdapter = New OleDb.OleDbDataAdapter
        DataAdapter.SelectCommand = New OleDb.OleDbCommand
        beizhu = "已送"

        DataAdapter.SelectCommand.Connection = cn
        ' Placeholders are start, end and xingming, bound in that order from ks, js and ry by the
        ' Add calls below.
        DataAdapter.SelectCommand.CommandText = "select shijian as 时间,xingming as 姓名,xiaoqu as 住址区域,dizhi as 详细地址,dianhua as 电话,xiangmu as 奶品,shuliang as 数量,songnaiyuan as 送奶员 from songnai where shijian>=? and shijian<=? and xingming=? and beizhu='" + beizhu + "'" '根据选择的时间操作 
        DataAdapter.SelectCommand.Parameters.Add("ks", OleDb.OleDbType.Date).Value = ks
        DataAdapter.SelectCommand.Parameters.Add("js", OleDb.OleDbType.Date).Value = js
        DataAdapter.SelectCommand.Parameters.Add("ry", OleDb.OleDbType.VarWChar).Value = ry
        DataSet1 = New DataSet
        '将记录添加到数据集
        DataAdapter.Fill(DataSet1, "songnai")


        '导出excel方法

        Try
            '得到数据表格
            DV = New DataView
            DV = DataSet1.Tables("songnai").DefaultView
            NumRow = DV.Table.Rows.Count
            NumCol = DV.Table.Columns.Count
            ReDim Arr(NumRow - 1, NumCol - 1)
            ObjExcel = New Excel.ApplicationClass
            For y = 0 To NumRow - 1
                For x = 0 To NumCol - 1
                    ' NULL fields are skipped as in Button5, since CStr cannot convert DBNull.
                    ' Their cells get no text.
                    If DV.Table.Rows(y)(x) Is DBNull.Value Then Continue For
                    Arr(y, x) = CStr(DV.Table.Rows(y)(x))
                Next x
            Next y
            ObjExcel.Application.Workbooks.Add(True)
            ObjExcel.Visible = True
            For x = 0 To NumCol - 1
                ObjExcel.Cells(1, x + 1) = DV.Table.Columns.Item(x).ColumnName
            Next x
            ' Writes the body below the header in one block. NumRow by NumCol sets the block size,
            ' so header and body line up column for column.
            ObjExcel.Range("A2").Resize(NumRow, NumCol).Value = Arr

        Catch ex As Exception
            MessageBox.Show("数据导出失败!请查看是否已经安装了Excel" & ex.ToString)
        End Try

        ' Closes and disposes the connection after the Excel steps, whichever way the Try ended.
        cn.Close()
        cn.Dispose()

    End Sub
End Class
