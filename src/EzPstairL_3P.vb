''' <summary>
''' L型梯 placed by three points: EzPstairL's dialog opened with 3P定位 ticked; unticking it
''' switches back to EzPstairL.
''' </summary>
Public Class EzPstairL_3P
    Inherits EzPstairL

    Public Sub New()
        sTitle = "EzPstair : L型梯 (3P定位)"
        i3P = 1
    End Sub
End Class
