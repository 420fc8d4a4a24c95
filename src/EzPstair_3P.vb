''' <summary>
''' 直通梯 placed by three points: EzPstair's dialog opened with 3P定位 ticked; unticking it
''' switches back to EzPstair.
''' </summary>
Public Class EzPstair_3P
    Inherits EzPstair

    Public Sub New()
        sTitle = "EzPstair : 直通梯 (3P定位)"
        i3P = 1
    End Sub
End Class
