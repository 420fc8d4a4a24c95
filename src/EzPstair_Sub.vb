' Runs the settings side of a command: it loads the last-used parameters from the AutoCAD user
' string variable users5 into the public module fields, shows one modal dialog chosen from those
' fields, and writes the fields back to users5 afterward. The module fields are the shared state:
' the dialogs can read and change them while open, and two flags report the outcome. Reading must
' finish before the loop starts so that the dialog choice uses the restored type and mode values.
' The loop opens another dialog whenever the switch flag ends up set, and the final write always
' happens, even after a cancel.
Imports System
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Imports System.Math

''' <summary>
''' Public module fields are reachable from the whole project and keep their values for as long as
''' the assembly stays loaded, so values not reset in EzPstair_Main carry over from the previous
''' call.
''' </summary>
Module EzPstair_Sub
    Public gEzPstair_Strwid As Single
    Public gEzPstair_Strwid2 As Single
    Public gEzPstair_StrDep As Single
    Public gEzPstair_StrDep2 As Single
    ''' <summary>
    ''' Never read from or written to users5; EzPstair_Main derives it from gEzPstair_Strwid2 and
    ''' iEzPstair_StepNo2 before each dialog opens.
    ''' </summary>
    Public gEzPstair_StepDep As Single
    Public gEzPstair_StepDep2 As Single
    Public gEzPstair_HrShift As Single
    Public gEzPstair_HrTh As Single
    Public gEzPstair_HrOver As Single
    Public gEzPstair_HrHole As Single
    Public iEzPstair_StepNo As Integer
    Public iEzPstair_StepNo2 As Integer
    Public iEzPstair_Ptype As Integer
    Public bEzPstair_HrOnOff As Boolean
    Public bEzPstair_SlideOnOff As Boolean
    Public bEzPstair_IsSFT As Boolean

    ''' <summary>
    ''' Value 1 picks the _3P family of dialogs and any other value picks the plain family; it has
    ''' no default below, so with no saved field it keeps its previous value, starting at 0.
    ''' </summary>
    Public iEzPstair_3P As Integer
    ''' <summary>
    ''' Reset to False before each dialog, so it can only be True if it was set while that dialog
    ''' was open; it decides whether the real type number or 0 is saved.
    ''' </summary>
    Public bEzPstair_OK As Boolean
    ''' <summary>
    ''' Reset to False before each dialog; if it is True when the dialog closes, the loop opens
    ''' another dialog from the current field values.
    ''' </summary>
    Public bEzPstair_SwitchMode As Boolean

    Public Sub EzPstair_Main()

        Dim i, iLen, iNum As Integer
        Dim sCom As String
        Dim iDiaReturn As System.Windows.Forms.DialogResult
        Dim bLoop As Boolean

        ' Takes the in-process handle of the AutoCAD instance that loaded the plug-in.
        AcadApp = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
        Thisdrawing = AcadApp.ActiveDocument

        ' These defaults survive only for fields that the saved string does not supply. Example: a
        ' saved string with 3 fields overrides just the first three values. The three flags and
        ' iEzPstair_3P are not reset here.
        gEzPstair_Strwid = 210
        gEzPstair_StrDep = 210
        gEzPstair_Strwid2 = 60
        gEzPstair_StrDep2 = 60
        gEzPstair_StepDep = 30
        gEzPstair_HrShift = 5
        gEzPstair_HrTh = 5
        gEzPstair_HrOver = 8
        gEzPstair_HrHole = 10
        iEzPstair_StepNo = 8
        iEzPstair_StepNo2 = 8
        iEzPstair_Ptype = 1

        '設定変数の取得（前回の値）
        Dim sUsrVal As String
        ' Expected layout is 16 comma-separated fields in the order of the Case numbers below: 13
        ' numeric values, then three flags written as 1 or 0.
        sUsrVal = CStr(Core.Application.GetSystemVariable("users5"))
        iLen = Len(sUsrVal)
        iNum = 0
        sCom = ""
        ' Walks the string one character at a time, collecting characters in sCom until a comma
        ' closes the field. A field without a trailing comma is handled after the loop.
        For i = 1 To iLen
            If Mid(sUsrVal, i, 1) = "," Then
                iNum = iNum + 1
                ' Field numbers above 16 match no Case and are ignored. An empty field between two
                ' commas reaches Val as "", which gives 0 and overwrites the default. Val reads
                ' leading digits and ignores leading spaces, and CInt rounds the result.
                Select Case iNum
                    Case 1
                        gEzPstair_Strwid = CSng(Val(sCom))
                    Case 2
                        gEzPstair_StrDep = CSng(Val(sCom))
                    Case 3
                        gEzPstair_Strwid2 = CSng(Val(sCom))
                    Case 4
                        gEzPstair_StrDep2 = CSng(Val(sCom))
                    Case 5
                        gEzPstair_StepDep = CSng(Val(sCom))
                    Case 6
                        gEzPstair_HrShift = CSng(Val(sCom))
                    Case 7
                        gEzPstair_HrTh = CSng(Val(sCom))
                    Case 8
                        gEzPstair_HrOver = CSng(Val(sCom))
                    Case 9
                        gEzPstair_HrHole = CSng(Val(sCom))
                    Case 10
                        iEzPstair_StepNo = CInt(Val(sCom))
                    Case 11
                        iEzPstair_StepNo2 = CInt(Val(sCom))
                    Case 12
                        iEzPstair_Ptype = CInt(Val(sCom))
                    Case 13
                        iEzPstair_3P = CInt(Val(sCom))
                    Case 14
                        ' Flags need the exact text "1"; " 1", "1.0" or anything else reads as
                        ' False.
                        If sCom = "1" Then
                            bEzPstair_HrOnOff = True
                        Else
                            bEzPstair_HrOnOff = False
                        End If
                    Case 15
                        If sCom = "1" Then
                            bEzPstair_SlideOnOff = True
                        Else
                            bEzPstair_SlideOnOff = False
                        End If
                    Case 16
                        If sCom = "1" Then
                            bEzPstair_IsSFT = True
                        Else
                            bEzPstair_IsSFT = False
                        End If
                End Select
                ' Clearing sCom here keeps the next field from starting with this field's
                ' characters.
                sCom = ""
            Else
                sCom = sCom & Mid(sUsrVal, i, 1)
            End If
        Next i
        ' Handles the last field, which normally has no comma after it (the writer below ends with
        ' the flag and no comma). If the string ends in a comma, sCom is empty and nothing more is
        ' assigned.
        If sCom <> "" Then
            iNum = iNum + 1
            Select Case iNum
                Case 1
                    gEzPstair_Strwid = CSng(Val(sCom))
                Case 2
                    gEzPstair_StrDep = CSng(Val(sCom))
                Case 3
                    gEzPstair_Strwid2 = CSng(Val(sCom))
                Case 4
                    gEzPstair_StrDep2 = CSng(Val(sCom))
                Case 5
                    gEzPstair_StepDep = CSng(Val(sCom))
                Case 6
                    gEzPstair_HrShift = CSng(Val(sCom))
                Case 7
                    gEzPstair_HrTh = CSng(Val(sCom))
                Case 8
                    gEzPstair_HrOver = CSng(Val(sCom))
                Case 9
                    gEzPstair_HrHole = CSng(Val(sCom))
                Case 10
                    iEzPstair_StepNo = CInt(Val(sCom))
                Case 11
                    iEzPstair_StepNo2 = CInt(Val(sCom))
                Case 12
                    iEzPstair_Ptype = CInt(Val(sCom))
                Case 13
                    iEzPstair_3P = CInt(Val(sCom))
                Case 14
                    If sCom = "1" Then
                        bEzPstair_HrOnOff = True
                    Else
                        bEzPstair_HrOnOff = False
                    End If
                Case 15
                    If sCom = "1" Then
                        bEzPstair_SlideOnOff = True
                    Else
                        bEzPstair_SlideOnOff = False
                    End If
                Case 16
                    If sCom = "1" Then
                        bEzPstair_IsSFT = True
                    Else
                        bEzPstair_IsSFT = False
                    End If
            End Select
        End If

        bLoop = True
        While bLoop
            ' Both flags are cleared on every pass, so a value left over from an earlier dialog
            ' cannot repeat the loop or mark the run as confirmed.
            bEzPstair_SwitchMode = False
            bEzPstair_OK = False

            ' Recomputed on each pass so that a dialog that changed gEzPstair_Strwid2 or
            ' iEzPstair_StepNo2 before switching sees the new value. Example with defaults: 60 /
            ' (8 - 1) ≈ 8.571. This is Single division, so a step count of 1 gives infinity
            ' instead of an exception.
            gEzPstair_StepDep2 = gEzPstair_Strwid2 / (iEzPstair_StepNo2 - 1)
            If iEzPstair_3P = 1 Then
                ' Only types 1 to 5 have a dialog; type 0, which a cancel writes, opens the type 1
                ' dialog. Any other type shows nothing and leaves the loop with bEzPstair_OK False.
                Select Case iEzPstair_Ptype
                    ' Inside each type, bEzPstair_IsSFT picks the _SFT form; each branch shows the
                    ' form modally and waits for it to close.
                    Case 0, 1
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstair As New EzPstair_3P_SFT
                            iDiaReturn = frmEzPstair.ShowDialog()
                            frmEzPstair = Nothing
                        Else
                            Dim frmEzPstair As New EzPstair_3P
                            iDiaReturn = frmEzPstair.ShowDialog()
                            frmEzPstair = Nothing
                        End If
                    Case 2
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstair2 As New EzPstair2_3P_SFT
                            iDiaReturn = frmEzPstair2.ShowDialog()
                            frmEzPstair2 = Nothing
                        Else
                            Dim frmEzPstair2 As New EzPstair23P
                            iDiaReturn = frmEzPstair2.ShowDialog()
                            frmEzPstair2 = Nothing
                        End If
                    Case 3
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstairT As New EzPstairT_3P_SFT
                            iDiaReturn = frmEzPstairT.ShowDialog()
                            frmEzPstairT = Nothing
                        Else
                            Dim frmEzPstairT As New EzPstairT_3P
                            iDiaReturn = frmEzPstairT.ShowDialog()
                            frmEzPstairT = Nothing
                        End If
                    Case 4
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstairS As New EzPstairS_3P_SFT
                            iDiaReturn = frmEzPstairS.ShowDialog()
                            frmEzPstairS = Nothing
                        Else
                            Dim frmEzPstairS As New EzPstairS_3P
                            iDiaReturn = frmEzPstairS.ShowDialog()
                            frmEzPstairS = Nothing
                        End If
                    Case 5
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstairL As New EzPstairL_3P_SFT
                            iDiaReturn = frmEzPstairL.ShowDialog()
                            frmEzPstairL = Nothing
                        Else
                            Dim frmEzPstairL As New EzPstairL_3P
                            iDiaReturn = frmEzPstairL.ShowDialog()
                            frmEzPstairL = Nothing
                        End If
                End Select
            Else
                ' Same type-to-form mapping as above, using the forms that have no _3P in their
                ' names.
                Select Case iEzPstair_Ptype
                    Case 0, 1
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstair As New EzPstair_SFT
                            iDiaReturn = frmEzPstair.ShowDialog()
                            frmEzPstair = Nothing
                        Else
                            Dim frmEzPstair As New EzPstair
                            iDiaReturn = frmEzPstair.ShowDialog()
                            frmEzPstair = Nothing
                        End If
                    Case 2
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstair2 As New EzPstair2_SFT
                            iDiaReturn = frmEzPstair2.ShowDialog()
                            frmEzPstair2 = Nothing
                        Else
                            Dim frmEzPstair2 As New EzPstair2
                            iDiaReturn = frmEzPstair2.ShowDialog()
                            frmEzPstair2 = Nothing
                        End If
                    Case 3
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstairT As New EzPstairT_SFT
                            iDiaReturn = frmEzPstairT.ShowDialog()
                            frmEzPstairT = Nothing
                        Else
                            Dim frmEzPstairT As New EzPstairT
                            iDiaReturn = frmEzPstairT.ShowDialog()
                            frmEzPstairT = Nothing
                        End If
                    Case 4
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstairS As New EzPstairS_SFT
                            iDiaReturn = frmEzPstairS.ShowDialog()
                            frmEzPstairS = Nothing
                        Else
                            Dim frmEzPstairS As New EzPstairS
                            iDiaReturn = frmEzPstairS.ShowDialog()
                            frmEzPstairS = Nothing
                        End If
                    Case 5
                        If bEzPstair_IsSFT Then
                            Dim frmEzPstairL As New EzPstairL_SFT
                            iDiaReturn = frmEzPstairL.ShowDialog()
                            frmEzPstairL = Nothing
                        Else
                            Dim frmEzPstairL As New EzPstairL
                            iDiaReturn = frmEzPstairL.ShowDialog()
                            frmEzPstairL = Nothing
                        End If
                End Select
            End If
            ' Only a switch request repeats the loop, so a dialog that changes iEzPstair_3P,
            ' iEzPstair_Ptype or bEzPstair_IsSFT and sets the flag leads to a different form on
            ' the next pass.
            If bEzPstair_SwitchMode Then
                bLoop = True
            Else
                bLoop = False
            End If
        End While

        ' Both branches save every field in the same order the reader expects. The only difference
        ' is field 12, the type.
        If bEzPstair_OK Then
            '設定変数の更新（今回の値）
            sUsrVal = ""
            ' Str puts a leading space before non-negative numbers, so 210 becomes " 210". The
            ' reader's Val skips that space, so the values read back unchanged.
            sUsrVal = sUsrVal & Str(gEzPstair_Strwid) & "," & Str(gEzPstair_StrDep) & "," & Str(gEzPstair_Strwid2) & "," & Str(gEzPstair_StrDep2) & "," & Str(gEzPstair_StepDep) & "," & Str(gEzPstair_HrShift) & "," & Str(gEzPstair_HrTh) & "," & Str(gEzPstair_HrOver) & "," & Str(gEzPstair_HrHole) & "," & Str(iEzPstair_StepNo) & "," & Str(iEzPstair_StepNo2) & "," & Str(iEzPstair_Ptype) & "," & Str(iEzPstair_3P) & ","
            ' Flags are written as bare "1" or "0" rather than through Str, so they match the
            ' exact "1" test when read back.
            If bEzPstair_HrOnOff = True Then
                sUsrVal = sUsrVal & "1" & ","
            Else
                sUsrVal = sUsrVal & "0" & ","
            End If
            If bEzPstair_SlideOnOff = True Then
                sUsrVal = sUsrVal & "1" & ","
            Else
                sUsrVal = sUsrVal & "0" & ","
            End If
            If bEzPstair_IsSFT = True Then
                ' No comma follows the last flag, which is why the reader has its separate block
                ' after the loop.
                sUsrVal = sUsrVal & "1"
            Else
                sUsrVal = sUsrVal & "0"
            End If
            ' Saves the confirmed settings for the next call, including the chosen type.
            Core.Application.SetSystemVariable("users5", sUsrVal)
        Else
            '設定変数の更新（今回の値）
            sUsrVal = ""
            ' The literal ",0," puts 0 in the type slot. On the next run that opens the type 1
            ' dialog, while the other values, as the dialog left them, are kept.
            sUsrVal = sUsrVal & Str(gEzPstair_Strwid) & "," & Str(gEzPstair_StrDep) & "," & Str(gEzPstair_Strwid2) & "," & Str(gEzPstair_StrDep2) & "," & Str(gEzPstair_StepDep) & "," & Str(gEzPstair_HrShift) & "," & Str(gEzPstair_HrTh) & "," & Str(gEzPstair_HrOver) & "," & Str(gEzPstair_HrHole) & "," & Str(iEzPstair_StepNo) & "," & Str(iEzPstair_StepNo2) & ",0," & Str(iEzPstair_3P) & ","
            If bEzPstair_HrOnOff = True Then
                sUsrVal = sUsrVal & "1" & ","
            Else
                sUsrVal = sUsrVal & "0" & ","
            End If
            If bEzPstair_SlideOnOff = True Then
                sUsrVal = sUsrVal & "1" & ","
            Else
                sUsrVal = sUsrVal & "0" & ","
            End If
            If bEzPstair_IsSFT = True Then
                sUsrVal = sUsrVal & "1"
            Else
                sUsrVal = sUsrVal & "0"
            End If
            ' Written on the unconfirmed path as well, so changes made in a cancelled dialog still
            ' become the next call's starting values.
            Core.Application.SetSystemVariable("users5", sUsrVal)
        End If

        ' Drops the drawing reference taken at the start, so it is not kept until the next call.
        Thisdrawing = Nothing

    End Sub

End Module
