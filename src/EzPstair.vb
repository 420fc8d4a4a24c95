''' <summary>
''' 直通梯 without split levels: EzPstair_SFT's dialog opened with 錯階 clear; ticking it switches
''' to EzPstair_SFT.
''' </summary>
Public Class EzPstair
    Inherits EzPstair_SFT

    Public Sub New()
        sTitle = "EzPstair : 直通梯"
        bSFT = False
        PictureBox1.Image = My.Resources.Resource1.ez_pstair
    End Sub
End Class
