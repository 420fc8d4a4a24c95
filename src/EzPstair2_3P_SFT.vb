''' <summary>
''' 二折梯 with split levels, placed by three points: EzPstair2_SFT's dialog opened with 3P定位
''' ticked; unticking it switches back to EzPstair2_SFT.
''' </summary>
Public Class EzPstair2_3P_SFT
    Inherits EzPstair2_SFT

    Public Sub New()
        sTitle = "EzPstair : 二折梯 (3P定位 錯階)"
        i3P = 1
    End Sub
End Class
