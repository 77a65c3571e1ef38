' A Windows form that edits milk-delivery subscriptions stored in the dingnaikehu table of a Jet
' database, reached through OleDb. It can show a customer's remaining balance, pause one product
' for one customer, pause every product of a customer, pause one product for many customers,
' resume a customer, and rewrite a customer's weekly delivery days. Each button handler opens its
' own connection, reads or updates rows keyed by the name in TextBox1 (or a product name), and
' most of them add one row to the jilu log table. The form carries a little state between
' handlers: the lookup puts the remaining quantity in TextBox2, and the weekly schedule handler
' later divides that quantity. The two ArrayList fields are used only within the batch pause.
Imports System.Data.OleDb
Public Class bianma
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' arname and arjiezhi are parallel lists. Index i in each holds the xingming and jzrq of the
    ''' same dingnaikehu row, and both are filled and read only by Button5_Click.
    ''' </summary>
    Dim arname As New ArrayList()
    Dim arjiezhi As New ArrayList()
    Dim ds As New DataSet()

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。 
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化 
    End Sub

    ''' <summary>
    ''' Looks up the customer's remaining figures. It has no Try block, so a type conversion error
    ''' surfaces as an unhandled exception.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If TextBox1.Text = "" Then
            MessageBox.Show("请输入客户姓名")
            Exit Sub
        End If
        Dim date4 As Date = Now
        Dim date2 As Date = DateTimePicker1.Value
        Dim time2 As Date = date2.AddDays(1)
        Dim st As New zhucebiao
        Dim date1 As Date = Now
        Dim tianshu As Integer = DateDiff(DateInterval.Day, date1, date2)
        Dim oledbcon As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        oledbcon.Open()
        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.Connection = oledbcon
        ' OleDb ignores parameter names and binds '?' placeholders in the order the values are
        ' added, so every AddWithValue sequence in this form must match its SQL placeholder order
        ' exactly.
        cmd.CommandText = "select jzrq,yushu,yumoney,yucishu from dingnaikehu where xingming=?"
        cmd.Parameters.AddWithValue("?", TextBox1.Text)
        Dim dr As OleDbDataReader = cmd.ExecuteReader()
        ' Only the first matching row is read. An unknown name is reported and nothing is shown.
        If Not dr.Read() Then
            dr.Close()
            oledbcon.Close()
            MessageBox.Show("请输入正确的客户姓名")
            Exit Sub
        End If
        Dim jzrq As Date
        Dim yushu, yumoney, yucishu As String
        ' Columns are read by ordinal in select-list order: 0 is jzrq, 1 is yushu, 2 is yumoney
        ' and 3 is yucishu.
        jzrq = dr(0)
        yushu = dr(1)
        yumoney = dr(2)
        yucishu = dr(3)
        dr.Close()
        Label2.Text = "剩余数量：" & yushu & "；剩余金额：" & yumoney & "；剩余次数：" & yucishu
        ' The remaining quantity is placed in TextBox2 because Button8_Click divides that text by
        ' the number of delivery days to set a new end date.
        TextBox2.Text = yushu
        oledbcon.Close()
    End Sub

    ''' <summary>
    ''' Pauses one product, named in TextBox4, for one customer from DateTimePicker4 to
    ''' DateTimePicker1. It pushes the stored end date back by the pause length, marks the row
    ''' paused, records the pause end and restart day, logs the pause, and deletes delivery rows in
    ''' songnai from the pause start onward. If TextBox4 is empty, it returns without any message.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If TextBox1.Text = "" Then
                MessageBox.Show("请输入正确的客户姓名")
                Exit Sub
            End If
            If TextBox4.Text = "" Then
                Exit Sub
            End If
            Dim date3, date4, date5 As Date, lastdate As Date
            date4 = Now
            date3 = DateTimePicker4.Value
            date5 = DateTimePicker1.Value
            ' time2 is the day after the pause ends and is saved as qisong, so deliveries resume
            ' the following day.
            Dim time2 As Date = date5.AddDays(1)
            Dim st As New zhucebiao
            Dim date1 As Date = date3.Date
            ' Counted from the start of the pause's first day, DateDiff by day gives the whole days
            ' to the pause end whatever its time of day. A pause end before that moves jzrq earlier.
            Dim tianshu As Integer = DateDiff(DateInterval.Day, date1, date5)
            Dim oledbcon As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            oledbcon.Open()
            Dim cmd As OleDbCommand = New OleDbCommand()
            cmd.Connection = oledbcon
            cmd.CommandText = "select jzrq from dingnaikehu where xingming=? and xiangmu=?"
            cmd.Parameters.AddWithValue("?", TextBox1.Text)
            cmd.Parameters.AddWithValue("?", TextBox4.Text)
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            ' The Read result is not checked. If no row matches the name and product, dr(0) throws
            ' and the Catch block displays the exception.
            dr.Read()
            Dim jzrq As Date
            jzrq = dr(0)
            dr.Close()
            ' jzrq is read before any update so the shift starts from the stored end date. If
            ' the pause runs from the 3rd to the 10th, tianshu is 7, and a jzrq on the 20th becomes
            ' the 27th.
            lastdate = jzrq.AddDays(tianshu)

            Dim kehu As String
            kehu = TextBox1.Text
            Dim tx As String
            ' Year, month and day are joined without padding, so month 3 and day 5 give "35" after
            ' the year digits. The string is logged as zantingzhi.
            tx = DateTimePicker1.Value.Year.ToString & DateTimePicker1.Value.Month.ToString & DateTimePicker1.Value.Day.ToString
            Dim str4 As String = "暂停"
            ' The four updates and the insert each run as separate statements. An exception
            ' partway through leaves the earlier ones applied and jumps to the Catch block.
            cmd.CommandText = "update dingnaikehu set zhuangtai=? where xingming=? and xiangmu=?"
            ' Parameters must be cleared before the command is reused. Otherwise the earlier
            ' values would stay first in positional order and take the new placeholders.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", str4)
            cmd.Parameters.AddWithValue("?", kehu)
            cmd.Parameters.AddWithValue("?", TextBox4.Text)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "update dingnaikehu set tixing=? where xingming=? and xiangmu=?"
            cmd.Parameters.Clear()
            ' Dates for tixing, qisong and jzrq are sent as strings formatted by CStr under the
            ' current culture, not as typed date parameters.
            cmd.Parameters.AddWithValue("?", CStr(date5))
            cmd.Parameters.AddWithValue("?", kehu)
            cmd.Parameters.AddWithValue("?", TextBox4.Text)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "update dingnaikehu set qisong=? where xingming=? and xiangmu=?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", CStr(time2))
            cmd.Parameters.AddWithValue("?", kehu)
            cmd.Parameters.AddWithValue("?", TextBox4.Text)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "update dingnaikehu set jzrq=? where xingming=? and xiangmu=?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", CStr(lastdate))
            cmd.Parameters.AddWithValue("?", kehu)
            cmd.Parameters.AddWithValue("?", TextBox4.Text)
            cmd.ExecuteNonQuery()
            Dim xiangmu As String = ""
            Dim str2 As String = "订奶"
            Dim str3 As String = "0"
            ' The log row holds the current time as text, an empty xiangmu, the customer name, the
            ' pause-end string, the status text "暂停" as leibie, and "0" for both mon and shuliang.
            cmd.CommandText = "insert into jilu(shijian,xiangmu,kehu,zantingzhi,leibie,mon,shuliang)values(?,?,?,?,?,?,?)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", CStr(Now()))
            cmd.Parameters.AddWithValue("?", xiangmu)
            cmd.Parameters.AddWithValue("?", TextBox1.Text)
            cmd.Parameters.AddWithValue("?", tx)
            cmd.Parameters.AddWithValue("?", str4)
            cmd.Parameters.AddWithValue("?", str3)
            cmd.Parameters.AddWithValue("?", str3)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "delete from songnai where shijian>=? and xingming=? and xiangmu=?"
            cmd.Parameters.Clear()
            ' The pause start is passed as a typed date, so shijian is compared as a date. Because
            ' date3 keeps the picker's time of day, a songnai row on the start day is deleted only
            ' if its shijian is not earlier than that time.
            cmd.Parameters.Add("?", OleDbType.Date).Value = date3
            cmd.Parameters.AddWithValue("?", kehu)
            cmd.Parameters.AddWithValue("?", TextBox4.Text)
            cmd.ExecuteNonQuery()
            oledbcon.Close()
            oledbcon.Dispose()
            Dim te As String
            te = st.tai
            MessageBox.Show("暂停成功")
            TextBox1.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Closes this form only; no data is saved here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resumes a customer. It sets zhuangtai to "正常" and jzrq to the DateTimePicker1 value on every
    ''' dingnaikehu row with that name, across all products, then logs a "恢复订奶" row.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Dim st As New zhucebiao
            Dim kehu, temp, leibie, tx, str, f5 As String, qie As Date
            If TextBox1.Text = "" Then
                MessageBox.Show("请输入客户姓名")
                Exit Sub
            End If
            Dim oledbcon As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            oledbcon.Open()
            Dim cmd As OleDbCommand = New OleDbCommand()
            cmd.Connection = oledbcon
            kehu = TextBox1.Text
            qie = DateTimePicker1.Value
            f5 = "正常"
            ' A name that matches no row updates nothing without raising an error, so the log row
            ' and the success message still follow.
            cmd.CommandText = "update dingnaikehu set zhuangtai=? where xingming=?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", f5)
            cmd.Parameters.AddWithValue("?", kehu)
            cmd.ExecuteNonQuery()
            cmd.CommandText = "update dingnaikehu set jzrq=? where xingming=?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", CStr(qie))
            cmd.Parameters.AddWithValue("?", kehu)
            cmd.ExecuteNonQuery()
            tx = ""
            str = "订奶"
            temp = "0"
            leibie = "恢复订奶"
            cmd.CommandText = "insert into jilu(shijian,xiangmu,kehu,zantingzhi,leibie,mon,shuliang)values(?,?,?,?,?,?,?)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", CStr(Now()))
            ' The empty tx fills both the xiangmu and zantingzhi columns of the log row.
            cmd.Parameters.AddWithValue("?", tx)
            cmd.Parameters.AddWithValue("?", TextBox1.Text)
            cmd.Parameters.AddWithValue("?", tx)
            cmd.Parameters.AddWithValue("?", leibie)
            cmd.Parameters.AddWithValue("?", temp)
            cmd.Parameters.AddWithValue("?", temp)
            cmd.ExecuteNonQuery()
            oledbcon.Close()
            oledbcon.Dispose()

            Dim tai As String
            tai = st.tai
            TextBox1.Text = ""
            MessageBox.Show("修改成功")
            TextBox1.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites a customer's weekly delivery days. Each of CheckBox1 to CheckBox7 maps in order to
    ''' the columns yi through qi as "送" or "不送", and count holds how many days are ticked. The
    ''' customer's end date is then recalculated from the quantity in TextBox2. It has no Try block.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim date3, date2 As Date, a1, a2, a3, a4, a5, a6, a7, f4 As String, count, a8 As Integer
        count = 0
        If TextBox1.Text = "" Then
            MessageBox.Show("请输入正确的客户姓名")
            Exit Sub
        End If
        Dim st As New zhucebiao
        f4 = st.name()
        If CheckBox1.Checked Then
            count = count + 1
            a1 = "送"
        Else
            a1 = "不送"
        End If
        If CheckBox2.Checked Then
            count = count + 1
            a2 = "送"
        Else
            a2 = "不送"
        End If
        If CheckBox3.Checked Then
            count = count + 1
            a3 = "送"
        Else
            a3 = "不送"
        End If
        If CheckBox4.Checked Then
            count = count + 1
            a4 = "送"
        Else
            a4 = "不送"
        End If
        If CheckBox5.Checked Then
            count = count + 1
            a5 = "送"
        Else
            a5 = "不送"
        End If
        If CheckBox6.Checked Then
            count = count + 1
            a6 = "送"
        Else
            a6 = "不送"
        End If
        If CheckBox7.Checked Then
            count = count + 1
            a7 = "送"
        Else
            a7 = "不送"
        End If
        Dim oledbcon As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        oledbcon.Open()
        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.Connection = oledbcon
        ' The customer's meizhou rows are deleted before the insert, so after a successful run
        ' exactly one schedule row exists for this name.
        cmd.CommandText = "delete from meizhou where kehu=?"
        cmd.Parameters.AddWithValue("?", TextBox1.Text)
        cmd.ExecuteNonQuery()
        cmd.CommandText = "insert into meizhou(yi,er,san,si,wu,liu,qi,kehu)values(?,?,?,?,?,?,?,?)"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", a1)
        cmd.Parameters.AddWithValue("?", a2)
        cmd.Parameters.AddWithValue("?", a3)
        cmd.Parameters.AddWithValue("?", a4)
        cmd.Parameters.AddWithValue("?", a5)
        cmd.Parameters.AddWithValue("?", a6)
        cmd.Parameters.AddWithValue("?", a7)
        cmd.Parameters.AddWithValue("?", TextBox1.Text)
        cmd.ExecuteNonQuery()
        date3 = Now()
        ' The `/` operator divides as Double, and the Integer assignment rounds the result. For
        ' example, "12" with 3 days gives 12/3*7 = 28, while "10" with 3 days gives 23.33, which
        ' becomes 23. With no boxes ticked, count is 0, the division gives Infinity, and the
        ' conversion to Integer throws.
        a8 = CType(TextBox2.Text, Integer) / count * 7
        ' The new end date keeps the current time of day, because date3 comes from Now and not
        ' Today.
        date2 = date3.AddDays(a8)
        ' The update is keyed by name only, so every product row of this customer receives the
        ' same jzrq.
        cmd.CommandText = "update dingnaikehu set jzrq=? where xingming=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", CStr(date2))
        cmd.Parameters.AddWithValue("?", TextBox1.Text)
        cmd.ExecuteNonQuery()
        oledbcon.Close()
        MessageBox.Show("修改完成")
    End Sub

    ''' <summary>
    ''' Pauses a customer across all products. It marks every row with the name as "暂停" and logs the
    ''' DateTimePicker1 date as zantingzhi. This path writes no jzrq, tixing or qisong values.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            If TextBox1.Text = "" Then
                MessageBox.Show("请输入客户姓名")
                Exit Sub
            End If
            Dim date4 As Date = Now()
            Dim date3 As Date = DateTimePicker1.Value
            Dim time2 As Date = date3.AddDays(1)
            Dim st As New zhucebiao
            Dim date1 As Date = Now
            Dim tianshu As Integer = DateDiff(DateInterval.Day, date1, date3)
            Dim oledbcon As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            oledbcon.Open()
            Dim cmd As OleDbCommand = New OleDbCommand()
            cmd.Connection = oledbcon
            cmd.CommandText = "select jzrq from dingnaikehu where xingming=?"
            cmd.Parameters.AddWithValue("?", TextBox1.Text)
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            ' If the name matches no row, dr(0) throws before any update runs, and the Catch block
            ' reports it.
            dr.Read()
            Dim jzrq As Date
            jzrq = dr(0)
            dr.Close()
            Dim lastdate As Date
            lastdate = jzrq.AddDays(tianshu)

            Dim kehu As String
            kehu = TextBox1.Text
            Dim tx As String

            tx = DateTimePicker1.Value.Year.ToString & DateTimePicker1.Value.Month.ToString & DateTimePicker1.Value.Day.ToString
            Dim str4 As String = "暂停"
            cmd.CommandText = "update dingnaikehu set zhuangtai=? where xingming=?"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", str4)
            cmd.Parameters.AddWithValue("?", kehu)
            cmd.ExecuteNonQuery()

            Dim xiangmu As String = ""
            Dim str2 As String = "订奶"
            Dim str3 As String = "0"
            cmd.CommandText = "insert into jilu(shijian,xiangmu,kehu,zantingzhi,leibie,mon,shuliang)values(?,?,?,?,?,?,?)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", CStr(Now()))
            cmd.Parameters.AddWithValue("?", xiangmu)
            cmd.Parameters.AddWithValue("?", TextBox1.Text)
            cmd.Parameters.AddWithValue("?", tx)
            cmd.Parameters.AddWithValue("?", str4)
            cmd.Parameters.AddWithValue("?", str3)
            cmd.Parameters.AddWithValue("?", str3)
            cmd.ExecuteNonQuery()
            oledbcon.Close()
            oledbcon.Dispose()
            Dim tai As String
            tai = st.tai
            TextBox1.Text = ""
            MessageBox.Show("修改成功")
            TextBox1.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Batch pause for one product, named in TextBox3, up to DateTimePicker3. Every matching
    ''' subscription gets the same status, pause end, restart day and end-date shift. A single log
    ''' row is written for the whole batch.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            Dim i As Integer
            If TextBox3.Text = "" Then
                MessageBox.Show("请输入奶品名称")
                Exit Sub
            End If
            Dim date4, date3, date5 As Date, lastdate As Date
            date4 = Now
            date3 = DateTimePicker3.Value
            date5 = date3.AddDays(1)
            Dim st As New zhucebiao
            ' Today is midnight, but DateDiff by day counts calendar-day boundaries, so the
            ' picker's time does not matter. For example, from the 3rd to the 10th gives 7, and a
            ' picked date before today gives a negative shift.
            Dim date1 As Date = Today
            Dim tianshu As Integer = DateDiff(DateInterval.Day, date1, date3)
            Dim oledbcon As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            oledbcon.Open()
            Dim cmd As OleDbCommand = New OleDbCommand()
            cmd.Connection = oledbcon
            ' The status text combines the product name with "暂停". A product named A becomes
            ' "A暂停", which lets the unchecked CheckBox8 branch skip rows already paused for this
            ' product.
            Dim str4 As String = TextBox3.Text & "暂停"
            If CheckBox8.Checked = False Then
                cmd.CommandText = "select xingming,jzrq from dingnaikehu where xiangmu=? and zhuangtai<>?"
                cmd.Parameters.AddWithValue("?", TextBox3.Text)
                cmd.Parameters.AddWithValue("?", str4)
            Else
                cmd.CommandText = "select xingming,jzrq from dingnaikehu where xiangmu=?"
                cmd.Parameters.AddWithValue("?", TextBox3.Text)
            End If
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            ' Both lists are cleared before reading, so indexes stay paired and rows from an
            ' earlier run are not processed again.
            arname.Clear()
            arjiezhi.Clear()
            While dr.Read()
                arname.Add(dr(0))
                arjiezhi.Add(dr(1))
            End While
            ' The reader must be closed before the loop reuses cmd on the same connection. ADO.NET
            ' refuses a new command while a reader is open, which is why the rows are first copied
            ' into the two lists.
            dr.Close()
            For i = 0 To arname.Count - 1
                Dim jzrq As Date
                Dim kehu As String
                ' A null or non-date jzrq makes the conversion throw. Customers already updated
                ' earlier in the loop keep their changes.
                jzrq = CType(arjiezhi.Item(i), Date)
                kehu = arname.Item(i)
                ' tianshu is fixed before the loop, so every customer moves by the same count,
                ' measured from their own stored jzrq.
                lastdate = jzrq.AddDays(tianshu)
                cmd.CommandText = "update dingnaikehu set zhuangtai=? where xingming=? and xiangmu=?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", str4)
                cmd.Parameters.AddWithValue("?", kehu)
                cmd.Parameters.AddWithValue("?", TextBox3.Text)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update dingnaikehu set tixing=? where xingming=? and xiangmu=?"
                cmd.Parameters.Clear()
                ' Here tixing stores the picked pause-end date, and qisong below stores the
                ' following day.
                cmd.Parameters.AddWithValue("?", CStr(date3))
                cmd.Parameters.AddWithValue("?", kehu)
                cmd.Parameters.AddWithValue("?", TextBox3.Text)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update dingnaikehu set qisong=? where xingming=? and xiangmu=?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", CStr(date5))
                cmd.Parameters.AddWithValue("?", kehu)
                cmd.Parameters.AddWithValue("?", TextBox3.Text)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update dingnaikehu set jzrq=? where xingming=? and xiangmu=?"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", CStr(lastdate))
                cmd.Parameters.AddWithValue("?", kehu)
                cmd.Parameters.AddWithValue("?", TextBox3.Text)
                cmd.ExecuteNonQuery()
            Next
            Dim yy As String = DateTimePicker3.Value.Year.ToString
            Dim mo As String = DateTimePicker3.Value.Month.ToString
            Dim tx As String
            tx = yy & mo & DateTimePicker3.Value.Day.ToString
            Dim xiangmu As String = ""
            Dim str2 As String = "订奶"
            Dim str3 As String = "0"
            cmd.CommandText = "insert into jilu(shijian,xiangmu,kehu,zantingzhi,leibie,mon,shuliang)values(?,?,?,?,?,?,?)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", CStr(Now()))
            cmd.Parameters.AddWithValue("?", xiangmu)
            ' The log row takes kehu from TextBox1, which this handler never checks, so it may be
            ' empty in a batch run.
            cmd.Parameters.AddWithValue("?", TextBox1.Text)
            cmd.Parameters.AddWithValue("?", tx)
            cmd.Parameters.AddWithValue("?", str4)
            cmd.Parameters.AddWithValue("?", str3)
            cmd.Parameters.AddWithValue("?", str3)
            cmd.ExecuteNonQuery()
            oledbcon.Close()
            oledbcon.Dispose()
            Dim tai As String
            tai = st.tai
            ' Success is reported even when no rows matched, because an empty list skips the loop
            ' and still writes the log row.
            MessageBox.Show("批量暂停成功")
            TextBox1.Focus()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
End Class
