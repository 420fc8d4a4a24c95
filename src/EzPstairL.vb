''' <summary>
''' L型梯 without split levels: EzPstairL_SFT's dialog opened with 錯階 clear; ticking it
''' switches to EzPstairL_SFT.
''' </summary>
Public Class EzPstairL
    Inherits EzPstairL_SFT

    Public Sub New()
        sTitle = "EzPstair : L型梯"
        bSFT = False
        PictureBox1.Image = My.Resources.Resource1.ez_pstairL
    End Sub
End Class
