' Holds the library state shared with the dialogs and runs the actions they choose. EzUserLib_Main
' keeps reopening the EzUserLib dialog and, after each non-Cancel close, dispatches on
' igFormSelNum. The actions insert a block, make a preview and drawing from a selection,
' batch-convert numbered drawings, or save category names. Each entry is a pair ezuNN-K.wmf and
' ezuNN-K.dwg in folder usrlibNN under sgEzUserLibPath, with K = (page - 1) * 50 + box. Category
' names live in ezuserlibcat.txt in the database folder.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Geometry
Imports System.Reflection
Module EzUserLib_Sub
#Region " 變數宣告 "
    Public sgEzUserLibPath As String
    Public igEzUserLibTotCatNum As Integer
    Public igEzUserLibCurCatNum As Integer
    Public igEzUserLibCurCatSubNum As Integer

    Public Const igEzUserLibMaxCatNum As Integer = 40
    ''' <summary>
    ''' Indices run 0 to 40; the shown code uses only 1 to 40, one slot per category.
    ''' </summary>
    Public sgEzUserLibCatName(igEzUserLibMaxCatNum) As String
    Public sgEzUserLibInsLayer_Default(igEzUserLibMaxCatNum) As String      '類別別預設插入圖層
    Public bgEzUserLibInsLayCtr As Boolean
    Public bgEzUserLibInsLayMod As Boolean
    Public sgEzUserLibInsLayer As String
    Public igEzUserLibImage_Click_Pre As Integer
    Public igEzUserLibImage_Click_Now As Integer
    Public igEzUserLibCurPage As Integer
    Public bgEzUserLibInsLayForce As Boolean
    Public igEzUserLibInsSca As Integer
    ''' <summary>
    ''' Action code set by the dialog before it closes: 1 batch, 2 preview, 3 save names, 4 insert.
    ''' </summary>
    Public igFormSelNum As Integer

