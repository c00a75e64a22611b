''' <summary>
''' A card's earlier balance; huiyuankajz keeps one but reads nothing from it yet.
''' </summary>
Public Class oldmoney
End Class
