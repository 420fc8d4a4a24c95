' The project's resource file for the stair dialogs' pictures. Every picture here is a blank
' placeholder: no art is drawn. There is one picture a stair type and split-level state; the 3P
' dialogs show the picture of their type.
Namespace My.Resources
    Friend Module Resource1
        Friend ReadOnly Property ez_pstair As New Bitmap(1, 1)
        Friend ReadOnly Property ez_pstair_sft As New Bitmap(1, 1)
        Friend ReadOnly Property ez_pstair2 As New Bitmap(1, 1)
        Friend ReadOnly Property ez_pstair2_sft As New Bitmap(1, 1)
        Friend ReadOnly Property ez_pstairT As New Bitmap(1, 1)
        Friend ReadOnly Property ez_pstairT_sft As New Bitmap(1, 1)
        Friend ReadOnly Property ez_pstairS As New Bitmap(1, 1)
        Friend ReadOnly Property ez_pstairS_sft As New Bitmap(1, 1)
        Friend ReadOnly Property ez_pstairL As New Bitmap(1, 1)
        Friend ReadOnly Property ez_pstairL_sft As New Bitmap(1, 1)
    End Module
End Namespace
