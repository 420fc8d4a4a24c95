''' <summary>
''' 二折梯 placed by three points: EzPstair2's dialog opened with 3P定位 ticked; unticking it
''' switches back to EzPstair2. Its name is the one EzPstair_Main uses.
''' </summary>
Public Class EzPstair23P
    Inherits EzPstair2

    Public Sub New()
        sTitle = "EzPstair : 二折梯 (3P定位)"
        i3P = 1
    End Sub
End Class