#End Region
    ''' <summary>
    ''' Takes the in-process AutoCAD handle. Scale is reset only when not positive, so the last scale
    ''' carries over between calls. Page, category and click are reset each time.
    ''' </summary>
    Public Sub EzUserLib_Main()
        AcadApp = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
        Thisdrawing = AcadApp.ActiveDocument
        If igEzUserLibInsSca <= 0 Then igEzUserLibInsSca = 1
        igEzUserLibImage_Click_Pre = 0
        igEzUserLibImage_Click_Now = 1
        bgEzUserLibInsLayForce = False
        igEzUserLibCurPage = 1
        igEzUserLibCurCatNum = 1
        igFormSelNum = 0
        Dim lResult As DialogResult
        Dim bCtnLoop As Boolean = True

        While bCtnLoop
            ' A fresh dialog is built on each pass, and its choices survive only through the
            ' module fields.
            Dim oEzUserLib As EzUserLib = New EzUserLib
            lResult = oEzUserLib.ShowDialog()
            If lResult = DialogResult.Cancel Then
                bCtnLoop = False
            Else
                ' igFormSelNum is not cleared inside the loop, so an OK close that sets no code
                ' repeats the previous action. A code outside 1 to 4 does nothing and the dialog
                ' reopens.
                Select Case igFormSelNum
                    Case 1
                        EzUserLib_Batch()    '批插檔案
                    Case 2
                        EzUserLib_MkImage()  '生成預視圖
                    Case 3
                        EzUserLib_WriteCatName()  '寫入類別名稱       
                    Case 4
                        EzUserLib_InsBlock()  '插入單一圖塊
                End Select
            End If
            oEzUserLib = Nothing
        End While
        Thisdrawing = Nothing
    End Sub

    Private Sub EzUserLib_InsBlock()
        Dim bGum As Boolean
        Dim dInsPt As Point3d
        Dim dPt(2) As Double
        Dim sgFileName As String
        '尋找模組檔名
        If igEzUserLibCurCatNum < 10 Then
            sgFileName = sgEzUserLibPath & "\usrlib0" & igEzUserLibCurCatNum & "\ezu0" & igEzUserLibCurCatNum & "-" & ((igEzUserLibCurPage - 1) * 50) + igEzUserLibImage_Click_Now

        Else
            sgFileName = sgEzUserLibPath & "\usrlib" & igEzUserLibCurCatNum & "\ezu" & igEzUserLibCurCatNum & "-" & ((igEzUserLibCurPage - 1) * 50) + igEzUserLibImage_Click_Now

        End If
        sgFileName = sgFileName & ".dwg"

        bGum = True
        ' Asks for points and inserts one copy per point until GetPoint raises an error, as it
        ' does when the prompt is cancelled; the dialog then reopens.
        While bGum
            Try
                dPt = Thisdrawing.Utility.GetPoint(, "\n插入點 ?? ")
            Catch
                bGum = False
            End Try
            If bGum Then
                dInsPt = New Point3d(dPt(0), dPt(1), dPt(2))
                gEz_NewBlockFromFile(sgFileName, dInsPt, igEzUserLibInsSca, 0, sgEzUserLibInsLayer)
            End If
        End While
    End Sub

    Private Sub EzUserLib_Batch()
        Dim iCatNum As Integer = igEzUserLibCurCatNum
        Dim sPath As String
        Dim i As Integer
        Dim sPartFilePath As String
        Dim sPicFilePath As String
        Dim sDwgFilePath As String
        Dim ipBlockRef As Common.AcadBlockReference
        Dim vInsPt As Object
        Dim dInsBasePt(2) As Double
        Dim bAddssuc As Boolean = True
        Dim ssComponents As AcadSelectionSet
        Dim sBakFileName As String

        ' AutoCAD refuses to add a selection set under an existing name, so an old ssuserlib is
        ' deleted first. Setting i to Count then ends the loop, because the collection has just
        ' shrunk.
        For i = 0 To Thisdrawing.SelectionSets.Count - 1
            If Thisdrawing.SelectionSets.Item(i).Name = "ssuserlib" Then
                ssComponents = Thisdrawing.SelectionSets.Item(i)
                ssComponents.Delete()
                i = Thisdrawing.SelectionSets.Count
            End If
        Next i
        If bAddssuc = True Then ssComponents = Thisdrawing.SelectionSets.Add("ssuserlib")
        ssComponents.Clear()
        dInsBasePt(0) = 0 : dInsBasePt(1) = 0 : dInsBasePt(2) = 0
        vInsPt = dInsBasePt

        If iCatNum < 10 Then
            sPath = sgEzUserLibPath & "\usrlib0" & iCatNum
            sBakFileName = "\ezu0" & iCatNum & "-"
        Else
            sPath = sgEzUserLibPath & "\usrlib" & iCatNum
            sBakFileName = "\ezu" & iCatNum & "-"
        End If

        ' Scans source drawings 1.dwg to 1000.dwg in the category folder and skips missing
        ' numbers. In category 3, 7.dwg becomes ezu03-7.wmf and ezu03-7.dwg (page 1, box 7), and
        ' 57.dwg lands on page 2, box 7.
        For i = 1 To 1000
            sPartFilePath = sPath & "\" & i & ".dwg"
            sPicFilePath = sPath & sBakFileName & i
            sDwgFilePath = sPath & sBakFileName & i & ".dwg"
            If bgEzFile_FileExist(sPartFilePath) = True Then
                ' The drawing is inserted at the origin only to be pictured: zoom and regen frame
                ' it, everything in the drawing is selected and exported, then the reference is
                ' deleted and the source copied over any existing entry.
                ipBlockRef = Thisdrawing.ModelSpace.InsertBlock(vInsPt, sPartFilePath, 1, 1, 1, 0)
                Thisdrawing.Application.ZoomExtents()
                Thisdrawing.Regen(Common.AcRegenType.acActiveViewport)
                ssComponents.Clear()
                ssComponents.Select(Common.AcSelect.acSelectionSetAll)
                If ssComponents.Count > 0 Then
                    Thisdrawing.Export(sPicFilePath, "wmf", ssComponents)
                End If
                ipBlockRef.Delete()
                bgEzFile_CopyFile(sPartFilePath, sDwgFilePath, True)
            Else

            End If
        Next

    End Sub

    Private Sub EzUserLib_MkImage()
        Dim bAddssuc As Boolean = True
        Dim ssComponents As AcadSelectionSet
        Dim i As Integer
        Dim dInsBasePt(2) As Double
        Dim dExpPt(2) As Double
        dExpPt(0) = 0 : dExpPt(1) = 0 : dExpPt(2) = 0
        bAddssuc = True
        Dim sPicFilePath As String
        Dim vInsPt As Object
        Dim ssInsObj As AcadEntity
        '---------------------------------------
        For i = 0 To Thisdrawing.SelectionSets.Count - 1
            If Thisdrawing.SelectionSets.Item(i).Name = "ssuserlib" Then
                ssComponents = Thisdrawing.SelectionSets.Item(i)
                ssComponents.Delete()
                i = Thisdrawing.SelectionSets.Count
            End If
        Next i
        If bAddssuc = True Then ssComponents = Thisdrawing.SelectionSets.Add("ssuserlib")
        ssComponents.Clear()
        ' With On Error Resume Next, a failed prompt does not stop the code. An empty selection
        ' ends the action, and so does a GetPoint result that is Nothing or not a Double array.
        On Error Resume Next
        ssComponents.SelectOnScreen()
        If ssComponents.Count = 0 Then
            Exit Sub
        End If
        On Error Resume Next
        vInsPt = Thisdrawing.Utility.GetPoint(, "\n插入基準點 : ??")

        If TypeName(vInsPt) = "Nothing" Then
            Exit Sub
        ElseIf TypeName(vInsPt) = "Double()" Then
            ' Only X and Y of the picked base point are kept; Z is forced to 0.
            dInsBasePt(0) = CDbl(vInsPt(0))   'PICK.X
            dInsBasePt(1) = CDbl(vInsPt(1))   'PICK.Y
            dInsBasePt(2) = 0 'PICK.Z
        Else
            Exit Sub
        End If
        ' The target is the clicked box on the current page, the same entry EzUserLib_InsBlock
        ' later inserts.
        If igEzUserLibCurCatNum < 10 Then
            sPicFilePath = sgEzUserLibPath & "\usrlib0" & igEzUserLibCurCatNum & "\ezu0" & igEzUserLibCurCatNum & "-" & (igEzUserLibCurPage - 1) * 50 + igEzUserLibImage_Click_Now
        Else
            sPicFilePath = sgEzUserLibPath & "\usrlib" & igEzUserLibCurCatNum & "\ezu" & igEzUserLibCurCatNum & "-" & (igEzUserLibCurPage - 1) * 50 + igEzUserLibImage_Click_Now
        End If
        Thisdrawing.Export(sPicFilePath, "wmf", ssComponents)
        ' The preview is exported in place first. Then the selection is moved so the picked point
        ' sits at the origin of the drawing Wblock writes; a base of (100, 50) shifts every entity
        ' by (-100, -50).
        For Each ssInsObj In ssComponents
            ssInsObj.Move(dInsBasePt, dExpPt)
        Next

        Thisdrawing.Wblock(sPicFilePath & ".dwg", ssComponents)

        ' Moving back restores the original positions, so the current drawing is left as it was.
        For Each ssInsObj In ssComponents
            ssInsObj.Move(dExpPt, dInsBasePt)
        Next
        ssComponents = Nothing
    End Sub
    ''' <summary>
    ''' Lines starting with # are skipped. The nth remaining line names category n, a blank one
    ''' included, lines past 40 are dropped, and categories without a line get an empty name.
    ''' </summary>
    Public Sub EzUserLib_ReadCatName()
        Dim vLineAry As List(Of String)
        Dim i As Integer
        Dim sLineData As String
        ' Names come from the database folder, not from the library folder under sgEzUserLibPath.
        vLineAry = bgEzFile_ReadTxtFile(sgEzDataBasePath & "\ezuserlibcat.txt")

        For i = 1 To igEzUserLibMaxCatNum
            sgEzUserLibCatName(i) = ""
        Next i

        i = 0
        For Each sLineData In vLineAry
            If Mid(sLineData, 1, 1) = "#" Then Continue For
            i = i + 1
            If i < 41 Then sgEzUserLibCatName(i) = sLineData
        Next
        vLineAry = Nothing
    End Sub
    ''' <summary>
    ''' Loads a preview picture. Mono's image loader takes no backslashes, so the path is passed
    ''' through EzUtl_ChkFileBackSlash first.
    ''' </summary>
    Public Function EzUserLib_LoadImage(ByVal sPicFile As String) As System.Drawing.Image
        Return System.Drawing.Image.FromFile(EzUtl_ChkFileBackSlash(sPicFile))
    End Function
    ''' <summary>
    ''' Writes exactly forty lines, slot 1 first and with no # lines, so EzUserLib_ReadCatName reads
    ''' them back into the same slots. A name that itself starts with # would be skipped on reading
    ''' and move every later name up one slot.
    ''' </summary>
    Public Sub EzUserLib_WriteCatName()
        Dim vLineAry As List(Of String)
        Dim i As Integer
        vLineAry = New List(Of String)
        For i = 1 To igEzUserLibMaxCatNum
            vLineAry.Add(sgEzUserLibCatName(i))
        Next i

        bgEzFile_WriteTxtFile(sgEzDataBasePath & "\ezuserlibcat.txt", vLineAry)

        vLineAry = Nothing
    End Sub
End Module
