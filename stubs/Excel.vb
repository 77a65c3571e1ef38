' Stand-in for Microsoft Excel's automation objects (Excel.Application), a host program that is not
' to be had here. It does a sheet's real work for the calls the export buttons make: it keeps every
' cell written at its row and column, and after each write saves the sheet as a UTF-8 CSV file,
' Book1.csv in the working directory, so an export can be opened and read.
Imports System.IO
Imports System.Text

Namespace Global.Excel

    Public Class Application
        Private ReadOnly Danyuange As New Dictionary(Of Point, Object)

        Public Property Visible As Boolean

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Workbooks As New Workbooks

        Public Property Cells(ByVal row As Integer, ByVal column As Integer) As Object
            Get
                Dim zhi As Object = Nothing
                Danyuange.TryGetValue(New Point(column, row), zhi)
                Return zhi
            End Get
            Set(ByVal value As Object)
                Danyuange(New Point(column, row)) = value
                Baocun()
            End Set
        End Property

        ''' <summary>Writes a 2-D array from the given cell on and saves the sheet once.</summary>
        Friend Sub Xie(ByVal hang As Integer, ByVal lie As Integer, ByVal shuzu As Array)
            For i As Integer = 0 To shuzu.GetLength(0) - 1
                For j As Integer = 0 To shuzu.GetLength(1) - 1
                    Danyuange(New Point(lie + j, hang + i)) = shuzu.GetValue(i, j)
                Next
            Next
            Baocun()
        End Sub

        ''' <summary>A cell given as A1-style address, such as A2.</summary>
        Public Function Range(ByVal address As String) As Range
            Dim lie As Integer = 0
            Dim i As Integer = 0
            Do While i < address.Length AndAlso Char.IsLetter(address(i))
                lie = lie * 26 + (AscW(Char.ToUpperInvariant(address(i))) - AscW("A"c) + 1)
                i += 1
            Loop
            Return New Range(Me, CInt(address.Substring(i)), lie)
        End Function

        Private Sub Baocun()
            Dim zuida As New Point(0, 0)
            For Each weizhi As Point In Danyuange.Keys
                zuida = New Point(Math.Max(zuida.X, weizhi.X), Math.Max(zuida.Y, weizhi.Y))
            Next
            Dim wenben As New StringBuilder
            For hang As Integer = 1 To zuida.Y
                Dim ge As New List(Of String)
                For lie As Integer = 1 To zuida.X
                    Dim zhi As String = If(Cells(hang, lie) Is Nothing, "", CStr(Cells(hang, lie)))
                    If zhi.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then zhi = """" & zhi.Replace("""", """""") & """"
                    ge.Add(zhi)
                Next
                wenben.Append(String.Join(",", ge)).Append(ControlChars.CrLf)
            Next
            File.WriteAllText("Book1.csv", wenben.ToString(), New UTF8Encoding(True))
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Public Sub Add(Optional ByVal template As Object = Nothing)
        End Sub
    End Class

    Public Class Range
        Private ReadOnly Biao As Application
        Private ReadOnly Hang, Lie As Integer

        Friend Sub New(ByVal biao As Application, ByVal hang As Integer, ByVal lie As Integer)
            Me.Biao = biao
            Me.Hang = hang
            Me.Lie = lie
        End Sub

        Public Function Resize(ByVal rowSize As Integer, ByVal columnSize As Integer) As Range
            If rowSize < 1 OrElse columnSize < 1 Then Throw New ArgumentException("Resize needs at least one row and one column.")
            Return New Range(Biao, Hang, Lie)
        End Function

        ''' <summary>Takes a 2-D array the size of the range.</summary>
        Public WriteOnly Property Value As Object
            Set(ByVal zhi As Object)
                Biao.Xie(Hang, Lie, CType(zhi, Array))
            End Set
        End Property
    End Class
End Namespace
