Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Public Class shangpin

    ''' <summary>
    ''' Double-clicking a data row returns its barcode. The first cell is tiaoma because each query
    ''' in this class that fills the grid selects it first. The value is stored in sptiaoma, and
    ''' then the form closes.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        Dim rowindex As Integer
        rowindex = e.RowIndex
        ' A double-click on the column header gives a row index of -1, which has no data row
        ' behind it.
        If rowindex < 0 Then
            Exit Sub
        End If
        Dim tiaoma As String
        tiaoma = DataGridView1.Rows(rowindex).Cells(0).Value.ToString
        sptiaoma = tiaoma
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds a category tree with one top-level node per distinct leibie in kucun, then fills the
    ''' grid over the same connection. The reader is closed first because the connection cannot
    ''' serve the adapter while a reader is still open on it.
    ''' </summary>
    Private Sub shangpin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            Dim zc As New zhucebiao
            Dim adapt As OleDbDataAdapter
            Dim ds As DataSet
            Dim leibieconn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            leibieconn.Open()
            Dim Rdr As OleDbDataReader
            Dim comm As New OleDbCommand
            comm.Connection = leibieconn
            comm.CommandText = "select DISTINCT leibie from kucun"
            Rdr = comm.ExecuteReader()
            While Rdr.Read()
                Dim Mynode As New TreeNode
                Mynode.Text = Rdr(0).ToString
                TreeView1.Nodes.Add(Mynode)
            End While
            Rdr.Close()


            adapt = New OleDbDataAdapter
            adapt.SelectCommand = New OleDbCommand
            adapt.SelectCommand.Connection = leibieconn
            ds = New DataSet
            ' A non-empty spbianhao narrows the list to barcodes that contain it anywhere: for
            ' example "123" becomes the pattern "%123%", which matches both "A1234" and "123". An
            ' empty value lists all stock.
            If spbianhao <> "" Then
                adapt.SelectCommand.Parameters.Add("@stt", SqlDbType.VarChar).Value = "%" & spbianhao & "%"
                adapt.SelectCommand.CommandText = "select tiaoma as 条码,xiangmu as 名称,guige as 规格,shuliang as 库存数量,shoujia as 售价 from kucun where tiaoma LIKE @stt"
                adapt.Fill(ds, "kucun")
                DataGridView1.DataSource = ds.Tables("kucun")
            Else

                adapt.SelectCommand.CommandText = "select tiaoma as 条码,xiangmu as 名称,guige as 规格,shuliang as 库存数量,shoujia as 售价 from kucun "
                adapt.Fill(ds, "kucun")
                DataGridView1.DataSource = ds.Tables("kucun")
            End If
            leibieconn.Close()
            leibieconn.Dispose()
        Catch ex As Exception
            MessageBox.Show("缺少数据" & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists only the stock rows whose leibie equals the text of the selected node. Load adds only
    ''' top-level nodes built from leibie values, so that text is a category taken from kucun
    ''' itself.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            Dim zc As New zhucebiao
            Dim strcn As String
            strcn = zc.str() & "initial catalog = fuzhuang"
            Dim adapt As OleDbDataAdapter
            Dim ds As DataSet
            Dim leibieconn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\Data\milk.mdb")
            leibieconn.Open()
            Dim selleibie As String
            selleibie = TreeView1.SelectedNode.Text
            adapt = New OleDbDataAdapter
            adapt.SelectCommand = New OleDbCommand
            adapt.SelectCommand.Connection = leibieconn
            ds = New DataSet
            adapt.SelectCommand.CommandText = "select tiaoma as 条码,xiangmu as 名称,guige as 规格,shuliang as 库存数量,shoujia as 售价 from kucun where leibie=?"
            adapt.SelectCommand.Parameters.AddWithValue("@leibie", selleibie)
            adapt.Fill(ds, "kucun")
            DataGridView1.DataSource = ds.Tables("kucun")
            leibieconn.Close()
            leibieconn.Dispose()
        Catch ex As Exception
            MessageBox.Show("缺少数据" & ex.ToString)
        End Try
    End Sub
End Class
