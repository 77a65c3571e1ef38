' Stand-in for the Microsoft Jet 4.0 OLE DB provider (System.Data.OleDb over an Access .mdb file),
' which exists only on Windows. It hands the screens' SQL on to SQLite through Mono.Data.Sqlite and
' does what Jet does for this code: ? markers and @names bind by position in the order the
' parameters were added (names are ignored, parameters left over are not used); #...# literals,
' Date parameters and date text in the current culture are stored in one sortable form, so dates
' compare as dates; a drive-letter Data Source such as d:\Data\milk.mdb resolves under the folder
' named by NAIZHAN_ROOT (default: the working directory), here ./Data/milk.mdb.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Date] = 7
        VarWChar = 202
    End Enum

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Wenjian As String
        Friend ReadOnly Lianjie As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim yuan As String = ""
            For Each bufen As String In connectionString.Split(";"c)
                Dim dengyu As Integer = bufen.IndexOf("="c)
                If dengyu > 0 AndAlso bufen.Substring(0, dengyu).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                    yuan = bufen.Substring(dengyu + 1).Trim()
                End If
            Next
            If yuan.Length > 1 AndAlso yuan(1) = ":"c Then yuan = yuan.Substring(2)
            yuan = yuan.Replace("\"c, Path.DirectorySeparatorChar).TrimStart(Path.DirectorySeparatorChar)
            Dim gen As String = Environment.GetEnvironmentVariable("NAIZHAN_ROOT")
            Wenjian = Path.Combine(If(String.IsNullOrEmpty(gen), Directory.GetCurrentDirectory(), gen), yuan)
            Lianjie = New SqliteConnection("Data Source=" & Wenjian & ";Version=3")
        End Sub

        Friend ReadOnly Property YiDakai As Boolean
            Get
                Return Lianjie.State = ConnectionState.Open
            End Get
        End Property

        Public Sub Open()
            ' This stub throws FileNotFoundException for a missing database file, while the Jet
            ' provider raises an OleDbException with this message.
            If Not File.Exists(Wenjian) Then Throw New FileNotFoundException("Could not find file '" & Wenjian & "'.", Wenjian)
            Lianjie.Open()
        End Sub

        Public Sub Close()
            Lianjie.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Lianjie.Dispose()
        End Sub
    End Class

    Public Class OleDbParameter
        Friend Leixing As OleDbType
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Liebiao As New List(Of OleDbParameter)

        ''' <summary>
        ''' This stub drops the name. The real collection keeps it as ParameterName, though Jet
        ''' still binds ? markers by position.
        ''' </summary>
        Public Function Add(ByVal parameterName As String, ByVal oleDbType As OleDbType) As OleDbParameter
            Dim canshu As New OleDbParameter With {.Leixing = oleDbType}
            Liebiao.Add(canshu)
            Return canshu
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim canshu As New OleDbParameter With {.Value = value}
            Liebiao.Add(canshu)
            Return canshu
        End Function

        Public Sub Clear()
            Liebiao.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Using ming As SqliteCommand = Fanyi()
                Return ming.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Fanyi().ExecuteReader())
        End Function

        ''' <summary>Turns the Jet SQL and its positional parameters into a SQLite command.</summary>
        Friend Function Fanyi() As SqliteCommand
            Dim ming As SqliteCommand = Connection.Lianjie.CreateCommand()
            Dim wenben As New StringBuilder
            Dim sql As String = CommandText
            Dim xuhao As Integer = 0
            Dim i As Integer = 0
            Do While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c Then
                    Dim nei As New StringBuilder
                    Dim j As Integer = i + 1
                    Do While j < sql.Length
                        If sql(j) = "'"c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then
                                nei.Append("'"c)
                                j += 2
                                Continue Do
                            End If
                            Exit Do
                        End If
                        nei.Append(sql(j))
                        j += 1
                    Loop
                    Dim riqi As Date
                    If ShiRiqi(nei.ToString(), riqi) Then
                        wenben.Append("'" & Geshi(riqi) & "'")
                    Else
                        wenben.Append(sql, i, Math.Min(j + 1, sql.Length) - i)
                    End If
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j As Integer = sql.IndexOf("#"c, i + 1)
                    Dim riqi As Date
                    If j < 0 OrElse Not ShiRiqi(sql.Substring(i + 1, j - i - 1), riqi) Then
                        ' In this stub, this error and the missing-value error below are
                        ' InvalidOperationException. The Jet provider raises both messages as
                        ' OleDbException.
                        Throw New InvalidOperationException("Syntax error in date in query expression: " & sql.Substring(i))
                    End If
                    wenben.Append("'" & Geshi(riqi) & "'")
                    i = j + 1
                ElseIf c = "?"c OrElse (c = "@"c AndAlso i + 1 < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i + 1)) OrElse sql(i + 1) = "_"c)) Then
                    i += 1
                    If c = "@"c Then
                        Do While i < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse sql(i) = "_"c)
                            i += 1
                        Loop
                    End If
                    If xuhao >= Parameters.Liebiao.Count Then
                        Throw New InvalidOperationException("No value given for one or more required parameters.")
                    End If
                    xuhao += 1
                    wenben.Append("@p" & xuhao)
                    ming.Parameters.Add(New SqliteParameter("@p" & xuhao, Zhi(Parameters.Liebiao(xuhao - 1))))
                Else
                    wenben.Append(c)
                    i += 1
                End If
            Loop
            ming.CommandText = wenben.ToString()
            Return ming
        End Function

        Private Shared Function Zhi(ByVal canshu As OleDbParameter) As Object
            Dim v As Object = canshu.Value
            Dim riqi As Date
            If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
            If TypeOf v Is Date Then Return Geshi(CDate(v))
            If canshu.Leixing = OleDbType.Date Then Return Geshi(Convert.ToDateTime(v))
            If TypeOf v Is String AndAlso ShiRiqi(CStr(v), riqi) Then Return Geshi(riqi)
            Return v
        End Function

        ''' <summary>The one sortable form every date is stored in; SQLite's datetime columns read it back as Date.</summary>
        Friend Shared Function Geshi(ByVal riqi As Date) As String
            Return riqi.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>True for date text in the current culture's date and date-time forms, or in the stored form.</summary>
        Friend Shared Function ShiRiqi(ByVal wenzi As String, ByRef riqi As Date) As Boolean
            Dim t As String = wenzi.Trim()
            If t.Length < 6 Then Return False
            For Each wenhua As CultureInfo In {CultureInfo.CurrentCulture, CultureInfo.InvariantCulture}
                Dim geshi As New List(Of String) From {"yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"}
                For Each biaozhun As Char In "dDfFgG"
                    geshi.AddRange(wenhua.DateTimeFormat.GetAllDateTimePatterns(biaozhun))
                Next
                If Date.TryParseExact(t, geshi.ToArray(), wenhua, DateTimeStyles.AllowWhiteSpaces, riqi) Then Return True
            Next
            Return False
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Du As SqliteDataReader

        Friend Sub New(ByVal du As SqliteDataReader)
            Me.Du = du
        End Sub

        Public Function Read() As Boolean
            Return Du.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return Du.GetValue(ordinal)
            End Get
        End Property

        Public Sub Close()
            Du.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        ''' <summary>Adds the rows to the named table. An open connection stays open; a closed one is opened and closed again.</summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim lianjie As OleDbConnection = SelectCommand.Connection
            Dim yiDakai As Boolean = lianjie.YiDakai
            If Not yiDakai Then lianjie.Open()
            Try
                Dim biao As DataTable = If(dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
                Dim hangshu As Integer = 0
                Using du As SqliteDataReader = SelectCommand.Fanyi().ExecuteReader()
                    For lie As Integer = 0 To du.FieldCount - 1
                        If Not biao.Columns.Contains(du.GetName(lie)) Then biao.Columns.Add(du.GetName(lie), du.GetFieldType(lie))
                    Next
                    Do While du.Read()
                        Dim hang As DataRow = biao.NewRow()
                        For lie As Integer = 0 To du.FieldCount - 1
                            hang(du.GetName(lie)) = du.GetValue(lie)
                        Next
                        biao.Rows.Add(hang)
                        hangshu += 1
                    Loop
                End Using
                Return hangshu
            Finally
                If Not yiDakai Then lianjie.Close()
            End Try
        End Function
    End Class
End Namespace
