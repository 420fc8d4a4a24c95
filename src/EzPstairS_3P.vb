''' <summary>
''' 四折梯 placed by three points: EzPstairS's dialog opened with 3P定位 ticked; unticking it
''' switches back to EzPstairS.
''' </summary>
Public Class EzPstairS_3P
    Inherits EzPstairS

    Public Sub New()
        sTitle = "EzPstair : 四折梯 (3P定位)"
        i3P = 1
    End Sub
End Class
