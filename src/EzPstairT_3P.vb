''' <summary>
''' 三折通梯 placed by three points: EzPstairT's dialog opened with 3P定位 ticked; unticking it
''' switches back to EzPstairT.
''' </summary>
Public Class EzPstairT_3P
    Inherits EzPstairT

    Public Sub New()
        sTitle = "EzPstair : 三折通梯 (3P定位)"
        i3P = 1
    End Sub
End Class
