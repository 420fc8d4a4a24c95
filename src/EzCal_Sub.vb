' Runs an AutoCAD calculator loop: a modal EzCal dialog is shown again and again, and the action
' code it leaves in iEzCal_RtNum decides whether to pick text, write text, update the picked
' entities, or build rectangle, triangle or trapezoid area expressions from picked dimensions.
' Picking happens between dialogs through the shared selection set sSLast, which each pick routine
' recreates under the name ss1 and which EzCal_UpDateText later writes back into. Expressions
' travel as strings in the public sEzCal_ fields. EzCal_StrVal cleans such text and hands it to
' EzCal_StrToVal, which rejects malformed input with four checks, collapses parentheses innermost
' first into V-numbered slots, and lets EzCal_cal1 evaluate each flat piece with multiplication
' and division before addition and subtraction.
Option Explicit On
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Module EzCal_Sub
    ''' <summary>
    ''' Selection set shared by every pick routine and by EzCal_UpDateText; EzCal_Main sets it to
    ''' Nothing before every action except the update, so only the update sees the entities from an
    ''' earlier pick.
    ''' </summary>
    Private sSLast As AcadSelectionSet
    ''' <summary>
    ''' Action code chosen in the dialog and read by EzCal_Main: 1 picks text, 2 writes text, 3
    ''' updates the picked entities, 4 to 6 build rectangle, triangle and trapezoid area
    ''' expressions.
    ''' </summary>
    Public iEzCal_RtNum As Integer
    ''' <summary>
    ''' sEzCal_TextCont is the expression text that is written out or pushed back into entities,
    ''' sEzCal_CalText is the result appended after '=' when writing, and sEzCal_SelectTextCont
    ''' receives the text gathered by the last pick.
    ''' </summary>
    Public sEzCal_TextCont, sEzCal_CalText, sEzCal_SelectTextCont As String
    ''' <summary>
    ''' Pick option used by EzCal_SelText: give each picked value a leading sign.
    ''' </summary>
    Public bEzCal_PreWithAdd As Boolean
    Public bEzCal_FoLWithEqu As Boolean
    ''' <summary>
    ''' Pick option used by EzCal_SelText: end each picked value with CR LF.
    ''' </summary>
    Public bEzCal_FoLWithLF As Boolean
    Public bEzCal_AddM2, bEzCal_AddP As Boolean
    ''' <summary>
    ''' Pick options used by EzCal_SelText: keep only the part right of, or left of, '=' in each
    ''' picked value.
    ''' </summary>
    Public bEzCal_GetRight, bEzCal_GetLeft As Boolean
    ''' <summary>
    ''' Pick option used by EzCal_SelText: keep only digits, '+', '-' and '.'.
    ''' </summary>
    Public bEzCal_CalNumOnly As Boolean
    ''' <summary>
    ''' Raised by EzCal_Main before each shape pick, whether or not that pick yields an expression.
    ''' </summary>
    Public bEzCal_ReCal As Boolean
    ''' <summary>
    ''' Values of parenthesised groups, indexed by the number after 'V' in the rewritten expression;
    ''' EzCal_StrToVal writes them and EzCal_cal1 reads them back. Slots 1 to 100 are available per
    ''' expression.
    ''' </summary>
    Private dEzCal_Tmp_Value(100) As Double

    ''' <summary>
    ''' Each pass opens a fresh modal EzCal dialog. On-screen picking cannot run while it is open,
    ''' so the dialog closes, the chosen action runs, and the loop opens a new one. The loop ends on
    ''' Cancel or after text has been written by action 2.
    ''' </summary>
    Public Sub EzCal_Main()
        ' Binds the module-wide AcadApp and Thisdrawing that every pick and write routine below
        ' uses; they must be set before any of them runs.
        AcadApp = Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication
        Thisdrawing = AcadApp.ActiveDocument
        sEzCal_SelectTextCont = "" : sEzCal_TextCont = ""
        Dim bEzCADRuning As Boolean
        Dim f1 As System.Windows.Forms.DialogResult
        bEzCADRuning = True
        sSLast = Nothing
        While bEzCADRuning
            ' Reset before each dialog so that a dialog closed without choosing an action matches
            ' no Case and the loop simply reopens it.
            iEzCal_RtNum = 0 'return value
            Dim EzCal As EzCal = New EzCal()
            f1 = EzCal.ShowDialog
            If f1 = System.Windows.Forms.DialogResult.Cancel Then
                bEzCADRuning = False
            Else
                Dim s1 As String
                Select Case iEzCal_RtNum
                    Case 1
                        ' The previous set is dropped, but EzCal_SelText immediately creates a new
                        ' one and leaves it in sSLast for a later action 3.
                        sSLast = Nothing
                        EzCal_SelText()

                    Case 2
                        sSLast = Nothing
                        EzCal_WriteText()
                        bEzCADRuning = False
                    ' No reset here: EzCal_UpDateText writes into whatever entities the previous
                    ' pick left in sSLast.
                    Case 3
                        EzCal_UpDateText()
                    Case 4
                        sSLast = Nothing
                        bEzCal_ReCal = True
                        s1 = EzCal_SelRegDim()
                        ' An empty result means a round of picking yielded nothing, so the buffer
                        ' keeps its old value. When the dialog already holds text, the expression
                        ' gets a leading '+' so it reads as a further term, for example
                        ' '+3.00*1.50'.
                        If s1 <> "" Then
                            If sEzCal_TextCont = "" Then
                                sEzCal_SelectTextCont = s1
                            Else
                                sEzCal_SelectTextCont = "+" + s1
                            End If
                        End If
                    Case 5
                        sSLast = Nothing
                        bEzCal_ReCal = True
                        s1 = EzCal_SelTrangleDim()
                        If s1 <> "" Then
                            If sEzCal_TextCont = "" Then
                                sEzCal_SelectTextCont = s1
                            Else
                                sEzCal_SelectTextCont = "+" + s1
                            End If
                        End If
                    Case 6
                        sSLast = Nothing
                        bEzCal_ReCal = True
                        s1 = EzCal_SelTshapeDim()
                        If s1 <> "" Then
                            If sEzCal_TextCont = "" Then
                                sEzCal_SelectTextCont = s1
                            Else
                                sEzCal_SelectTextCont = "+" + s1
                            End If
                        End If
                End Select
            End If
            ' Releases the closed dialog before the next pass creates a new one.
            EzCal = Nothing
        End While
        Thisdrawing = Nothing
    End Sub

    ''' <summary>
    ''' Evaluates an arithmetic expression string and returns its value. When any of the four checks
    ''' rejects the text, it returns the sentinel -987654321.1234567 instead, and EzCal_StrVal
    ''' compares against that exact number.
    ''' </summary>
    Public Function EzCal_StrToVal(ByVal S1 As String) As Double
        Dim S2, sTmp_Val As String
        Dim Ttmp As Boolean
        Dim Ttmp1 As String
        Dim i, ii As Integer
        S2 = ""
        ' 'x' and 'X' are accepted as multiplication signs and rewritten to '*', so '2x3' becomes
        ' '2*3' before checking.
        For i = 1 To Len(S1)
            If Mid(S1, i, 1) = "x" Or Mid(S1, i, 1) = "X" Then
                S2 = S2 & "*"
            Else
                S2 = S2 & Mid(S1, i, 1)
            End If
        Next
        S1 = S2
        sTmp_Val = "Error"
        ' The checks run in order and stop at the first failure. Each returns True for a bad
        ' expression, so Ttmp stays False only when all four pass.
        Ttmp = EzCal_Chk1(S1)
        Ttmp1 = ""
        If Ttmp = True Then Ttmp1 = "1"
        If Ttmp = False Then
            Ttmp = EzCal_Chk2(S1)
            If Ttmp = True Then Ttmp1 = Ttmp1 & "2"
        End If
        If Ttmp = False Then
            Ttmp = EzCal_Chk3(S1)
            If Ttmp = True Then Ttmp1 = Ttmp1 & "3"
        End If
        If Ttmp = False Then
            Ttmp = EzCal_Chk4(S1)
            If Ttmp = True Then Ttmp1 = Ttmp1 & "4"
        End If
        If Ttmp = False Then
            Dim iEzCal_StarPos, iEzCal_EndPos, iEzCal_Count, S11 As Integer
            Dim bGoing As Boolean
            Dim S_Tmp_Cal As String
            bGoing = False
            iEzCal_Count = Len(S1)
            ' Parenthesis removal is only needed when the text contains '('; otherwise the whole
            ' string goes straight to EzCal_cal1.
            For i = 1 To iEzCal_Count
                If Mid(S1, i, 1) = "(" Then bGoing = True
            Next
            S11 = 0
            While bGoing = True
                iEzCal_Count = Len(S1)
                iEzCal_StarPos = 0 : iEzCal_EndPos = 0 : S_Tmp_Cal = ""
                ' Keeps the last '(' seen and stops at the first ')', which always gives an
                ' innermost pair with no brackets between them. Setting i to the count ends the
                ' For loop early, a pattern used throughout this module.
                For i = 1 To iEzCal_Count
                    If Mid(S1, i, 1) = "(" Then iEzCal_StarPos = i
                    If Mid(S1, i, 1) = ")" Then iEzCal_EndPos = i : i = iEzCal_Count
                Next
                ' The group's value is stored in slot S11, and the group, brackets included, is
                ' replaced by 'V' plus the slot number. For '2*(3+(1+1))', '1+1' becomes V1 (2),
                ' then '3+V1' becomes V2 (5), and finally '2*V2' evaluates to 10.
                S_Tmp_Cal = Mid(S1, iEzCal_StarPos + 1, iEzCal_EndPos - iEzCal_StarPos - 1)
                ' Slots are numbered from 1 on each call, so values from earlier calls are simply
                ' overwritten.
                S11 = S11 + 1
                dEzCal_Tmp_Value(S11) = EzCal_cal1(S_Tmp_Cal)
                sTmp_Val = Str(dEzCal_Tmp_Value(S11))
                S1 = Mid(S1, 1, iEzCal_StarPos - 1) + "V" + CStr(S11) + Mid(S1, iEzCal_EndPos + 1, iEzCal_Count - iEzCal_EndPos)
                iEzCal_Count = Len(S1)
                bGoing = False
                For i = 1 To iEzCal_Count
                    If Mid(S1, i, 1) = "(" Then bGoing = True
                Next
            End While
            ' Val turns EzCal_cal1's string result back into a Double.
            Return Val(EzCal_cal1(S1))
        Else
            Return -987654321.1234567
        End If
    End Function

    Private Function EzCal_Chk1(ByVal S1 As String) As Boolean
        'O 首字元必為 0123456789.+-/*(
        'O 尾字元必為 0123456789.)
        'O 不得有連續兩個「+-/*(CHR(42)」
        'O 不得有連續兩個「.」(此檢查出錯就不必檢查 CHECKER4)
        'O 不得有連續兩個「)」

        Dim bChk As Boolean = False
        Dim i, iCnt As Integer
        Dim Ss1 As String
        'O 首字元必為 0123456789.+-/*(
        'O 尾字元必為 0123456789.)
        S1 = Trim(S1)
        ' Empty input is marked as rejected here; the later scans then run over the filler text.
        If S1 = "" Then bChk = True : S1 = "***************"
        iCnt = Len(S1)
        For i = 1 To iCnt
            Ss1 = Mid(S1, i, 1)
            Select Case Ss1
                Case "0", "1", "2", "3", "4", "5", "6", "7", _
                    "8", "9", "+", "-", "*", "/", ".", "(", ")"
                Case Else
                    bChk = True
            End Select
        Next
        'O 不得有連續兩個「+-/*(CHR(42)」
        'O 不得有連續兩個「.」(此檢查出錯就不必檢查 CHECKER4)
        'O 不得有連續兩個「)」
        Dim iCnt1 As Integer
        iCnt1 = 0
        For i = 1 To iCnt
            Ss1 = Mid(S1, i, 1)
            If Ss1 = "." Or Ss1 = "+" Or Ss1 = "-" Or Ss1 = "*" Or Ss1 = "/" Then
                If iCnt1 = 1 Then bChk = True
                iCnt1 = iCnt1 + 1
            Else
                iCnt1 = 0
            End If
        Next
        Ss1 = Mid(S1, 1, 1)
        If Ss1 = "*" Or Ss1 = "/" Or Ss1 = ")" Then
            bChk = True
        End If
        iCnt1 = 0
        ' After each '.', scans forward to the next operator or parenthesis; meeting another '.'
        ' first means one number has two decimal points. So '1.2.3' is rejected and '1.2+3.4'
        ' passes. Jumping i to the operator skips the part already scanned.
        For i = 1 To iCnt
            If Mid(S1, i, 1) = "." Then
                If i < iCnt Then
                    Dim bChk1 As Boolean
                    bChk1 = False
                    For iCnt1 = i + 1 To iCnt
                        Select Case Mid(S1, iCnt1, 1)
                            Case "+", "-", "*", "/", ")", "("
                                i = iCnt1 : iCnt1 = iCnt
                            Case "."
                                bChk1 = True
                        End Select
                    Next
                    If bChk1 = True Then bChk = True
                End If
            End If
        Next
        Return bChk
    End Function

    ''' <summary>
    ''' Rejects an expression that starts with ')', '*' or '/' or ends with '(', '*' or '/'; it is
    ''' called only after EzCal_Chk1 has passed.
    ''' </summary>
    Private Function EzCal_Chk2(ByVal S1 As String) As Boolean
        'O 首字元必為 0123456789.+-/*(
        'O 尾字元必為 0123456789.)
        Dim bChk As Boolean = False
        Dim Ss1 As String
        Ss1 = Mid(S1, 1, 1)
        If Ss1 = ")" Or Ss1 = "*" Or Ss1 = "/" Then
            bChk = True
        End If
        Dim i As Integer
        i = Len(S1)
        Ss1 = Mid(S1, i, 1)
        If Ss1 = "(" Or Ss1 = "*" Or Ss1 = "/" Then
            bChk = True
        End If
        Return bChk
    End Function

    ''' <summary>
    ''' Counts '(' up and ')' down. A ')' before its '(' drives the count to -1 and stops the scan,
    ''' and any nonzero total at the end means unbalanced brackets, so '(1+2))' and ')1(' are both
    ''' rejected.
    ''' </summary>
    Private Function EzCal_Chk3(ByVal S1 As String) As Boolean
        'O 需全為左右括號成對問題
        Dim bChk As Boolean = False
        Dim i, iCnt As Integer
        Dim iCntK As Integer
        Dim Ss1 As String
        iCntK = 0
        iCnt = Len(S1)
        For i = 1 To iCnt
            If Mid(S1, i, 1) = "(" Then iCntK = iCntK + 1
            If Mid(S1, i, 1) = ")" Then
                iCntK = iCntK - 1
                If iCntK = -1 Then
                    bChk = True : i = iCnt
                End If
            End If
        Next
        If iCntK <> 0 Then
            bChk = True
        End If
        Return bChk
    End Function

    ''' <summary>
    ''' Checks each parenthesis against its neighbours: Ss3 holds the previous character, and Ss2
    ''' the next one, which is a space past the end of the text.
    ''' </summary>
    Private Function EzCal_Chk4(ByVal S1 As String) As Boolean
        'O 需注意 右括號左面不得為數字
        'O 需注意 左括號右面不得為數字
        'O 需注意 "+","-","*","/"後不可為"*","/",")"
        Dim bChk As Boolean = False
        Dim i, iCnt, iCntK As Integer
        Dim Ss1, Ss2, Ss3 As String
        iCntK = 0
        Dim iError, iOperatorError As Integer
        iCnt = Len(S1)
        ' Starting with '+' as the previous character lets an expression open with '('.
        Ss3 = "+"
        For i = 1 To iCnt
            Ss1 = Mid(S1, i, 1)
            If i = iCnt Then
                Ss2 = " "
            Else
                Ss2 = Mid(S1, i + 1, 1)
            End If
            Select Case Ss1
                ' ASCII 48 to 57 are the digits, so a digit before '(' is rejected and implied
                ' multiplication such as '2(3+4)' must be written '2*(3+4)'. An empty '()' or a
                ' '(*' is rejected too.
                Case "("
                    If Asc(Ss3) > 47 And Asc(Ss3) < 58 Then bChk = True
                    If Ss2 = "*" Or Ss2 = "/" Or Ss2 = ")" Then bChk = True
                ' A ')' may not follow an operator, as in '(1+)', and may not be followed directly
                ' by a digit, as in '(1+2)3'.
                Case ")"
                    If Ss3 = "+" Or Ss3 = "-" Or Ss3 = "*" Or Ss3 = "/" Then bChk = True
                    If Asc(Ss2) > 47 And Asc(Ss2) < 58 Then bChk = True
                Case Else
                    'so nothing here
            End Select
            Ss3 = Ss1
        Next
        Return bChk
    End Function

    ''' <summary>
    ''' Evaluates an expression without parentheses whose values are numbers or 'V' references into
    ''' dEzCal_Tmp_Value, and returns the result as a string. Operators and values go into parallel
    ''' arrays so that sOperator(k) is the sign in front of value k; a leading '+' is added when the
    ''' text starts with a value, which keeps that pairing.
    ''' </summary>
    Private Function EzCal_cal1(ByVal S1 As String) As String
        'O 所傳入的 S1 必已不含括號,若有含括號的式子,必需另行處理.
        Dim iCnt, i, ii, iStrCnt, iOpeCnt, iValCnt As Integer
        Dim sStrValue(1000), sCalValue As String
        Dim sOperator(1000) As String, dResVal As Double
        Dim dCalValue(1000) As Double
        dResVal = 0
        iCnt = Len(S1)
        ' Empty input skips everything and returns '0'.
        If iCnt > 0 Then
            Select Case Mid(S1, 1, 1)
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "V"
                    S1 = "+" & S1
            End Select
            iCnt = Len(S1)
            ' iValCnt counts operators and iOpeCnt counts values, despite their names.
            iOpeCnt = 0 : iValCnt = 0 : sCalValue = ""
            ' A value ends where an operator starts. Characters other than digits, '.', 'V' and
            ' the four operators are ignored.
            For i = 1 To iCnt
                Select Case Mid(S1, i, 1)
                    Case "+", "-", "*", "/"
                        iValCnt = iValCnt + 1
                        sOperator(iValCnt) = Mid(S1, i, 1)
                        If sCalValue <> "" Then
                            iOpeCnt = iOpeCnt + 1
                            sStrValue(iOpeCnt) = sCalValue
                            sCalValue = ""
                        End If
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ".", "V"
                        sCalValue = sCalValue & Mid(S1, i, 1)
                End Select
            Next
            ' The last value has no operator after it, so it is flushed here.
            If sCalValue <> "" Then
                iOpeCnt = iOpeCnt + 1
                sStrValue(iOpeCnt) = sCalValue
            End If
            ' A lone value takes its sign from its own operator, for example "-5" gives -5 and
            ' "-(2+3)" gives -5.
            If iOpeCnt = 1 Then
                If Mid(sStrValue(1), 1, 1) = "V" Then
                    dResVal = CDec(dEzCal_Tmp_Value(Val(Mid(sStrValue(1), 2, Len(sStrValue(1)) - 1))))
                    If sOperator(1) = "-" Then dResVal = -dResVal
                Else
                    Select Case sOperator(1)
                        Case "+"
                            dResVal = CDec(Val(sStrValue(1)))
                        Case "-"
                            dResVal = CDec(Val(sStrValue(1))) * -1
                    End Select
                End If
            Else
                ' V references are resolved to the stored group values before any arithmetic.
                For i = 1 To iOpeCnt
                    If Mid(sStrValue(i), 1, 1) = "V" Then
                        dCalValue(i) = dEzCal_Tmp_Value(Val(Mid(sStrValue(i), 2, Len(sStrValue(i)) - 1)))
                    Else
                        dCalValue(i) = Val(sStrValue(i))
                    End If
                Next
                Dim dCal_Tmp1 As Double
                ' Multiplication and division are folded left to right into the right-hand slot:
                ' the product replaces value i, value i inherits the sign of value i-1, and slot
                ' i-1 becomes '+0'. For '+2+3*4-6/2', the values 2,3,4,6,2 become 2,0,12,0,3 with
                ' signs +,+,+,+,-, which the next loop sums to 11.
                For i = 1 To iOpeCnt
                    Select Case sOperator(i)
                        Case "*"
                            dCalValue(i) = CDec(dCalValue(i - 1)) * CDec(dCalValue(i))
                            ' Because the result moves right, a chain such as '2*3*4' carries its
                            ' running product along and ends as 24 in the last slot.
                            sOperator(i) = sOperator(i - 1)
                            dCalValue(i - 1) = 0 : sOperator(i - 1) = "+"
                        Case "/"
                            ' Operands are converted to Decimal, so a zero divisor raises an
                            ' exception instead of giving infinity.
                            dCalValue(i) = CDec(dCalValue(i - 1)) / CDec(dCalValue(i))
                            sOperator(i) = sOperator(i - 1)
                            dCalValue(i - 1) = 0 : sOperator(i - 1) = "+"
                    End Select
                Next
                ' Only '+' and '-' remain after folding, so summing the signed values gives the
                ' result.
                For i = 1 To iOpeCnt
                    Select Case sOperator(i)
                        Case "+"
                            dResVal = dResVal + CDec(dCalValue(i))
                        Case "-"
                            dResVal = dResVal - CDec(dCalValue(i))
                    End Select
                Next
            End If
        End If
        Return CStr(dResVal)
    End Function

    ''' <summary>
    ''' Builds a trapezoid area expression '(a+b)*h/2' from three rounds of picking: first base,
    ''' second base, then height. Each round may pick several dimensions or texts; their values are
    ''' joined with '+' and bracketed when there is more than one. A round that yields no usable
    ''' entity ends the method with an empty string.
    ''' </summary>
    Private Function EzCal_SelTshapeDim() As String
        Dim sR As String = ""
        Dim ss1 As AcadSelectionSet
        Dim ent1 As AcadEntity
        Dim iTmp, iCount, iCountX, iNumK As Integer
        Dim sTmpVal1, sTmpVal2, sTmpVal3, sTmpVal4 As String
        Dim cEd = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim sFirstVal As Single
        ' USERI2 selects the scale from drawing units to result units: 1 gives 0.01, 2 gives
        ' 0.001, 3 gives 1, and any other value falls back to 0.01.
        Select Case Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("useri2")
            Case 1
                sFirstVal = 0.01
            Case 2
                sFirstVal = 0.001
            Case 3
                sFirstVal = 1
            Case Else
                sFirstVal = 0.01
        End Select
        ' From here on, any failing statement is skipped and execution continues with the next
        ' one, so a failing pick does not stop the method.
        On Error Resume Next
        Dim bNew As Boolean
        bNew = True
        ' Any existing set named ss1 is deleted so that Add can create it again under the same
        ' name. The new set is kept in the module field sSLast and stays there after this method
        ' returns.
        For iTmp = 0 To Thisdrawing.SelectionSets.Count - 1
            If Thisdrawing.SelectionSets.Item(iTmp).Name = "ss1" Then
                sSLast = Thisdrawing.SelectionSets.Item(iTmp)
                sSLast.Delete()
                iTmp = Thisdrawing.SelectionSets.Count
            End If
        Next
        If bNew Then sSLast = Thisdrawing.SelectionSets.Add("ss1")
        sSLast.Clear()
        cEd.WriteMessage(vbLf & "梯形第一底邊尺寸線(可複選)")
        sSLast.SelectOnScreen()
        sTmpVal1 = "" : sTmpVal2 = "" : sTmpVal3 = "" : sR = ""
        iCount = 0 : iNumK = 0 : iTmp = 0
        ' Rotated and aligned dimensions give their override text when it parses to a nonzero
        ' number, otherwise their measured length. Both are multiplied by the scale and rounded to
        ' iGDimDec decimals. Other entity types are ignored and not counted.
        For Each ent1 In sSLast
            If ent1.ObjectName = "AcDbRotatedDimension" Or ent1.ObjectName = "AcDbAlignedDimension" Then
                iTmp = iTmp + 1
                If ent1.TextOverride <> "" And Val(ent1.TextOverride) <> 0 Then
                    sTmpVal1 = Thisdrawing.Utility.RealToString(Val(ent1.TextOverride) * sFirstVal, _
                                                                        AcUnits.acDecimal, iGDimDec)
                Else
                    sTmpVal1 = Thisdrawing.Utility.RealToString(ent1.Measurement * sFirstVal, _
                                                                        AcUnits.acDecimal, iGDimDec)
                End If
                ' iTmp counts usable entities, so the first value starts the string and later ones
                ' are appended with '+'.
                If iTmp = 1 Then
                    sTmpVal2 = sTmpVal1
                Else
                    sTmpVal2 = sTmpVal2 + "+" + sTmpVal1
                End If
            End If
            If ent1.ObjectName = "AcDbText" Or ent1.ObjectName = "AcDbMText" Then
                iTmp = iTmp + 1
                ' Text and MText give Val of their content, unscaled. Val reads only a leading
                ' number, so '12.5m' gives 12.5 and text without a leading number gives 0.
                sTmpVal1 = Val(ent1.TextString).ToString
                If iTmp = 1 Then
                    sTmpVal2 = sTmpVal1
                Else
                    sTmpVal2 = sTmpVal2 + "+" + sTmpVal1
                End If
            End If
        Next
        ' The next round is offered only when this one yielded at least one value; iCount keeps
        ' that number for bracketing.
        If iTmp > 0 Then
            iCount = iTmp
            sSLast.Clear()
            cEd.WriteMessage(vbLf & "梯形第二底邊尺寸線(可複選)")
            sSLast.SelectOnScreen()
            iTmp = 0
            For Each ent1 In sSLast
                If ent1.ObjectName = "AcDbRotatedDimension" Or ent1.ObjectName = "AcDbAlignedDimension" Then
                    iTmp = iTmp + 1
                    If ent1.TextOverride <> "" And Val(ent1.TextOverride) <> 0 Then
                        sTmpVal1 = Thisdrawing.Utility.RealToString(Val(ent1.TextOverride) * sFirstVal, _
                                                                            AcUnits.acDecimal, iGDimDec)
                    Else
                        sTmpVal1 = Thisdrawing.Utility.RealToString(ent1.Measurement * sFirstVal, _
                                                                            AcUnits.acDecimal, iGDimDec)
                    End If
                    If iTmp = 1 Then
                        sTmpVal3 = sTmpVal1
                    Else
                        sTmpVal3 = sTmpVal3 + "+" + sTmpVal1
                    End If
                End If
                If ent1.ObjectName = "AcDbText" Or ent1.ObjectName = "AcDbMText" Then
                    iTmp = iTmp + 1
                    sTmpVal1 = Val(ent1.TextString).ToString
                    If iTmp = 1 Then
                        sTmpVal3 = sTmpVal1
                    Else
                        sTmpVal3 = sTmpVal3 + "+" + sTmpVal1
                    End If
                End If
            Next
            If iTmp > 0 Then
                iNumK = iTmp
                sSLast.Clear()
                cEd.WriteMessage(vbLf & "梯形高度尺寸線(可複選)")
                sSLast.SelectOnScreen()
                iTmp = 0 : sTmpVal4 = ""
                For Each ent1 In sSLast
                    If ent1.ObjectName = "AcDbRotatedDimension" Or ent1.ObjectName = "AcDbAlignedDimension" Then
                        iTmp = iTmp + 1
                        If ent1.TextOverride <> "" And Val(ent1.TextOverride) <> 0 Then
                            sTmpVal1 = Thisdrawing.Utility.RealToString(Val(ent1.TextOverride) * sFirstVal, _
                                                                                AcUnits.acDecimal, iGDimDec)
                        Else
                            sTmpVal1 = Thisdrawing.Utility.RealToString(ent1.Measurement * sFirstVal, _
                                                                                AcUnits.acDecimal, iGDimDec)
                        End If
                        If iTmp = 1 Then
                            sTmpVal4 = sTmpVal1
                        Else
                            sTmpVal4 = sTmpVal4 + "+" + sTmpVal1
                        End If
                    End If
                    If ent1.ObjectName = "AcDbText" Or ent1.ObjectName = "AcDbMText" Then
                        iTmp = iTmp + 1
                        sTmpVal1 = Val(ent1.TextString).ToString
                        If iTmp = 1 Then
                            sTmpVal4 = sTmpVal1
                        Else
                            sTmpVal4 = sTmpVal4 + "+" + sTmpVal1
                        End If
                    End If
                Next
                If iTmp > 0 Then
                    iCountX = iTmp
                    ' With scale 0.01 and two decimals, picking 300 and 200 for the first base,
                    ' 400 for the second and 150 for the height gives '((3.00+2.00)+4.00)*1.50/2'.
                    ' With single picks the inner brackets are left out, as in
                    ' '(3.00+4.00)*1.50/2'.
                    If sTmpVal2 <> "" And sTmpVal3 <> "" And sTmpVal4 <> "" Then
                        If iCount = 1 Then
                            sR = "(" & sTmpVal2
                        Else
                            sR = "((" & sTmpVal2 & ")"
                        End If
                        If iNumK = 1 Then
                            sR = sR & "+" & sTmpVal3 & ")"
                        Else
                            sR = sR & "+(" & sTmpVal3 & "))"
                        End If
                        If iCountX = 1 Then
                            sR = sR & "*" & sTmpVal4 & "/2"
                        Else
                            sR = sR & "*(" & sTmpVal4 & ")/2"
                        End If
                    Else
                        sR = ""
                    End If
                End If
            End If
        End If
        Return sR
    End Function

    ''' <summary>
    ''' Same picking scheme as EzCal_SelTshapeDim, but with two rounds, base then height, producing
    ''' a 'b*h/2' expression.
    ''' </summary>
    Private Function EzCal_SelTrangleDim() As String
        Dim sR As String = ""
        Dim ss1 As AcadSelectionSet
        Dim ent1 As AcadEntity
        Dim iTmp, iCount, iCountX As Integer
        Dim sTmpVal1, sTmpVal2, sTmpVal3 As String
        Dim cEd = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim sFirstVal As Single
        ' Same USERI2 scale table as EzCal_SelTshapeDim.
        Select Case Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("useri2")
            Case 1
                sFirstVal = 0.01
            Case 2
                sFirstVal = 0.001
            Case 3
                sFirstVal = 1
            Case Else
                sFirstVal = 0.01
        End Select
        On Error Resume Next
        Dim bNew As Boolean
        bNew = True
        For iTmp = 0 To Thisdrawing.SelectionSets.Count - 1
            If Thisdrawing.SelectionSets.Item(iTmp).Name = "ss1" Then
                sSLast = Thisdrawing.SelectionSets.Item(iTmp)
                sSLast.Delete()
                iTmp = Thisdrawing.SelectionSets.Count
            End If
        Next
        If bNew Then sSLast = Thisdrawing.SelectionSets.Add("ss1")
        sSLast.Clear()
        cEd.WriteMessage(vbLf & "三角形底邊尺寸線(可複選)")
        sSLast.SelectOnScreen()
        sTmpVal1 = "" : sTmpVal2 = "" : sTmpVal3 = "" : sR = ""
        iCount = 0 : iCountX = 0 : iTmp = 0
        For Each ent1 In sSLast
            If ent1.ObjectName = "AcDbRotatedDimension" Or ent1.ObjectName = "AcDbAlignedDimension" Then
                iTmp = iTmp + 1
                If ent1.TextOverride <> "" And Val(ent1.TextOverride) <> 0 Then
                    sTmpVal1 = Thisdrawing.Utility.RealToString(Val(ent1.TextOverride) * sFirstVal, _
                                                                        AcUnits.acDecimal, iGDimDec)
                Else
                    sTmpVal1 = Thisdrawing.Utility.RealToString(ent1.Measurement * sFirstVal, _
                                                                        AcUnits.acDecimal, iGDimDec)
                End If
                If iTmp = 1 Then
                    sTmpVal2 = sTmpVal1
                Else
                    sTmpVal2 = sTmpVal2 + "+" + sTmpVal1
                End If
            End If
            If ent1.ObjectName = "AcDbText" Or ent1.ObjectName = "AcDbMText" Then
                iTmp = iTmp + 1
                sTmpVal1 = Val(ent1.TextString).ToString
                If iTmp = 1 Then
                    sTmpVal2 = sTmpVal1
                Else
                    sTmpVal2 = sTmpVal2 + "+" + sTmpVal1
                End If
            End If
        Next
        If iTmp > 0 Then
            iCount = iTmp
            sSLast.Clear()
            cEd.WriteMessage(vbLf & "三角形高度尺寸線(可複選)")
            sSLast.SelectOnScreen()
            iTmp = 0
            For Each ent1 In sSLast
                If ent1.ObjectName = "AcDbRotatedDimension" Or ent1.ObjectName = "AcDbAlignedDimension" Then
                    iTmp = iTmp + 1
                    If ent1.TextOverride <> "" And Val(ent1.TextOverride) <> 0 Then
                        sTmpVal1 = Thisdrawing.Utility.RealToString(Val(ent1.TextOverride) * sFirstVal, _
                                                                            AcUnits.acDecimal, iGDimDec)
                    Else
                        sTmpVal1 = Thisdrawing.Utility.RealToString(ent1.Measurement * sFirstVal, _
                                                                            AcUnits.acDecimal, iGDimDec)
                    End If
                    If iTmp = 1 Then
                        sTmpVal3 = sTmpVal1
                    Else
                        sTmpVal3 = sTmpVal3 + "+" + sTmpVal1
                    End If
                End If
                If ent1.ObjectName = "AcDbText" Or ent1.ObjectName = "AcDbMText" Then
                    iTmp = iTmp + 1
                    sTmpVal1 = Val(ent1.TextString).ToString
                    If iTmp = 1 Then
                        sTmpVal3 = sTmpVal1
                    Else
                        sTmpVal3 = sTmpVal3 + "+" + sTmpVal1
                    End If
                End If
            Next
            If iTmp > 0 Then
                iCountX = iTmp
                ' A side with several values is bracketed so the sum is taken before multiplying:
                ' bases 3.00 and 2.00 with height 1.50 give '(3.00+2.00)*1.50/2'.
                If sTmpVal2 <> "" And sTmpVal3 <> "" Then
                    If iCount = 1 Then
                        sR = sTmpVal2
                    Else
                        sR = "(" & sTmpVal2 & ")"
                    End If
                    If iCountX = 1 Then
                        sR = sR & "*" & sTmpVal3 & "/2"
                    Else
                        sR = sR & "*(" & sTmpVal3 & ")/2"
                    End If
                Else
                    sR = ""
                End If
            End If
        End If
        Return sR
    End Function

    ''' <summary>
    ''' Rectangle version of the shape pickers: a base round and a height round produce 'b*h', with
    ''' bracketed sums for multiple picks, for example '(2.00+1.00)*3.00'. The result is an empty
    ''' string when either round yields nothing.
    ''' </summary>
    Private Function EzCal_SelRegDim() As String
        Dim sR As String = ""
        Dim ss1 As AcadSelectionSet
        Dim ent1 As AcadEntity
        Dim iTmp As Integer
        Dim sTmpVal1, sTmpVal2, sTmpVal3 As String
        Dim cEd = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim sFirstVal As Single
        ' Same USERI2 scale table as EzCal_SelTshapeDim.
        Select Case Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("useri2")
            Case 1
                sFirstVal = 0.01
            Case 2
                sFirstVal = 0.001
            Case 3
                sFirstVal = 1
            Case Else
                sFirstVal = 0.01
        End Select
        On Error Resume Next
        Dim bNew As Boolean
        bNew = True
        For iTmp = 0 To Thisdrawing.SelectionSets.Count - 1
            If Thisdrawing.SelectionSets.Item(iTmp).Name = "ss1" Then
                sSLast = Thisdrawing.SelectionSets.Item(iTmp)
                sSLast.Delete()
                iTmp = Thisdrawing.SelectionSets.Count
            End If
        Next
        If bNew Then sSLast = Thisdrawing.SelectionSets.Add("ss1")
        sSLast.Clear()
        cEd.WriteMessage(vbLf & "矩形底邊尺寸線(可複選)")
        sSLast.SelectOnScreen()
        sTmpVal1 = "" : sTmpVal2 = "" : sTmpVal3 = "" : sR = ""
        Dim iCount, iCountX As Integer
        iCount = 0 : iCountX = 0 : iTmp = 0
        For Each ent1 In sSLast
            If ent1.ObjectName = "AcDbRotatedDimension" Or ent1.ObjectName = "AcDbAlignedDimension" Then
                iTmp = iTmp + 1
                If ent1.TextOverride <> "" And Val(ent1.TextOverride) <> 0 Then
                    sTmpVal1 = Thisdrawing.Utility.RealToString(Val(ent1.TextOverride) * sFirstVal, _
                                                                        AcUnits.acDecimal, iGDimDec)
                Else
                    sTmpVal1 = Thisdrawing.Utility.RealToString(ent1.Measurement * sFirstVal, _
                                                                        AcUnits.acDecimal, iGDimDec)
                End If
                If iTmp = 1 Then
                    sTmpVal2 = sTmpVal1
                Else
                    sTmpVal2 = sTmpVal2 + "+" + sTmpVal1
                End If
            End If
            If ent1.ObjectName = "AcDbText" Or ent1.ObjectName = "AcDbMText" Then
                iTmp = iTmp + 1
                sTmpVal1 = Val(ent1.textstring).ToString
                If iTmp = 1 Then
                    sTmpVal2 = sTmpVal1
                Else
                    sTmpVal2 = sTmpVal2 + "+" + sTmpVal1
                End If
            End If
        Next
        If iTmp > 0 Then
            iCount = iTmp
            sSLast.Clear()
            cEd.WriteMessage(vbLf & "矩形高度尺寸線(可複選) ")
            sSLast.SelectOnScreen()
            iTmp = 0
            For Each ent1 In sSLast
                If ent1.ObjectName = "AcDbRotatedDimension" Or ent1.ObjectName = "AcDbAlignedDimension" Then
                    iTmp = iTmp + 1
                    If ent1.TextOverride <> "" And Val(ent1.TextOverride) <> 0 Then
                        sTmpVal1 = Thisdrawing.Utility.RealToString(Val(ent1.TextOverride) * sFirstVal, _
                                                                            AcUnits.acDecimal, iGDimDec)
                    Else
                        sTmpVal1 = Thisdrawing.Utility.RealToString(ent1.Measurement * sFirstVal, _
                                                                            AcUnits.acDecimal, iGDimDec)
                    End If
                    If iTmp = 1 Then
                        sTmpVal3 = sTmpVal1
                    Else
                        sTmpVal3 = sTmpVal3 + "+" + sTmpVal1
                    End If
                End If
                If ent1.ObjectName = "AcDbText" Or ent1.ObjectName = "AcDbMText" Then
                    iTmp = iTmp + 1
                    sTmpVal1 = Val(ent1.textstring).ToString
                    If iTmp = 1 Then
                        sTmpVal3 = sTmpVal1
                    Else
                        sTmpVal3 = sTmpVal3 + "+" + sTmpVal1
                    End If
                End If
            Next
            If iTmp > 0 Then
                iCountX = iTmp
                If sTmpVal2 <> "" And sTmpVal3 <> "" Then
                    If iCount = 1 Then
                        sR = sTmpVal2
                    Else
                        sR = "(" & sTmpVal2 & ")"
                    End If
                    If iCountX = 1 Then
                        sR = sR & "*" & sTmpVal3
                    Else
                        sR = sR & "*(" & sTmpVal3 & ")"
                    End If
                Else
                    sR = ""
                End If
            End If
        End If
        Return sR
    End Function

    ''' <summary>
    ''' Writes the lines of sEzCal_TextCont back into the entities of the last selection set, so
    ''' that the n-th entity in the set receives the n-th line. Text and MText get the line as their
    ''' content, other entities as a dimension override. Entities without a matching non-empty line
    ''' are left unchanged, and nothing happens when no set is held or the text is empty.
    ''' </summary>
    Private Sub EzCal_UpDateText()
        Dim ss1 As AcadEntity
        Dim sTmpVal(2) As Double
        Dim sTemp1 As String
        Dim iCount, i, ii As Integer
        Dim bCalter As Boolean
        Dim iLine As Integer
        If TypeName(sSLast) <> "Nothing" And sEzCal_TextCont <> "" Then
            iCount = Len(sEzCal_TextCont)
            ii = 0
            For Each ss1 In sSLast
                ii = ii + 1
                sTemp1 = "" : iLine = 0 : bCalter = False
                ' Lines are split on CR and LF is ignored. For '12' CR LF '34' and two entities,
                ' the first entity stops at the first CR with '12'. The second clears its buffer
                ' at that CR, collects '34', and is matched after the loop because the last line
                ' has no closing CR.
                For i = 1 To Len(sEzCal_TextCont)
                    If Mid(sEzCal_TextCont, i, 1) = vbCr Then
                        iLine = iLine + 1
                        If iLine = ii Then
                            i = Len(sEzCal_TextCont)
                            bCalter = True
                        Else
                            sTemp1 = ""
                        End If
                    ElseIf Mid(sEzCal_TextCont, i, 1) = vbLf Then
                    Else
                        sTemp1 = sTemp1 + Mid(sEzCal_TextCont, i, 1)
                    End If
                Next
                If bCalter = False And sTemp1 <> "" Then
                    iLine = iLine + 1
                    If ii = iLine Then bCalter = True
                End If
                If bCalter = True And sTemp1 <> "" Then
                    If ss1.ObjectName = "AcDbText" Or ss1.ObjectName = "AcDbMText" Then
                        ss1.TextString = sTemp1
                    Else
                        ' Measurement is read-only, so a dimension gets the line as its override,
                        ' whether it had one or not.
                        ss1.TextOverride = sTemp1
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Asks for an insertion point and, if one is picked, hands over the expression text, followed
    ''' by '=' and the result when sEzCal_CalText is not empty, to the LISP function
    ''' ezcal_dllnewtext.
    ''' </summary>
    Private Sub EzCal_WriteText()
        Dim strpnt As Object
        Dim sTmpVal(2) As Double
        Dim sTemp1, sTemp2 As String
        Dim iCount, i As Integer
        Dim iTextHight As Double
        Dim bCalter As Boolean = False
        On Error Resume Next
        ' With errors resumed, a cancelled GetPoint leaves strpnt unset, so the TypeName test
        ' below is what detects a valid point.
        strpnt = Thisdrawing.Utility.GetPoint(, "\n字串位置 ??")
        If TypeName(strpnt) = "Double()" Then
            bCalter = True : sTmpVal = strpnt
        Else
            bCalter = False
        End If
        If bCalter = True Then
            iTextHight = Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("textsize")
            sTemp1 = ""
            If sEzCal_CalText <> "" Then
                sTemp2 = sEzCal_TextCont & "=" & sEzCal_CalText
            Else
                sTemp2 = sEzCal_TextCont
            End If
            iCount = Len(sTemp2)
            For i = 1 To iCount
                Select Case Asc(Mid(sTemp2, i, 1))
                    Case 13 'CR
                        If sTemp1 <> "" Then
                            If Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("tilemode") = 0 And Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("cvport") = 1 Then
                            Else
                            End If
                            sTemp1 = ""
                        End If
                    Case 10 'LF
                    Case 32 'Space
                    Case Else
                        sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                End Select
            Next
            If sTemp1 <> "" Then
                If Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("tilemode") = 0 And Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("cvport") = 1 Then
                Else
                End If
                sTemp1 = ""
            End If
            ' The point and the text are passed through the LASTPOINT and USERS5 system variables
            ' before the expression is sent; the trailing space submits it on the command line.
            Thisdrawing.SetVariable("lastpoint", sTmpVal)
            Thisdrawing.SetVariable("users5", sTemp2)
            Thisdrawing.SendCommand("(ezcal_dllnewtext) ")
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick text, MText and rotated dimensions and concatenates their processed
    ''' values into sEzCal_SelectTextCont in selection order. Each value passes through the option
    ''' filters in a fixed order: right of '=', left of '=', numbers only, then sign prefixing. A
    ''' value left empty is not added.
    ''' </summary>
    Private Sub EzCal_SelText()
        Dim ss1 As AcadEntity
        Dim sTemp1, sTemp2 As String
        Dim iCount, i, ii As Integer
        Dim bNew As Boolean = True
        Dim bChecker As Boolean
        ' As in the shape pickers, the ss1 set is deleted and recreated. It stays in sSLast so
        ' that action 3 can later write lines back into these same entities.
        For i = 0 To Thisdrawing.SelectionSets.Count - 1
            If Thisdrawing.SelectionSets.Item(i).Name = "ss1" Then
                sSLast = Thisdrawing.SelectionSets.Item(i)
                sSLast.Delete()
                i = Thisdrawing.SelectionSets.Count
            End If
        Next
        If bNew Then sSLast = Thisdrawing.SelectionSets.Add("ss1")
        sSLast.Clear()
        sSLast.SelectOnScreen()
        sEzCal_SelectTextCont = ""
        bChecker = True
        For Each ss1 In sSLast
            If ss1.ObjectName = "AcDbText" Or ss1.ObjectName = "AcDbMText" Or _
            ss1.ObjectName = "AcDbRotatedDimension" Then
                If ss1.ObjectName = "AcDbText" Or ss1.ObjectName = "AcDbMText" Then
                    sTemp1 = ss1.TextString
                Else
                    bChecker = False
                    ' Dimension override text is reduced to its leading number by Val and
                    ' formatted with iGDimDec decimals. Without an override, the measured length
                    ' is used unscaled, unlike in the shape pickers.
                    If ss1.TextOverride <> "" Then
                        sTemp1 = Thisdrawing.Utility.RealToString(Val(ss1.TextOverride), AcUnits.acDecimal, iGDimDec)
                    Else
                        sTemp1 = ss1.Measurement
                    End If
                End If
                ' Keeps the text after the last '=', then only digits, '+', '-' and '.', dropping
                ' commas and stopping at '%'. So 'L=1,250.5' gives '1250.5' and '50%' gives '50',
                ' and a result whose Val is 0 becomes '0'.
                If bEzCal_GetRight = True Then
                    sTemp2 = sTemp1
                    sTemp1 = ""
                    For i = Len(sTemp2) To 1 Step -1
                        If Mid(sTemp2, i, 1) <> "=" Then
                            sTemp1 = Mid(sTemp2, i, 1) & sTemp1
                        Else
                            i = 1
                        End If
                    Next
                    sTemp2 = sTemp1
                    sTemp1 = ""
                    For i = 1 To Len(sTemp2)
                        Select Case Asc(Mid(sTemp2, i, 1))
                            Case 37
                                i = Len(sTemp2)
                            Case 43
                                sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                            Case 45
                                sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                            Case 46
                                sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                            Case 44
                            Case Else
                                If Asc(Mid(sTemp2, i, 1)) > 47 And Asc(Mid(sTemp2, i, 1)) < 58 Then
                                    sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                                End If
                        End Select
                    Next
                    If Val(sTemp1) = 0 Then sTemp1 = "0"
                End If
                ' Keeps the text before the first '='. After the right-side filter no '=' is left,
                ' so when both options are on, the right side wins.
                If bEzCal_GetLeft = True Then
                    sTemp2 = sTemp1
                    sTemp1 = ""
                    For i = 1 To Len(sTemp2)
                        If Mid(sTemp2, i, 1) <> "=" Then
                            sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                        Else
                            i = Len(sTemp2)
                        End If
                    Next
                End If
                ' Keeps digits, '+', '-' and '.' only, so '(2.5)' becomes '2.5'.
                If bEzCal_CalNumOnly = True Then
                    sTemp2 = sTemp1
                    sTemp1 = ""
                    For i = 1 To Len(sTemp2)
                        iCount = Asc(Mid(sTemp2, i, 1))
                        If iCount > 47 And iCount < 58 Then
                            sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                        Else
                            If iCount = 43 Then sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                            If iCount = 45 Then sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                            If iCount = 46 Then sTemp1 = sTemp1 & Mid(sTemp2, i, 1)
                        End If
                    Next
                End If
                ' Gives each value a leading sign so consecutive values add up: '12' becomes '+12'
                ' and '-3' stays. A value that is only a sign, or that starts with '*' or '/', is
                ' dropped.
                If bEzCal_PreWithAdd = True Then
                    Select Case Mid(sTemp1, 1, 1)
                        Case "-"
                            If Len(sTemp1) = 1 Then
                                sTemp1 = ""
                            Else
                                sTemp1 = "-" & Mid(sTemp1, 2, Len(sTemp1) - 1)
                            End If
                        Case "+"
                            If Len(sTemp1) = 1 Then
                                sTemp1 = ""
                            End If
                        Case "*"
                            sTemp1 = ""
                        Case "/"
                            sTemp1 = ""
                        Case Else
                            sTemp1 = "+" & sTemp1
                    End Select
                End If
                ii = Len(sTemp1)
                If ii > 0 Then
                    sEzCal_SelectTextCont = sEzCal_SelectTextCont & sTemp1
                    ' With the line-feed option, each value ends with CR LF, the line break
                    ' EzCal_UpDateText splits on.
                    If bEzCal_FoLWithLF = True Then
                        sEzCal_SelectTextCont = sEzCal_SelectTextCont & vbCrLf
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns free text into a formatted result. Line breaks are removed, only characters an
    ''' expression can use are kept, EzCal_StrToVal evaluates the rest, and the result is formatted
    ''' with iGSumDec decimals, or 'ERROR' when the checks reject it.
    ''' </summary>
    Public Function EzCal_StrVal(ByVal S1 As String) As String
        Dim S2 As String
        Dim i As Integer
        Dim ss1 As Double
        Dim ii As Integer
        S2 = "" : i = Len(S1)
        For ii = 1 To i
            ' At each CR or LF, the text collected so far is trimmed and the next line is appended
            ' directly, so '+12' CR LF '+3' becomes '+12+3'.
            If Asc(Mid(S1, ii, 1)) = 13 Or Asc(Mid(S1, ii, 1)) = 10 Then
                S2 = Trim(S2)
            Else
                S2 = S2 & Mid(S1, ii, 1)
            End If
        Next
        S1 = S2 : S2 = ""
        For ii = 1 To Len(S1)
            i = Asc(Mid(S1, ii, 1))
            ' ASCII 40 to 57 covers '(', ')', '*', '+', ',', '-', '.', '/' and the digits. The
            ' comma (44) is dropped, so '3,000' reads as 3000, and 'x' or 'X' is kept for
            ' EzCal_StrToVal to read as multiplication. '2 x 3,000' becomes '2x3000' and evaluates
            ' to 6000.
            If i > 39 And i < 58 Then
                If i = 44 Then
                Else
                    S2 = S2 & Mid(S1, ii, 1)
                End If
            Else
                If i = Asc("x") Then S2 = S2 & Mid(S1, ii, 1)
                If i = Asc("X") Then S2 = S2 & Mid(S1, ii, 1)
            End If
        Next
        ss1 = EzCal_StrToVal(S2)
        ' The exact sentinel that EzCal_StrToVal returns for rejected input.
        If ss1 = -987654321.1234567 Then
            Return "ERROR"
        Else
            Return Thisdrawing.Utility.RealToString(ss1, AcUnits.acDecimal, iGSumDec)
        End If
    End Function

End Module
