''' <summary>
''' 直通梯 with split levels, placed by three points: EzPstair_SFT's dialog opened with 3P定位
''' ticked; unticking it switches back to EzPstair_SFT.
''' </summary>
Public Class EzPstair_3P_SFT
    Inherits EzPstair_SFT

    Public Sub New()
        sTitle = "EzPstair : 直通梯 (3P定位 錯階)"
        i3P = 1
    End Sub
End Class
