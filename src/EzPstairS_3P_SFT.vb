''' <summary>
''' 四折梯 with split levels, placed by three points: EzPstairS_SFT's dialog opened with 3P定位
''' ticked; unticking it switches back to EzPstairS_SFT.
''' </summary>
Public Class EzPstairS_3P_SFT
    Inherits EzPstairS_SFT

    Public Sub New()
        sTitle = "EzPstair : 四折梯 (3P定位 錯階)"
        i3P = 1
    End Sub
End Class
