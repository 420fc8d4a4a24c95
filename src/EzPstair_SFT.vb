''' <summary>
''' 直通梯 (type 1) with split levels. Type 1 has no dialog of its own: this is the L stair's
''' dialog cut down to one flight, with RadioButton1 checked.
''' </summary>
Public Class EzPstair_SFT
    Inherits EzPstairL_SFT

    Public Sub New()
        sTitle = "EzPstair : 直通梯 (錯階)"
        iPtype = 1
        ' One flight: the width (TextBox1), n1, its tread (TextBox5) and its length (TextBox3, kept
        ' in gEzPstair_Strwid2 as in the L stair). The boxes of the second flight and TextBox4 are
        ' hidden; they keep what Load put in them, and so do their USERS5 fields.
        Label2.Visible = False
        ComboBox2.Visible = False
        TextBox6.Visible = False
        TextBox2.Visible = False
        TextBox4.Visible = False
        PictureBox1.Image = My.Resources.Resource1.ez_pstair_sft
    End Sub
End Class
