''' <summary>
''' Helpers for an AutoCAD add-in that check whether layers, linetypes and color indexes exist,
''' measure point distances, prompt for a point or keyword, and list layer names. The layer and
''' linetype checks and the point prompt use the shared COM document Thisdrawing from Module1, so it
''' must be assigned before they run. The layer lookup and listing functions instead open the active
''' document's database in a read-only transaction. Both distance functions snap results below
''' dgEz_Zero to 0.
''' </summary>
Module EzUtility
    ''' <summary>
    ''' Scans the COM layer collection without regard to case and stops at the first match, so
    ''' "walls" finds a layer named "WALLS".
    ''' </summary>
    Public Function bgEz_LayerExit(ByVal La As String) As Boolean
        Dim la1 As Object
        bgEz_LayerExit = False
        For Each la1 In Thisdrawing.Layers
            If UCase(la1.Name) = UCase(La) Then
                bgEz_LayerExit = True
                Exit For
            End If
        Next
        la1 = Nothing
    End Function
    Public Function bgEz_ColorExit(ByVal iCol As Integer) As Boolean
        ' Only indexes 1 through 256 are valid, so 0 and 257 both return False.
        If iCol > 0 And iCol < 257 Then
            bgEz_ColorExit = True
        Else
            bgEz_ColorExit = False
        End If
    End Function
    Public Function bgEz_LineTypeExit(ByVal LT As String) As Boolean
        Dim LT1 As Object
        bgEz_LineTypeExit = False
        ' This is the same case-insensitive, early-exit scan as the layer check, run over the
        ' linetype collection.
        For Each LT1 In Thisdrawing.Linetypes
            If UCase(LT1.Name) = UCase(LT) Then
                bgEz_LineTypeExit = True
                Exit For
            End If
        Next
        LT1 = Nothing
    End Function
    Public Function dgEz_2PDis(ByVal Ps, ByVal Pe) As Double
        Dim dg1 As Double, Dg2 As Double, Dg3 As Double
        dg1 = Ps(0) - Pe(0)
        Dg2 = Ps(1) - Pe(1)
        ' Dg3 is never assigned and stays 0, so the result is planar: squaring the inner root
        ' gives back dx²+dy². For example, (0,0) to (3,4) gives 5 whatever the Z values are.
        dgEz_2PDis = Math.Sqrt(((Math.Sqrt(dg1 ^ 2 + Dg2 ^ 2)) ^ 2) + Dg3 ^ 2)
        ' Results below dgEz_Zero (1e-10) are snapped to exactly 0.
        If dgEz_2PDis < dgEz_Zero Then dgEz_2PDis = 0
    End Function
    Public Function dgEz_2PDis_3D(ByVal Ps, ByVal Pe) As Double
        Dim dg1 As Double, Dg2 As Double, Dg3 As Double
        dg1 = Ps(0) - Pe(0)
        Dg2 = Ps(1) - Pe(1)
        ' Unlike the planar version, Ps and Pe must have at least three elements here.
        Dg3 = Ps(2) - Pe(2)
        dgEz_2PDis_3D = Math.Sqrt(((Math.Sqrt(dg1 ^ 2 + Dg2 ^ 2)) ^ 2) + Dg3 ^ 2) '求三维的点到点的实际距离
        If dgEz_2PDis_3D < dgEz_Zero Then dgEz_2PDis_3D = 0
    End Function
    ''' <summary>
    ''' Returns either a point array picked by the user or a string: the typed keyword, "ENTER" or
    ''' "ESC". Callers must check the type of the result before using it.
    ''' </summary>
    Public Function vgEz_GetPoint(ByVal bKList As Boolean, ByVal sKList As String, ByVal sPromp As String, ByVal bByCorner As Boolean, _
                          ByVal Pt As Object, ByVal bObjSnapNon As Boolean)
        Dim PtT As Object, PT1 As Object
        Dim KeyDg As String, KeySelect As String, iObjSnap As Integer

        iObjSnap = 0
        ' Object snap is turned off for the prompt by saving osmode and setting it to 0. It is
        ' restored at the end on every path, because errors are trapped rather than thrown.
        If bObjSnapNon = True Then
            iObjSnap = CInt(Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("osmode"))
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("osmode", 0)
        End If

        If bKList Then
            KeyDg = sKList
            With Thisdrawing.Utility
                ' The keyword list applies only to the next Get call, so it is set just before the
                ' prompt.
                .InitializeUserInput(128, KeyDg)
            End With
        End If

        Err.Clear()
        ' A base point is used only when Pt is a Double array. It is given in world coordinates
        ' and converted to the current UCS before it is passed to the prompt.
        If TypeName(Pt) = "Double()" Then
            If bByCorner Then
                PtT = Thisdrawing.Utility.TranslateCoordinates(Pt, Autodesk.AutoCAD.Interop.Common.AcCoordinateSystem.acWorld, Autodesk.AutoCAD.Interop.Common.AcCoordinateSystem.acUCS, 0)
                On Error Resume Next
                PT1 = Thisdrawing.Utility.GetCorner(PtT, sPromp)
            Else
                PtT = Thisdrawing.Utility.TranslateCoordinates(Pt, Autodesk.AutoCAD.Interop.Common.AcCoordinateSystem.acWorld, Autodesk.AutoCAD.Interop.Common.AcCoordinateSystem.acUCS, 0)
                On Error Resume Next
                PT1 = Thisdrawing.Utility.GetPoint(PtT, sPromp)
            End If
        Else
            On Error Resume Next
            PT1 = Thisdrawing.Utility.GetPoint(, sPromp)
        End If

        ' With On Error Resume Next active, a cancel or keyword reply leaves Err.Number set
        ' instead of raising, and the code branches on that value.
        If Err.Number = 0 Then
            vgEz_GetPoint = PT1
        Else
            KeySelect = ""
            KeySelect = Thisdrawing.Utility.GetInput
            vgEz_GetPoint = PT1
            ' For this error code, the typed keyword is returned, or "ENTER" when GetInput yields
            ' an empty string.
            If Err.Number = -2145320928 Then
                If KeySelect = "" Then
                    vgEz_GetPoint = "ENTER"
                Else
                    vgEz_GetPoint = KeySelect
                End If
            End If
            If Err.Number = -2147352567 Then vgEz_GetPoint = "ESC"  'When User PRESS Escape
            Err.Clear()
        End If

        If bObjSnapNon = True Then
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("osmode", iObjSnap)
        End If

    End Function

    '检测Cad图层是否存在
    Public Function vgEz_LayerIsExist(ByVal sLayName As String) As Boolean
        Dim BlnExist As Boolean
        Dim curDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim curDb As Autodesk.AutoCAD.DatabaseServices.Database = curDoc.Database
        BlnExist = False
        ' The loop does not stop at a match, so every record is opened. The result is True if any
        ' name matches, ignoring case.
        Using acLoc As Autodesk.AutoCAD.DatabaseServices.Transaction = curDb.TransactionManager.StartTransaction()
            Dim acBlkTbl As Autodesk.AutoCAD.DatabaseServices.LayerTable = _
                acLoc.GetObject(curDb.LayerTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            For Each tblRecId As Autodesk.AutoCAD.DatabaseServices.ObjectId In acBlkTbl
                Dim acBlkTblRec As Autodesk.AutoCAD.DatabaseServices.LayerTableRecord = _
                    acLoc.GetObject(tblRecId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                If UCase(sLayName) = UCase(acBlkTblRec.Name) Then BlnExist = True
            Next
            acLoc.Dispose()
        End Using
        Return BlnExist
    End Function
    Public Function vgEz_GetLayerNames(ByVal iCaseSta As Integer, ByVal iSortSta As Integer) As System.Collections.Generic.List(Of String)
        Dim StrLayList As New System.Collections.Generic.List(Of String)
        Dim curDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim curDb As Autodesk.AutoCAD.DatabaseServices.Database = curDoc.Database
        Using acLoc As Autodesk.AutoCAD.DatabaseServices.Transaction = curDb.TransactionManager.StartTransaction()
            Dim acBlkTbl As Autodesk.AutoCAD.DatabaseServices.LayerTable = _
                acLoc.GetObject(curDb.LayerTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            For Each tblRecId As Autodesk.AutoCAD.DatabaseServices.ObjectId In acBlkTbl
                Dim acBlkTblRec As Autodesk.AutoCAD.DatabaseServices.LayerTableRecord = _
                    acLoc.GetObject(tblRecId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                ' A value of 1 upper-cases the names and 2 lower-cases them; 0 or any other value
                ' keeps them as stored.
                Select Case iCaseSta
                    Case 0
                        StrLayList.Add(acBlkTblRec.Name)
                    Case 1
                        StrLayList.Add(UCase(acBlkTblRec.Name))
                    Case 2
                        StrLayList.Add(LCase(acBlkTblRec.Name))
                    Case Else
                        StrLayList.Add(acBlkTblRec.Name)
                End Select
            Next
            acLoc.Dispose()
        End Using
        If iSortSta = 1 Then StrLayList.Sort()
        ' Option 2 reverses the table's iteration order rather than sorting in descending order,
        ' so "b","A","c" becomes "c","A","b". Any other value leaves the table order unchanged.
        If iSortSta = 2 Then StrLayList.Reverse()
        Return StrLayList
    End Function
End Module
