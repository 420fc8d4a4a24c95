' Turns pasted survey text into AutoCAD annotations, and keeps doing so until the user cancels the
' EzLandCoordtrans dialog. EzLandCoordtrans_Main shows the dialog and hands the shared string
' sEzLand_TextCont to sEzLand_ChkBigFons. That function keeps only purely numeric lines of four
' fields and changes their separators to commas. sEzLand_DrawSite then reads those lines as name,
' label, easting and northing, scales the coordinates by USERI2 and writes three stacked texts at
' each point. It also passes consecutive points of a same-name group to gEz_NewLine and labels
' each group at the mean of its points, after which the view is zoomed to extents.
Imports Microsoft.VisualBasic
Imports System
Imports System.Math
Imports acapp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Collections.CollectionBase

Module EzLandCoordtrans_Sub
    ''' <summary>
    ''' Shared between the dialog and this module, and read after every dialog close that is not a
    ''' Cancel.
    ''' </summary>
    Public sEzLand_TextCont As String

    'Main entry point where we can call other subs like a traditional
    'console application.
    Public Sub EzLandCoordtrans_Main()
        ' Takes the in-process handle of the AutoCAD instance that loaded the plug-in.
        AcadApp = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
        Thisdrawing = AcadApp.ActiveDocument

        Dim ret As DialogResult
        Dim sTmpTxt As String
        Dim ckContinue As Boolean = True

        ' Cleared only once, before the loop, so text from an earlier pass stays in place unless
        ' the dialog replaces it.
        sEzLand_TextCont = ""
        While ckContinue = True
            Dim dlgObj1 As New EzLandCoordtrans
            ret = dlgObj1.ShowDialog()

            If ret = Windows.Forms.DialogResult.Cancel Then
                ckContinue = False
            Else
                If sEzLand_TextCont <> "" Then
                    ' An empty result means no line passed the filter, so nothing is drawn or
                    ' zoomed.
                    sTmpTxt = sEzLand_ChkBigFons(sEzLand_TextCont)
                    If sTmpTxt <> "" Then
                        sEzLand_DrawSite(sTmpTxt)
                        Thisdrawing.Application.ZoomExtents()
                    End If
                End If
            End If
            dlgObj1 = Nothing
        End While

        Thisdrawing = Nothing
    End Sub

    ''' <summary>
    ''' Walks the text one character at a time and builds the current line in Tmp. Digits, '.', '-'
    ''' and carriage returns are kept, a comma or space becomes a comma and is counted, and any
    ''' other character marks the line as text. A line is kept only if it is unmarked and has
    ''' exactly three separators. For example, "1 2 12.5 30.25" becomes "1,2,12.5,30.25", while
    ''' "P1,2,12.5,30.25" is dropped for its letter and "1,,2,3,4" for having four separators.
    ''' </summary>
    Private Function sEzLand_ChkBigFons(sS1 As String) As String
        Dim sTmpTxt As String
        Dim ii, jj, kk As Integer
        Dim Tmp As String
        Dim totNum As Integer

        Dim ckTxt As Boolean = False
        totNum = 0
        Tmp = ""

        sTmpTxt = ""
        jj = Len(sS1)

        For ii = 1 To jj
            Select Case Asc(Mid(sS1, ii, 1))
                Case 13
                    Tmp = Tmp & Mid(sS1, ii, 1)
                Case 10
                    ' A line feed ends a line; the carriage return already kept in Tmp stays ahead
                    ' of the new line feed, so CRLF input comes out as CRLF.
                    If Not ckTxt And totNum = 3 Then
                        sTmpTxt = sTmpTxt & Tmp & vbLf
                    End If
                    Tmp = ""
                    totNum = 0
                    ckTxt = False
                Case 46
                    Tmp = Tmp & "."
                Case 45
                    Tmp = Tmp & "-"
                Case 44, 32
                    Tmp = Tmp & ","
                    totNum = totNum + 1
                Case Else
                    kk = Asc(Mid(sS1, ii, 1))
                    If kk > 47 And kk < 58 Then Tmp = Tmp & Mid(sS1, ii, 1) Else ckTxt = True
            End Select
        Next

        If Len(Tmp) > 0 Then
            ' A last line with no line feed is closed with a carriage return, which
            ' sEzLand_DrawSite needs in order to finish a point.
            If Not ckTxt And totNum = 3 Then sTmpTxt = sTmpTxt & Tmp & vbCr
        End If

        sEzLand_ChkBigFons = sTmpTxt

    End Function

    ''' <summary>
    ''' Parses the comma lines field by field: the first comma stores the name, the second the
    ''' label, the third the easting, and the carriage return the northing, after which the point is
    ''' drawn. Points are grouped by consecutive equal names. EDX, NOX and TotNum sum the group's
    ''' scaled coordinates, while Tmp1 and BasePS hold its previous and first points.
    ''' </summary>
    Private Sub sEzLand_DrawSite(sS1 As String)

        Dim Tmp As String
        Dim Cntr, ii, LenP As Integer
        Dim NName As String
        Dim BasePS(0 To 2) As Double
        Dim ckEq, isNewLine As Boolean
        Dim ED As String
        Dim EDX, NOX As Double
        Dim NName2, ED2, NO2 As String
        Dim Tmp1(0 To 2), Tmp2(0 To 2), Tmp3(0 To 2) As Double
        Dim TotNum As Integer
        Dim ED1, NO1 As Double
        Dim InsP(0 To 2) As Double
        Dim aObj2 As Autodesk.AutoCAD.Interop.Common.AcadText
        Dim ckText As String
        Dim ckTxtS As Double
        Dim Unit_Str As Integer
        ' USERI2 picks the scale: 1 gives x100, 2 gives x1000 and 3 gives x1; any other value,
        ' such as the default 0, is read as 1. E.g. with 2, an easting of 12.5 is drawn at 12500.
        Select Case acapp.GetSystemVariable("useri2")
            Case 1
                Unit_Str = 100
            Case 2
                Unit_Str = 1000
            Case 3
                Unit_Str = 1
            Case Else
                Unit_Str = 100
        End Select
        ckTxtS = CDbl(acapp.GetSystemVariable("textsize"))

        LenP = Len(sS1)
        ckEq = False
        Cntr = 0
        Tmp = ""
        isNewLine = True

        ckText = ""
        EDX = 0
        NOX = 0
        TotNum = 0
        NName = ""
        ED = ""
        ED2 = ""
        NO2 = ""

        For ii = 1 To LenP
            If Asc(Mid(sS1, ii, 1)) = 13 Then ckEq = True

            Select Case Asc(Mid(sS1, ii, 1))
                Case 44
                    Cntr = Cntr + 1
                    Select Case Cntr
                        Case 1
                            NName = Tmp

                            If ckText = "" Then ckText = Tmp
                        Case 2
                            ED = Tmp
                        Case 3
                            ' Val reads the leading number, so an empty field gives 0; the raw
                            ' text is kept in ED2 for the label.
                            ED1 = Val(Tmp) * Unit_Str
                            ED2 = Tmp
                            EDX = EDX + ED1
                    End Select
                    Tmp = ""
                Case 13
                    NO1 = Val(Tmp) * Unit_Str
                    NO2 = Tmp
                    NOX = NOX + NO1

                    ckEq = True

                    Tmp = ""
                    Cntr = 0
                Case 10
                Case Else
                    Tmp = Tmp & Mid(sS1, ii, 1)
            End Select

            ' The length checks stop anything being drawn before the first full record has been
            ' read.
            If ckEq And Len(NName) > 0 And Len(ED) > 0 And Len(ED2) > 0 And Len(NO2) > 0 Then

                ' A new name ends the previous group. EDX and NOX already include the current
                ' point, so it is subtracted before averaging; for example, points (100,200) and
                ' (300,400) put the group label at (200,300).
                If (ckText <> NName) Then
                    Tmp3(0) = (EDX - ED1) / TotNum
                    Tmp3(1) = (NOX - NO1) / TotNum
                    aObj2 = Thisdrawing.ModelSpace.AddText(ckText, Tmp3, ckTxtS)
                    EDX = ED1
                    NOX = NO1
                    ' Passes the previous group's last point and its first point to gEz_NewLine
                    ' before the new group starts.
                    gEz_NewLine(Tmp1, BasePS, 0, "", "")
                    isNewLine = True
                    ckText = NName
                    TotNum = 0
                End If
                TotNum = TotNum + 1

                InsP(0) = ED1
                InsP(1) = NO1
                InsP(2) = 0
                aObj2 = Thisdrawing.ModelSpace.AddText(NName, InsP, ckTxtS)
                ' Labels stack downward at steps of 1.5 text heights, with the unscaled input
                ' values shown in brackets last.
                InsP(1) = InsP(1) - (ckTxtS * 1.5)
                aObj2 = Thisdrawing.ModelSpace.AddText(ED, InsP, ckTxtS)
                NName2 = "(" & ED2 & "," & NO2 & ")"
                InsP(1) = InsP(1) - (ckTxtS * 1.5)
                aObj2 = Thisdrawing.ModelSpace.AddText(NName2, InsP, ckTxtS)

                ckEq = False

                If isNewLine Then

                    Tmp1(0) = ED1
                    Tmp1(1) = NO1
                    Tmp1(2) = 0

                    BasePS(0) = ED1
                    BasePS(1) = NO1
                    BasePS(2) = 0

                    Tmp3(0) = ED1
                    Tmp3(1) = NO1
                    Tmp3(2) = 0

                    isNewLine = False

                Else

                    Tmp2(0) = ED1
                    Tmp2(1) = NO1
                    Tmp2(2) = 0

                    ' Passes the previous and current points to gEz_NewLine, then makes the
                    ' current point the previous one.
                    gEz_NewLine(Tmp1, Tmp2, 0, "", "")

                    Tmp1(0) = ED1
                    Tmp1(1) = NO1
                    Tmp1(2) = 0

                    Tmp3(0) = (Tmp3(0) + ED1) / 2
                    Tmp3(1) = (Tmp3(1) + NO1) / 2
                End If
            End If

        Next
        ' The final group is finished here, since no later name change triggers it; the last
        ' point's texts are written again, each with an Update call.
        If Len(NName) > 0 And Len(ED) > 0 And Len(ED2) > 0 And Len(NO2) > 0 Then
            InsP(0) = ED1
            InsP(1) = NO1
            InsP(2) = 0
            aObj2 = Thisdrawing.ModelSpace.AddText(NName, InsP, ckTxtS)
            aObj2.Update()
            InsP(1) = InsP(1) - (ckTxtS * 1.5)
            aObj2 = Thisdrawing.ModelSpace.AddText(ED, InsP, ckTxtS)
            aObj2.Update()
            NName2 = "(" & ED2 & "," & NO2 & ")"
            InsP(1) = InsP(1) - (ckTxtS * 1.5)
            aObj2 = Thisdrawing.ModelSpace.AddText(NName2, InsP, ckTxtS)
            aObj2.Update()
            ckEq = False

            Tmp2(0) = ED1
            Tmp2(1) = NO1
            Tmp2(2) = 0
            gEz_NewLine(Tmp1, Tmp2, 0, "", "")
            ' Same closing step as at a name change, from the group's last point back to its
            ' first.
            gEz_NewLine(Tmp1, BasePS, 0, "", "")
            ' Unlike the in-loop case, no point from another group is in the sums, so they are
            ' divided directly.
            Tmp3(0) = EDX / TotNum
            Tmp3(1) = NOX / TotNum
            aObj2 = Thisdrawing.ModelSpace.AddText(ckText, Tmp3, ckTxtS)
        End If

    End Sub

End Module
