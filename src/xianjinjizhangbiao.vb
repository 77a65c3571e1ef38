' Lists records from the huishou table of a Jet database that fall between the two picked days,
' showing them in DataGrid1. Load fills ComboBox3 with distinct songnaiyuan values from the
' songnai table and ComboBox2 with distinct guige values from huishou. Button1 lists every record
' in the range. Button2, Button3 and Button4 each add one equality filter, taken from ComboBox1,
' ComboBox2 or ComboBox3. Each of those three then reruns the same filter as a SUM over shuliang
' and shows the total in Label6. Each handler opens and closes its own connection to the same
' database file.
Imports System.Data.OleDb
Public Class xianjinjizhangbiao

    '查询全部
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The start bound is 00:00:00, so a record stamped exactly at midnight on the start day is
        ' returned.
        Dim d1Mindat As New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        ' The end bound is the last second of the end day, so the range covers whole days
        ' inclusively: picking the same day in both pickers returns that day's records from
        ' 00:00:00 to 23:59:59.
        Dim d2Maxdat As New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Try
            Dim mydata As New zhucebiao()
            Dim mingzi As String
            mingzi = mydata.name
            ' The database path is written out again in every handler and in Load, so moving the
            ' file means changing all five copies.
            Dim Conn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            Conn.Open()
            Dim Cmd As New OleDbCommand
            Cmd.Connection = Conn
            Dim name As String
            name = Trim(ComboBox3.Text)
            Dim dropmc As String
            dropmc = Trim(ComboBox1.Text)
            Dim myAccess As OleDbDataAdapter = New OleDbDataAdapter
            myAccess.SelectCommand = New OleDbCommand
            myAccess.SelectCommand.Connection = Conn

            Dim myDataSet As New DataSet

            ' The #...# delimiters make Jet read the concatenated Date text as a date literal, and
            ' the AS aliases become the grid's column headers.
            myAccess.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 类别,guige as 型号名称,shuliang as 数量,songnaiyuan as 送奶员,beizhu as 备注 from huishou where shijian>=#" & d1Mindat & "# and shijian<=#" & d2Maxdat & "#"
            myAccess.Fill(myDataSet, "huishou")
            ' Label6 is not touched here, so it keeps the total from any earlier filtered query.
            DataGrid1.DataSource = myDataSet.Tables("huishou")

            Conn.Close()


        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown to the user.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    '查询产品
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim d1Mindat As New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim d2Maxdat As New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Try
            Dim mydata As New zhucebiao()
            Dim mingzi As String
            mingzi = mydata.name
            Dim Conn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            Conn.Open()
            Dim Cmd As New OleDbCommand
            Cmd.Connection = Conn
            Dim name As String
            name = Trim(ComboBox3.Text)
            Dim dropmc As String
            ' Trim drops surrounding spaces, so the comparison uses only the visible combo text;
            ' Load puts no data into ComboBox1.
            dropmc = Trim(ComboBox1.Text)
            Dim myAccess As OleDbDataAdapter = New OleDbDataAdapter
            myAccess.SelectCommand = New OleDbCommand
            myAccess.SelectCommand.Connection = Conn

            Dim myDataSet As New DataSet

            ' OleDb binds ? placeholders by position, not by name, so the single parameter added
            ' below fills the xiangmu comparison.
            myAccess.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 类别,guige as 型号名称,shuliang as 数量,songnaiyuan as 送奶员,beizhu as 备注 from huishou where shijian>=#" & d1Mindat & "# and shijian<=#" & d2Maxdat & "# and xiangmu=?"
            myAccess.SelectCommand.Parameters.AddWithValue("?", dropmc)
            myAccess.Fill(myDataSet, "huishou")
            DataGrid1.DataSource = myDataSet.Tables("huishou")
            '统计
            myAccess.SelectCommand.CommandText = "select sum(shuliang) from huishou where shijian>=#" & d1Mindat & "# and shijian<=#" & d2Maxdat & "# and xiangmu=?"
            Dim myAccessReader As OleDbDataReader
            ' ExecuteReader can run here because the connection was opened before Fill, and Fill
            ' leaves an already open connection open.
            myAccessReader = myAccess.SelectCommand.ExecuteReader
            myAccessReader.Read()
            Dim a1 As String
            ' When no row matches, SUM gives DBNull, which is shown as 0.
            a1 = If(IsDBNull(myAccessReader(0)), 0, myAccessReader(0))
            myAccessReader.Close()
            Conn.Close()
            ' For example, two matching rows with shuliang 3 and 5 give a sum of 8, and Label6
            ' shows "8".
            Label6.Text = a1

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub xianjinjizhangbiao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myuser As zhucebiao
        myuser = New zhucebiao()

        Dim Conn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        ' Both fills below share this one open connection, which is closed only after the second
        ' fill.
        Conn.Open()
        Dim myAccess As OleDbDataAdapter = New OleDbDataAdapter
        myAccess.SelectCommand = New OleDbCommand
        myAccess.SelectCommand.Connection = Conn

        'ComboBox3
        myAccess.SelectCommand.CommandText = "select DISTINCT songnaiyuan from songnai ORDER BY songnaiyuan"
        Dim myDataSet As New DataSet
        myAccess.Fill(myDataSet, "songnai")
        ComboBox3.DataSource = myDataSet.Tables("songnai")
        ComboBox3.DisplayMember = "songnaiyuan"
        'ComboBox2
        myAccess.SelectCommand.CommandText = "select DISTINCT guige from huishou"
        Dim myDataSet2 As New DataSet
        myAccess.Fill(myDataSet2, "huishou")
        ComboBox2.DataSource = myDataSet2.Tables("huishou")
        ComboBox2.DisplayMember = "guige"
        Conn.Close()


    End Sub
    '查询名称
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim d1Mindat As New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim d2Maxdat As New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Try
            Dim mydata As New zhucebiao()
            Dim mingzi As String
            mingzi = mydata.name
            Dim Conn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            Conn.Open()
            Dim Cmd As New OleDbCommand
            Cmd.Connection = Conn
            Dim name As String
            name = Trim(ComboBox3.Text)
            Dim dropmc As String, dropgui As String
            dropmc = Trim(ComboBox1.Text)
            ' ComboBox2's list comes from the distinct guige values loaded in Load, so a picked
            ' entry matches at least one stored record.
            dropgui = Trim(ComboBox2.Text)
            Dim myAccess As OleDbDataAdapter = New OleDbDataAdapter
            myAccess.SelectCommand = New OleDbCommand
            myAccess.SelectCommand.Connection = Conn

            Dim myDataSet As New DataSet

            myAccess.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 类别,guige as 型号名称,shuliang as 数量,songnaiyuan as 送奶员,beizhu as 备注 from huishou where shijian>=#" & d1Mindat & "# and shijian<=#" & d2Maxdat & "# and guige=?"
            myAccess.SelectCommand.Parameters.AddWithValue("?", dropgui)
            myAccess.Fill(myDataSet, "huishou")
            DataGrid1.DataSource = myDataSet.Tables("huishou")
            '统计
            myAccess.SelectCommand.CommandText = "select sum(shuliang) from huishou where shijian>=#" & d1Mindat & "# and shijian<=#" & d2Maxdat & "# and guige=?"
            Dim myAccessReader As OleDbDataReader
            myAccessReader = myAccess.SelectCommand.ExecuteReader
            myAccessReader.Read()
            Dim a1 As String
            a1 = If(IsDBNull(myAccessReader(0)), 0, myAccessReader(0))
            myAccessReader.Close()
            Conn.Close()
            Label6.Text = a1

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    '查询送奶员
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim d1Mindat As New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
        Dim d2Maxdat As New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

        Try
            Dim mydata As New zhucebiao()
            Dim mingzi As String
            mingzi = mydata.name
            Dim Conn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            Conn.Open()
            Dim Cmd As New OleDbCommand
            Cmd.Connection = Conn
            Dim name As String, dropmc As String, dropsongnai As String
            ' The filter value comes from ComboBox3, whose list Load builds from the songnai
            ' table.
            dropsongnai = Trim(ComboBox3.Text)
            dropmc = Trim(ComboBox1.Text)
            name = Trim(ComboBox2.Text)
            Dim myAccess As OleDbDataAdapter = New OleDbDataAdapter
            myAccess.SelectCommand = New OleDbCommand
            myAccess.SelectCommand.Connection = Conn

            Dim myDataSet As New DataSet

            myAccess.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 类别,guige as 型号名称,shuliang as 数量,songnaiyuan as 送奶员,beizhu as 备注 from huishou where shijian>=#" & d1Mindat & "# and shijian<=#" & d2Maxdat & "# and songnaiyuan=?"
            myAccess.SelectCommand.Parameters.AddWithValue("?", dropsongnai)
            myAccess.Fill(myDataSet, "huishou")
            DataGrid1.DataSource = myDataSet.Tables("huishou")
            '统计
            myAccess.SelectCommand.CommandText = "select sum(shuliang) from huishou where shijian>=#" & d1Mindat & "# and shijian<=#" & d2Maxdat & "# and songnaiyuan=?"
            Dim myAccessReader As OleDbDataReader
            myAccessReader = myAccess.SelectCommand.ExecuteReader
            myAccessReader.Read()
            Dim a1 As String
            a1 = If(IsDBNull(myAccessReader(0)), 0, myAccessReader(0))
            myAccessReader.Close()
            Conn.Close()
            ' Button2, Button3 and Button4 all write Label6, so it shows the total from the most
            ' recent filtered query that succeeded.
            Label6.Text = a1

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Class
