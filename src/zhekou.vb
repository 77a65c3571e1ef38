' Turns a point total into a number and a card name, using tier thresholds read from the registry
' key huiyuan\\jibie on every call. Both functions test the tiers from the highest down and return
' on the first threshold the points reach, so the thresholds are expected to rise from tongka
' upward. A threshold missing from the key counts as 0.
Imports Microsoft.Win32

Public Class zhekou

    ''' <summary>
    ''' Returns 80, 85, 90, 95 or 100. With tongka 100, yinka 500, jinka 1000 and baijinka 2000, a
    ''' total of 700 fails 2000 and 1000, passes 500 and gives 90, while 50 gives 100. There is no
    ''' zuanshika tier here, so those totals get 80.
    ''' </summary>
    Function bili(ByVal jifen As Integer) As Decimal
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", False)

        Dim jinka, baijinka, yinka, tongka As Integer
        tongka = A.GetValue("tongka", 0)
        yinka = A.GetValue("yinka", 0)
        jinka = A.GetValue("jinka", 0)
        baijinka = A.GetValue("baijinka", 0)

        A.Close()

        Dim zhekou As Decimal

        If jifen >= baijinka Then
            zhekou = 80
        ElseIf jifen >= jinka Then
            zhekou = 85
        ElseIf jifen >= yinka Then
            zhekou = 90
        ElseIf jifen >= tongka Then
            zhekou = 95
        Else
            zhekou = 100
        End If

        Return zhekou

    End Function

    ''' <summary>
    ''' Uses the same thresholds plus zuanshika as a top tier. Totals below tongka give an empty
    ''' string.
    ''' </summary>
    Function leixing(ByVal jifen As Integer) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", False)

        Dim jinka, baijinka, yinka, zuanshika, tongka As Integer
        tongka = A.GetValue("tongka", 0)
        yinka = A.GetValue("yinka", 0)
        jinka = A.GetValue("jinka", 0)
        baijinka = A.GetValue("baijinka", 0)
        zuanshika = A.GetValue("zuanshika", 0)

        A.Close()

        Dim zhekou As String

        If jifen >= zuanshika Then
            zhekou = "钻石卡"
        ElseIf jifen >= baijinka Then
            zhekou = "白金卡"
        ElseIf jifen >= jinka Then
            zhekou = "金卡"
        ElseIf jifen >= yinka Then
            zhekou = "银卡"
        ElseIf jifen >= tongka Then
            zhekou = "普通卡"
        Else
            zhekou = ""
        End If

        Return zhekou

    End Function
End Class
