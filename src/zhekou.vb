' Turns a points total into a discount percentage and into a card-tier name. Both use four
' thresholds read from the huiyuan\jibie key under HKEY_CURRENT_USER on every call. Both functions
' test the thresholds from highest to lowest, so the first threshold the points reach decides the
' result.
Imports Microsoft.Win32
Public Class zhekou
    ''' <summary>
    ''' Returns the percentage payable, which is 80, 85, 90, 95 or 100. With tongka 0, yinka 1000,
    ''' jinka 5000 and baijinka 10000, a total of 6000 fails the 10000 test and passes the 5000
    ''' test, giving 85.
    ''' </summary>
    Function bili(ByVal jifen As Integer) As Decimal  '计算百分之百的用积分
        Dim baijinka, jinka, yinka, tongka As Integer
        Dim bilir As Decimal
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", False)
        ' A missing threshold value defaults to 0. If all four are missing, every non-negative
        ' total reaches the top tier and gets 80.
        tongka = reg.GetValue("tongka", 0)  '铜卡积分标准   0-'1000
        yinka = reg.GetValue("yinka", 0) '1000-5000
        jinka = reg.GetValue("jinka", 0)  '5000-10000
        baijinka = reg.GetValue("baijinka", 0) '10000以上
        reg.Close()
        If jifen >= baijinka Then
            bilir = 80
        Else

            If jifen >= jinka Then
                bilir = 85
            Else
                If jifen >= yinka Then
                    bilir = 90
                Else
                    If jifen >= tongka Then
                        bilir = 95
                    Else
                        bilir = 100
                    End If
                End If

            End If
        End If
        Return bilir

    End Function
    ''' <summary>
    ''' Uses the same thresholds and order as bili but returns the tier name instead; a total below
    ''' tongka returns an empty string.
    ''' </summary>
    Function leixing(ByVal jifen As Integer) As String '类型
        Dim baijinka, jinka, yinka, tongka As Integer
        Dim bilir As String
        Dim reg As RegistryKey
        reg = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", False)
        tongka = reg.GetValue("tongka", 0)  '铜卡积分标准   0-'1000
        yinka = reg.GetValue("yinka", 0) '1000-5000
        jinka = reg.GetValue("jinka", 0)  '5000-10000
        baijinka = reg.GetValue("baijinka", 0) '10000以上
        reg.Close()
        If jifen >= baijinka Then
            bilir = "白金卡"
        Else

            If jifen >= jinka Then
                bilir = "金卡"
            Else
                If jifen >= yinka Then
                    bilir = "银卡"
                Else
                    If jifen >= tongka Then
                        bilir = "普通卡"
                    Else
                        bilir = ""
                    End If
                End If

            End If
        End If
        Return bilir
    End Function
End Class
