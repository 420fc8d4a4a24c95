''' <summary>
''' 二折梯 without split levels: EzPstair2_SFT's dialog opened with 錯階 clear; ticking it
''' switches to EzPstair2_SFT.
''' </summary>
Public Class EzPstair2
    Inherits EzPstair2_SFT

    Public Sub New()
        sTitle = "EzPstair : 二折梯"
        bSFT = False
        PictureBox1.Image = My.Resources.Resource1.ez_pstair2
    End Sub
End Class
