Imports Autodesk.AutoCAD.Runtime

<Assembly: ExtensionApplication(GetType(EzStart))>
<Assembly: CommandClass(GetType(EzStart))>

''' <summary>
''' The class the host starts: Initialize reads ez.ini, and each command runs the licence check
''' before its job.
''' </summary>
Public Class EzStart
    Implements IExtensionApplication

    Public Sub Initialize() Implements IExtensionApplication.Initialize
        EzIni_Start()
    End Sub

    Public Sub Terminate() Implements IExtensionApplication.Terminate
    End Sub

    ''' <summary>
    ''' Needs no licence: it shows what a user reads to register.
    ''' </summary>
    <CommandMethod("DisplayIPv6NetworkInterfaces")>
    Public Sub EzCmd_NetworkInterfaces()
        DisplayIPv6NetworkInterfaces()
    End Sub

    <CommandMethod("EZCAL")>
    Public Sub EzCmd_Cal()
        If Ez_AuthMain() Then EzCal_Main()
    End Sub

    <CommandMethod("EZLANDCOORDTRANS")>
    Public Sub EzCmd_LandCoordtrans()
        If Ez_AuthMain() Then EzLandCoordtrans_Main()
    End Sub

    <CommandMethod("EZPSTAIR")>
    Public Sub EzCmd_Pstair()
        If Ez_AuthMain() Then EzPstair_Main()
    End Sub

    <CommandMethod("EZUSERLIB")>
    Public Sub EzCmd_UserLib()
        If Ez_AuthMain() Then EzUserLib_Main()
    End Sub
End Class
