''' <summary>
''' 三折通梯 without split levels: EzPstairT_SFT's dialog opened with 錯階 clear; ticking it
''' switches to EzPstairT_SFT.
''' </summary>
Public Class EzPstairT
    Inherits EzPstairT_SFT

    Public Sub New()
        sTitle = "EzPstair : 三折通梯"
        bSFT = False
        PictureBox1.Image = My.Resources.Resource1.ez_pstairT
    End Sub
End Class
