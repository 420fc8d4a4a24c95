' Creates drawing entities in the active AutoCAD drawing. gEz_NewBlockFromFile loads an external
' DWG into a side database, copies it into the working database as a block definition named after
' the file, then appends a scaled, rotated reference on the given layer to model space, all inside
' one transaction. The two line routines draw through the COM interop ThisDrawing object into
' model or paper space depending on TILEMODE, then set colour, layer and linetype only when the
' matching helper check accepts the value.
Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.TransactionManager
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime

Module EzDrawObj

    Sub gEz_NewBlockFromFile(sFname As String, insertPt As Point3d, dSca As Double, dRot As Double, sLay As String)
        Dim db As Database = HostApplicationServices.WorkingDatabase()
        Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = doc.Editor
        Dim blkid As ObjectId
        Using tr As Transaction = doc.Database.TransactionManager.StartTransaction()
            ' open the block table for reading
            Dim bt As BlockTable = tr.GetObject(db.BlockTableId, OpenMode.ForRead)
            ' open model space for writing
            Dim btr As BlockTableRecord = _
                tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
            ' A database built with (False, True) starts with no default drawing content and no
            ' document, so ReadDwgFile can fill it from disk without opening the file in the
            ' editor.
            Using otherDb As New Database(False, True)
                otherDb.ReadDwgFile(sFname, FileShare.Read, True, "")
                ' Insert copies the model space of otherDb into db as a block definition, so
                ' "C:\parts\bolt.dwg" becomes block "bolt"; passing True keeps otherDb intact, so
                ' it can be disposed as the Using block closes.
                blkid = db.Insert(Path.GetFileNameWithoutExtension(sFname), _
                                           otherDb, _
                                           True)
            End Using
            Dim br As New BlockReference(insertPt, blkid)
            ' A single factor gives uniform X, Y and Z scaling; dRot is read by AutoCAD in
            ' radians.
            Dim sc As New Scale3d(dSca)
            br.ScaleFactors = sc
            br.Rotation = dRot
            br.Layer = sLay
            btr.AppendEntity(br)
            ' The new reference must be registered with the transaction before Commit, or the
            ' append is not kept when the transaction ends.
            tr.AddNewlyCreatedDBObject(br, True)
            tr.Commit()
        End Using

    End Sub

    Sub gEz_NewLine(P1 As Object, P2 As Object, iColor As Integer, sLt As String, sLa As String)

        If dgEz_2PDis(P1, P2) < dgEz_Zero Then Exit Sub
        ' Both points must be Double arrays; any other type falls through and nothing is drawn.
        If TypeName(P1) = "Double()" And TypeName(P2) = "Double()" Then
            Dim L As Autodesk.AutoCAD.Interop.Common.AcadLine
            ' TILEMODE 1 means model space is active, so the line goes there; otherwise it goes to
            ' paper space.
            If Core.Application.GetSystemVariable("tilemode") = 1 Then
                L = Thisdrawing.ModelSpace.AddLine(P1, P2)
            Else
                L = Thisdrawing.PaperSpace.AddLine(P1, P2)
            End If

            ' A colour the check rejects falls back to ByLayer instead of keeping the default
            ' colour.
            If bgEz_ColorExit(iColor) Then
                L.color = iColor
            Else
                L.color = Autodesk.AutoCAD.Interop.Common.ACAD_COLOR.acByLayer
            End If

            If bgEz_LayerExit(sLa) Then
                L.Layer = sLa
            End If

            If bgEz_LineTypeExit(sLt) Then
                L.Linetype = sLt
            End If
            L.Update()
            L = Nothing

            Exit Sub

        End If

    End Sub

    Sub gEz_NewLine_old(P1 As Object, P2 As Object, iColor As Integer, sLt As String, sLa As String)

        If dgEz_2PDis(P1, P2) < dgEz_Zero Then Exit Sub
        If TypeName(P1) = "Double()" And TypeName(P2) = "Double()" Then
            Dim L As Autodesk.AutoCAD.Interop.Common.AcadLine
            If Core.Application.GetSystemVariable("tilemode") = 1 Then
                L = Thisdrawing.ModelSpace.AddLine(P1, P2)
            Else
                L = Thisdrawing.PaperSpace.AddLine(P1, P2)
            End If

            ' Here a zero or negative colour means ByLayer, while a positive colour that the check
            ' rejects leaves the line's default colour untouched.
            If iColor > 0 Then
                If bgEz_ColorExit(iColor) Then
                    L.color = iColor
                End If
            Else
                L.color = Autodesk.AutoCAD.Interop.Common.ACAD_COLOR.acByLayer
            End If

            ' An empty layer or linetype name skips the existence check and leaves the default in
            ' place.
            If sLa <> "" Then
                If bgEz_LayerExit(sLa) Then L.Layer = sLa
            End If

            If sLt <> "" Then
                If bgEz_LineTypeExit(sLt) Then L.Linetype = sLt
            End If
            L.Update()
            L = Nothing

            Exit Sub

        End If

    End Sub

End Module
