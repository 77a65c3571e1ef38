Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Management
Public Class shanchu

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clears the nine tables listed below after a Yes/No confirmation. The connection is opened
    ''' before the prompt, so the No branch closes it before leaving. The deletes run one after
    ''' another on the same command with no transaction, so if one throws, the tables already
    ''' emptied stay empty and the catch only reports the error text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim zc As New zhucebiao
            Dim con1 As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            con1.Open()
            Dim com1 As New OleDbCommand
            com1.Connection = con1
            ' The prompt warns that deleted data cannot be recovered; answering No ends the
            ' handler with nothing deleted.
            If MessageBox.Show("删除后数据不能恢复，是否确认删除?", "提示信息", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                con1.Close()
                Exit Sub
            End If

            com1.CommandText = "delete from caigou"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from kucun"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from xiaoshou"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from yingshou"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from songnai"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from xiaofei"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from bianma"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from dingnaikehu"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from jilu"
            com1.ExecuteNonQuery()
            con1.Close()
            MessageBox.Show("删除成功！")
        Catch ex As Exception
            MessageBox.Show("数据错误" & ex.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the tables huiyuanka, xiaofei and fanhuanjilu. It runs only when the value of
    ''' zc.name(), with surrounding spaces trimmed, equals "001": for example " 001 " passes, while
    ''' any other value returns at once with no prompt or message.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim zc As New zhucebiao
            Dim zhuceyonghu As String = zc.name()
            If Trim(zhuceyonghu) <> "001" Then
                Exit Sub
            End If
            Dim con1 As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            con1.Open()
            Dim com1 As New OleDbCommand
            com1.Connection = con1
            If MessageBox.Show("数据删除后有可能会无法恢复，是否确认删除？", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                con1.Close()
                Exit Sub
            End If
            com1.CommandText = "delete from huiyuanka"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from xiaofei"
            com1.ExecuteNonQuery()
            com1.CommandText = "delete from fanhuanjilu"
            com1.ExecuteNonQuery()
            MessageBox.Show("删除成功！")
            con1.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes one customer's records from dingnaikehu, meizhou and songnai, keyed by
    ''' TextBox8.Text. The confirmation comes first, before any database work. After that, the
    ''' user's kucun value in yonghu decides whether the delete may go ahead.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim zc As New zhucebiao
        Dim zhuceyonghu As String
        zhuceyonghu = zc.name()
        If MessageBox.Show("删除后数据不能恢复，是否确认删除?", "提示信息", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim conepr As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        conepr.Open()
        Dim zxrdr As OleDbDataReader
        Dim xingming As String
        xingming = zc.name()
        Dim zcquanxian As Integer
        Dim comm1 As New OleDbCommand
        comm1.Connection = conepr
        comm1.CommandText = "select kucun from yonghu where xingming=?"
        comm1.Parameters.AddWithValue("@xingming", If(xingming, ""))
        zxrdr = comm1.ExecuteReader
        ' If no yonghu row matches, zcquanxian keeps its default of 0, and the user is refused
        ' just like one whose stored kucun value is 0.
        If zxrdr.Read Then
            zcquanxian = zxrdr(0)
        End If
        zxrdr.Close()
        If zcquanxian = 0 Then
            MessageBox.Show("没有权限")
            conepr.Close()
            Exit Sub
        End If
        ' The permission parameter is cleared so that only the customer value is bound. OleDb
        ' binds ? markers by position, not by name, so this single parameter fills the one marker
        ' in each of the three deletes that follow, even though their column names differ.
        comm1.Parameters.Clear()
        comm1.Parameters.AddWithValue("@kehu", TextBox8.Text)
        comm1.CommandText = "delete from dingnaikehu where xingming=?"
        comm1.ExecuteNonQuery()
        comm1.CommandText = "delete from meizhou where kehu=?"
        comm1.ExecuteNonQuery()
        comm1.CommandText = "delete from songnai where xingming=?"
        comm1.ExecuteNonQuery()
        conepr.Close()
        MessageBox.Show("删除成功！" & "重新查询库存查看结果")
    End Sub

    ''' <summary>
    ''' Shows every dingnaikehu row in the grid; the column aliases become the grid's column
    ''' headers.
    ''' </summary>
    Private Sub shanchu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim zc As New zhucebiao
        Dim adapt As OleDbDataAdapter
        Dim connPub As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
        connPub.Open()
        adapt = New OleDbDataAdapter
        adapt.SelectCommand = New OleDbCommand
        adapt.SelectCommand.Connection = connPub
        Dim ds As New DataSet
        Dim xingming As String
        Dim zc1 As New zhucebiao
        xingming = zc1.name()
        Dim yuangong As String
        yuangong = "正常"

        adapt.SelectCommand.CommandText = "select id as 记录号,xingming as 姓名,dianhua as 电话,dizhi as 详细地址,xiangmu as 奶品 from dingnaikehu"
        adapt.Fill(ds, "dingnaikehu")
        DataGridView1.DataSource = ds.Tables("dingnaikehu")
        connPub.Close()
    End Sub
End Class
