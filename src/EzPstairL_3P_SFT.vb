''' <summary>
''' L型梯 with split levels, placed by three points: EzPstairL_SFT's dialog opened with 3P定位
''' ticked; unticking it switches back to EzPstairL_SFT.
''' </summary>
Public Class EzPstairL_3P_SFT
    Inherits EzPstairL_SFT

    Public Sub New()
        sTitle = "EzPstair : L型梯 (3P定位 錯階)"
        i3P = 1
    End Sub
End Class
