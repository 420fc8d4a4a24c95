''' <summary>
''' 二折梯 (type 2) with split levels. Type 2 has no dialog of its own: this is the L stair's
''' dialog, whose boxes are those of two flights, with RadioButton2 checked.
''' </summary>
Public Class EzPstair2_SFT
    Inherits EzPstairL_SFT

    Public Sub New()
        sTitle = "EzPstair : 二折梯 (錯階)"
        iPtype = 2
        PictureBox1.Image = My.Resources.Resource1.ez_pstair2_sft
    End Sub
End Class
