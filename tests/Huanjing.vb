Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every test stands on: a temporary HOME (the registry lives under it, so no test touches
''' the user's), a temporary data folder for the Jet stand-in with a fresh database made from
''' milk.sql, and the means to drive a screen as a user does.
''' </summary>
Public Module Huanjing
    Private ReadOnly Gen As String = Path.Combine(Path.GetTempPath(), "naizhan-" & Guid.NewGuid().ToString("N"))
    Private Zhunbeile As Boolean

    Public ReadOnly Property Shujuku As String
        Get
            Return Path.Combine(Gen, "Data", "milk.mdb")
        End Get
    End Property

    ''' <summary>Called by every test class: the keys the start makes, and a fresh database.</summary>
    Public Sub Zhunbei()
        If Not Zhunbeile Then
            Directory.CreateDirectory(Path.Combine(Gen, "Data"))
            Environment.SetEnvironmentVariable("HOME", Gen)
            Environment.SetEnvironmentVariable("NAIZHAN_ROOT", Gen)
            Directory.SetCurrentDirectory(Gen)
            Program.chuangjianjian()
            Zhunbeile = True
        End If
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Dakuang()
        File.Delete(Shujuku)
        Dim jiaoben As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "milk.sql"))
        Sql(jiaoben)
    End Sub

    ''' <summary>Runs SQL on the test database directly; dates go in as the stand-in stores them.</summary>
    Public Function Sql(ByVal wenben As String, ParamArray zhi() As Object) As DataTable
        Using lj As New SqliteConnection("Data Source=" & Shujuku & ";Version=3")
            lj.Open()
            Using ml As SqliteCommand = lj.CreateCommand()
                ml.CommandText = wenben
                For Each z As Object In zhi
                    ml.Parameters.Add(New SqliteParameter With {.Value = If(TypeOf z Is Date, CDate(z).ToString("yyyy-MM-dd HH:mm:ss"), z)})
                Next
                Dim biao As New DataTable
                Using du As SqliteDataReader = ml.ExecuteReader()
                    biao.Load(du)
                End Using
                Return biao
            End Using
        End Using
    End Function

    Public Function Yige(ByVal wenben As String, ParamArray zhi() As Object) As Object
        Return Sql(wenben, zhi).Rows(0)(0)
    End Function

    ''' <summary>Creates the screen and shows it, so its Load runs as when a user opens it.</summary>
    Public Function Dakai(Of T As {Form, New})() As T
        Dim f As New T()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Presses Enter in a box.</summary>
    Public Sub Huiche(ByVal kongjian As Control)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(kongjian, {New KeyPressEventArgs(ChrW(13))})
        Application.DoEvents()
    End Sub

    ''' <summary>Does what a user does; each message box it shows gets the answer; returns their texts.</summary>
    Public Function Dianji(ByVal dongzuo As Action, Optional ByVal daan As DialogResult = DialogResult.OK) As List(Of String)
        Dim wenzi As New List(Of String)
        Kuangwen = wenzi
        Huida = daan
        Try
            dongzuo()
            Application.DoEvents()
        Finally
            Kuangwen = New List(Of String)
            Huida = DialogResult.OK
        End Try
        Return wenzi
    End Function

    Private Jishi As Timer
    Private Huida As DialogResult = DialogResult.OK
    Private Kuangwen As New List(Of String)

    ''' <summary>Answers every message box on the test's thread, so no test waits on one.</summary>
    Private Sub Dakuang()
        If Jishi IsNot Nothing Then Jishi.Dispose()
        Jishi = New Timer With {.Interval = 50}
        AddHandler Jishi.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.GetType().Name = "MessageBoxForm" AndAlso f.DialogResult = DialogResult.None Then
                                           Kuangwen.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                           f.DialogResult = Huida
                                       End If
                                   Next
                               End Sub
        Jishi.Start()
    End Sub
End Module
