' Stores and reads program settings as single values in the current user's registry, mostly under
' subkeys of huiyuan and, for str, strr, mm and tai, under LYDJD keys. Each method opens its
' subkey, reads or writes one named value and closes the key before returning, so nothing is held
' between calls and each call sees the current registry contents. Readers and writers work in
' pairs that must name the same subkey and value to see each other's data. A missing subkey makes
' OpenSubKey return Nothing, so the call after it throws.
Imports Microsoft.Win32

Public Class zhucebiao
    ''' <summary>
    ''' When the value is missing, GetValue returns the Integer default 0, and assigning it to a
    ''' String makes the result "0". A stored string is returned as it is.
    ''' </summary>
    Public Function str() As String

        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("LYDJD\\gwb", False)
        Dim jieguo As String
        jieguo = A.GetValue("good", 0)
        A.Close()
        Return jieguo
    End Function
    ''' <summary>
    ''' Reads the kalujing value from the same key as str.
    ''' </summary>
    Public Function strr() As String

        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("LYDJD\\gwb", False)
        Dim str As String
        str = A.GetValue("kalujing", 0)
        A.Close()
        Return str
    End Function
    ''' <summary>
    ''' Reads the value named mm from the same key as str.
    ''' </summary>
    Public Function mm() As String

        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("LYDJD\\gwb", False)
        Dim str As String
        str = A.GetValue("mm", 0)
        A.Close()
        Return str
    End Function

    ''' <summary>
    ''' The key is opened writable because SetValue needs that, and a read-only key makes it throw.
    ''' The value is stored as a string. The function has no Return, so its String result is always
    ''' Nothing.
    ''' </summary>
    Public Function setname(ByVal name As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\name", True)
        A.SetValue("xingming", name)
        A.Close()
    End Function
    ''' <summary>
    ''' Reads the xingming value written by setname; zantingjilu calls this before each query.
    ''' </summary>
    Public Function name() As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\name", False)
        Dim str As String
        str = A.GetValue("xingming", 0)
        A.Close()
        Return str
    End Function
    Public Function tai() As String
        Dim A As RegistryKey
        ' This opens the LYDJDgwb key, not the LYDJD\\gwb key that str, strr and mm read.
        A = Registry.CurrentUser.OpenSubKey("LYDJDgwb", False)
        Dim str As String
        str = A.GetValue("qiantai", 0)
        A.Close()
        Return str
    End Function

    ''' <summary>
    ''' Writes the danjia value that danjia reads back from the same subkey.
    ''' </summary>
    Public Function setdanjia(ByVal danjia As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\danjia", True)
        A.SetValue("danjia", danjia)
        A.Close()
    End Function
    Public Function danjia() As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\danjia", False)
        Dim str As String
        str = A.GetValue("danjia", 0)
        A.Close()
        Return str
    End Function

    ''' <summary>
    ''' Pairs with setruku through the value named rukupr.
    ''' </summary>
    Public Function ruku() As String
        Dim str As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\ruku", False)

        str = A.GetValue("rukupr", 0)
        A.Close()
        Return str
    End Function

    Public Function setruku(ByVal ruku As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\ruku", True)
        A.SetValue("rukupr", ruku)
        A.Close()
    End Function
    ''' <summary>
    ''' Writes the value lpt under the qianxiang subkey, which lpt reads back.
    ''' </summary>
    Public Function setlpt(ByVal lpt As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\qianxiang", True)
        A.SetValue("lpt", lpt)
        A.Close()
    End Function

    ''' <summary>
    ''' Writes the value com under the guxian subkey, which com reads back.
    ''' </summary>
    Public Function setcom(ByVal com As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\guxian", True)
        A.SetValue("com", com)
        A.Close()
    End Function
    ''' <summary>
    ''' The value is named yuangong, not shouhuo; shouhuo reads the same name.
    ''' </summary>
    Public Function setshouhuo(ByVal shouhuo As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\shouhuo", True)
        A.SetValue("yuangong", shouhuo)
        A.Close()
    End Function

    Public Function lpt() As String
        Dim str As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\qianxiang", False)

        str = A.GetValue("lpt", 0)
        A.Close()
        Return str
    End Function
    Public Function com() As String
        Dim str As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\guxian", False)

        str = A.GetValue("com", 0)
        A.Close()
        Return str
    End Function
    Public Function shouhuo() As String
        Dim str As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\shouhuo", False)

        str = A.GetValue("yuangong", 0)
        A.Close()
        Return str
    End Function

    ''' <summary>
    ''' Stores the setting in the bb subkey under the value name bj, which baojing reads.
    ''' </summary>
    Public Function setbaojing(ByVal baojing As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\bb", True)
        A.SetValue("bj", baojing)
        A.Close()
    End Function
    Public Function baojing() As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\bb", False)
        Dim str As String
        str = A.GetValue("bj", 0)
        A.Close()
        Return str
    End Function
    Public Function setfangshi(ByVal fangshi As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\fangshi", True)
        A.SetValue("fangshi", fangshi)
        A.Close()
    End Function
    Public Function fangshi() As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\fangshi", False)
        Dim str As String
        str = A.GetValue("fangshi", 0)
        A.Close()
        Return str
    End Function
    ''' <summary>
    ''' Writes a value named fangshi, but under huiyuan\\shengri. Because that is a different key
    ''' from the fangshi methods, the two settings never overwrite each other.
    ''' </summary>
    Public Function setshengri(ByVal shengri As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\shengri", True)
        A.SetValue("fangshi", shengri)
        A.Close()
    End Function
    Public Function shengri() As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\shengri", False)
        Dim str As String
        str = A.GetValue("fangshi", 0)
        A.Close()
        Return str
    End Function
    ''' <summary>
    ''' Writes the jibie value under huiyuan\\jibie, the same key whose tier thresholds zhekou
    ''' reads; those threshold values are not changed here.
    ''' </summary>
    Public Function setjibie(ByVal jibie As String) As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", True)
        A.SetValue("jibie", jibie)
        A.Close()
    End Function
    Public Function jibie() As String
        Dim A As RegistryKey
        A = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", False)
        Dim str As String
        str = A.GetValue("jibie", 0)
        A.Close()
        Return str
    End Function
End Class
