Imports Microsoft.Win32

''' <summary>
''' Start of this part: makes the registry keys that zhucebiao and zhekou open (an installer made
''' them on Windows), then runs the main window.
''' </summary>
Public Module Program
    ''' <summary>Search text that the caller of shangpin sets; shangpin narrows barcodes by it.</summary>
    Public spbianhao As String
    ''' <summary>Barcode that shangpin hands back from the double-clicked row.</summary>
    Public sptiaoma As String

    Public ReadOnly zhucejian() As String = {"LYDJD\\gwb", "LYDJDgwb", "huiyuan\\name", "huiyuan\\danjia", "huiyuan\\ruku", "huiyuan\\qianxiang", "huiyuan\\guxian", "huiyuan\\shouhuo", "huiyuan\\bb", "huiyuan\\fangshi", "huiyuan\\shengri", "huiyuan\\jibie"}

    Public Sub chuangjianjian()
        For Each jian As String In zhucejian
            Registry.CurrentUser.CreateSubKey(jian).Close()
        Next
    End Sub

    <STAThread()>
    Public Sub Main()
        chuangjianjian()
        Application.EnableVisualStyles()
        Application.Run(New zhuchuangkou())
    End Sub
End Module

''' <summary>Main window: one button per screen, each opening a new instance of it.</summary>
Public Class zhuchuangkou
    Inherits Form

    Public Sub New()
        Text = "奶站配送管理"
        Dim buju As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Controls.Add(buju)
        Dim chuangkou() As Func(Of Form) = {
            Function() New liudongjiayou, Function() New xiugai, Function() New genghuan, Function() New bianma,
            Function() New xiaoshoujilu, Function() New songnaichaxun, Function() New zantingjilu, Function() New shouru,
            Function() New shoukuanchaxun, Function() New leibieshezhi, Function() New yingshoukuan,
            Function() New xianjinjizhangbiao, Function() New shanchu, Function() New shangpin}
        For Each xin As Func(Of Form) In chuangkou
            Dim anniu As New Button With {.AutoSize = True}
            Using yangben As Form = xin()
                anniu.Text = yangben.Text
            End Using
            AddHandler anniu.Click, Sub() xin().Show()
            buju.Controls.Add(anniu)
        Next
        ClientSize = New Size(640, 200)
    End Sub
End Class
