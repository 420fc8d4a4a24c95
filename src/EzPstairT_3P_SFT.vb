''' <summary>
''' 三折通梯 with split levels, placed by three points: EzPstairT_SFT's dialog opened with 3P定位
''' ticked; unticking it switches back to EzPstairT_SFT.
''' </summary>
Public Class EzPstairT_3P_SFT
    Inherits EzPstairT_SFT

    Public Sub New()
        sTitle = "EzPstair : 三折通梯 (3P定位 錯階)"
        i3P = 1
    End Sub
End Class
