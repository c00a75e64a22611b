' Reads and writes single settings in the registry under HKEY_CURRENT_USER: four readers use
' LYDJD\gwb, and paired setters and getters use subkeys of huiyuan. Each method opens one subkey,
' makes one GetValue or SetValue call and closes the key again. Getters open the key read-only and
' pass 0 as the default, which Option Strict Off returns as the string "0" when the value is
' missing. Setters open the key writable but do not create it, so the subkey must already exist. A
' setter and its getter share the same subkey and value name. Setters are declared As String but
' have no Return, so callers receive Nothing.
Option Strict Off
Option Explicit On 
Imports Microsoft.Win32
Public Class zhucebiao
    Public Function str() As String   '读公司名称
        Dim reg As RegistryKey
        Dim a As String
        reg = Registry.CurrentUser.OpenSubKey("LYDJD\\gwb", False)
        ' If the good value is absent, the result is "0", not Nothing or an empty string.
        a = reg.GetValue("good", 0)
        reg.Close()
        Return a
    End Function
    Public Function strr() As String  '卡路径
        Dim reg As RegistryKey
        Dim b As String
        reg = Registry.CurrentUser.OpenSubKey("LYDJD\\gwb", False)
        b = reg.GetValue("kalujing", 0)
        reg.Close()
        Return b
    End Function
    Public Function mm() As String   '密码
        Dim reg As RegistryKey
        Dim ab As String
        reg = Registry.CurrentUser.OpenSubKey("LYDJD\\gwb", False)
        ab = reg.GetValue("mm", 0)
        reg.Close()
        Return ab
    End Function
    ''' <summary>
    ''' Writes the xingming value that name() reads back.
    ''' </summary>
    Public Function setname(ByVal name As String) As String  '写用户名称
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\name", True)
        reg.SetValue("xingming", name)
        reg.Close()
    End Function
    Public Function name() As String   '读用户名称
        Dim reg As RegistryKey
        Dim register_name As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\name", False)
        register_name = reg.GetValue("xingming", 0)
        reg.Close()
        Return register_name
    End Function
    ''' <summary>
    ''' Reads qiantai from LYDJD\gwb, the same key that str, strr and mm read.
    ''' </summary>
    Public Function tai() As String
        Dim reg As RegistryKey
        Dim qiantai As String
        reg = Registry.CurrentUser.OpenSubKey("LYDJD\\gwb", False)
        qiantai = reg.GetValue("qiantai", 0)
        reg.Close()
        Return qiantai
    End Function

    ''' <summary>
    ''' Stores the price as a string value; danjia() returns it exactly as written, or "0" if it was
    ''' never set.
    ''' </summary>
    Public Function setdanjia(ByVal danjia As String) As String  '写单价
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\danjia", True)
        reg.SetValue("danjia", danjia)
        reg.Close()
    End Function
    Public Function danjia() As String   '读取单价
        Dim reg As RegistryKey
        Dim dj As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\danjia", False)
        dj = reg.GetValue("danjia", 0)
        reg.Close()
        Return dj
    End Function
    ''' <summary>
    ''' Reads rukupr, the value that setruku writes.
    ''' </summary>
    Public Function ruku() As String   '读库存警告次数
        Dim reg As RegistryKey
        Dim rukuzhi As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\ruku", False)
        rukuzhi = reg.GetValue("rukupr", 0)
        reg.Close()
        Return rukuzhi
    End Function
    Public Function setruku(ByVal ruku As String) As String   '写库存警告 
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\ruku", True)
        reg.SetValue("rukupr", ruku)
        reg.Close()
    End Function
    ''' <summary>
    ''' LPT and COM settings live in separate subkeys, qianxiang and guxian, and each is read back
    ''' by the getter of the same name.
    ''' </summary>
    Public Function setlpt(ByVal lpt As String) As String  '写LPT
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\qianxiang", True)
        reg.SetValue("lpt", lpt)
        reg.Close()
    End Function
    Public Function setcom(ByVal com As String) As String  '写COM
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\guxian", True)
        reg.SetValue("com", com)
        reg.Close()
    End Function
    ''' <summary>
    ''' The value name is yuangong, not shouhuo; shouhuo() reads that same name.
    ''' </summary>
    Public Function setshouhuo(ByVal shouhuo As String) As String  '送货员
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\shouhuo", True)
        reg.SetValue("yuangong", shouhuo)
        reg.Close()
    End Function
    Public Function lpt() As String   '读LPT
        Dim reg As RegistryKey
        Dim lptzhi As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\qianxiang", False)
        lptzhi = reg.GetValue("lpt", 0)
        reg.Close()
        Return lptzhi
    End Function
    Public Function com() As String   '读COM
        Dim reg As RegistryKey
        Dim comzhi As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\guxian", False)
        comzhi = reg.GetValue("com", 0)
        reg.Close()
        Return comzhi
    End Function
    Public Function shouhuo() As String   '读取送货员
        Dim reg As RegistryKey
        Dim shouhuozhi As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\shouhuo", False)
        shouhuozhi = reg.GetValue("yuangong", 0)
        reg.Close()
        Return shouhuozhi
    End Function
    ''' <summary>
    ''' bj in subkey bb holds whatever string the caller passes, and no date parsing happens here.
    ''' </summary>
    Public Function setbaojing(ByVal baojing As String) As String   '写到期时间
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\bb", True)
        reg.SetValue("bj", baojing)
        reg.Close()
    End Function
    Public Function baojing() As String   '读到期时间
        Dim reg As RegistryKey
        Dim baojingzhi As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\bb", False)
        baojingzhi = reg.GetValue("bj", 0)
        reg.Close()
        Return baojingzhi
    End Function
    Public Function setfangshi(ByVal fangshi As String) As String   '设置付款方式
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\fangshi", True)
        reg.SetValue("fangshi", fangshi)
        reg.Close()
    End Function
    Public Function fangshi() As String   '读取付款方式
        Dim reg As RegistryKey
        Dim fangshizhi As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\fangshi", False)
        fangshizhi = reg.GetValue("fangshi", 0)
        reg.Close()
        Return fangshizhi
    End Function
    Public Function setshengri(ByVal shengri As String) As String   '写入生日
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\shengri", True)
        ' The value name fangshi is reused here, but inside the shengri subkey, so it does not
        ' touch the setting that setfangshi writes under huiyuan\fangshi.
        reg.SetValue("fangshi", shengri)
        reg.Close()
    End Function
    Public Function shengri() As String
        Dim reg As RegistryKey
        Dim shengrizhi As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\shengri", False)
        shengrizhi = reg.GetValue("fangshi", 0)
        reg.Close()
        Return shengrizhi
    End Function
    Public Function setjibie(ByVal jibie As String) As String   '写入级别
        Dim reg As RegistryKey
        ' huiyuan\jibie is the same subkey from which zhekou reads the tongka, yinka, jinka and
        ' baijinka thresholds; this setter adds or replaces only the jibie value there.
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", True)
        reg.SetValue("jibie", jibie)
        reg.Close()
    End Function
    Public Function jibie() As String
        Dim reg As RegistryKey
        Dim jibiezhi As String
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", False)
        jibiezhi = reg.GetValue("jibie", 0)
        reg.Close()
        Return jibiezhi
    End Function
End Class
