''' <summary>
''' 四折梯 without split levels: EzPstairS_SFT's dialog opened with 錯階 clear; ticking it
''' switches to EzPstairS_SFT.
''' </summary>
Public Class EzPstairS
    Inherits EzPstairS_SFT

    Public Sub New()
        sTitle = "EzPstair : 四折梯"
        bSFT = False
        PictureBox1.Image = My.Resources.Resource1.ez_pstairS
    End Sub
End Class
