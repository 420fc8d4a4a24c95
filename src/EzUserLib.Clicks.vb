Option Strict Off
Imports System
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Application

Partial Public Class EzUserLib
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the category names from ezuserlibcat.txt into sgEzUserLibCatName(1..40) without
    ''' touching the buttons. Slot n holds the nth non-comment line, so slot numbers line up with
    ''' Button1 to Button40 and with igEzUserLibCurCatNum.
    ''' </summary>
    Private Sub ReadCatName_Pre()
        ' The read result is kept as Object so that TypeName can test it for Nothing before it is
        ' assigned to the typed line array.
        Dim sCatFN As String
        Dim oResult As Object
        ' sLines takes the whole file at once, and the loop below walks it by index starting from
        ' 0.
        Dim sLines() As String
        Dim sLine As String
        Dim i As Integer
        Dim iCount As Integer

        ' Every slot is blanked first, so a missing file, a failed read or a file with fewer than
        ' 40 names leaves no name from an earlier load in the higher slots. Index 0 is never used.
        For i = 1 To igEzUserLibMaxCatNum
            ' The blanking runs up to igEzUserLibMaxCatNum, but the store below is capped by the
            ' literal 41. The slots blanked and the slots that can be filled therefore line up
            ' only while that constant is 40.
            sgEzUserLibCatName(i) = ""
        Next i
        ' The file name is joined to sgEzDataBasePath with a backslash, so the base is used as a
        ' folder path. For example, D:\lib gives D:\lib\ezuserlibcat.txt.
        sCatFN = sgEzDataBasePath & "\ezuserlibcat.txt"
        ' When the file is absent, nothing after the blanking runs, so every category name ends up
        ' empty.
        If bgEzFile_FileExist(sCatFN) = True Then
            ' A failed read is signalled by Nothing, which the TypeName check below catches. In
            ' that case the slots stay blank.
            oResult = bgEzFile_ReadFile(sCatFN)
            ' TypeName returns the string "Nothing" for a Nothing reference, which is why a plain
            ' string compare is enough here. The work sits in the Else branch, and the empty Then
            ' branch is the failed read.
            If TypeName(oResult) = "Nothing" Then
            Else
                ' Option Strict Off lets the Object result be converted to a String array at run
                ' time. The loop below relies on it holding one line per element.
                sLines = oResult
                ' The counter starts at 0 and is raised before each store, so the first kept line
                ' lands in slot 1 and matches the 1-based slots that the blanking loop covers.
                iCount = 0
                ' UBound gives the last index, so a one-line file runs the loop once with i = 0.
                ' An empty array has UBound -1, so the body never runs and every slot stays blank.
                ' The loop is bounded by the lines read, not by 40.
                For i = 0 To UBound(sLines)
                    ' Trim removes leading and trailing spaces, so "  Doors  " is both tested and
                    ' stored as "Doors".
                    sLine = Trim(sLines(i))
                    ' Blank lines and lines whose first non-space character is "#" are skipped
                    ' without using up a slot. Because of the Trim, "   # note" also counts as a
                    ' comment. Mid on an empty string returns "", so evaluating both sides of Or
                    ' does not fail.
                    If Len(sLine) = 0 Or Mid(sLine, 1, 1) = "#" Then
                        ' Continue For jumps straight to Next i, so a skipped line touches neither
                        ' the counter nor any slot.
                        Continue For
                    End If
                    ' Only kept lines advance the counter. For example, a file with "#head", "",
                    ' "Doors" and "Windows" gives slot 1 = "Doors" and slot 2 = "Windows".
                    iCount = iCount + 1
                    ' Names after the 40th kept line are read but dropped, because there are only
                    ' 40 slots and 40 category buttons.
                    If iCount < 41 Then
                        ' Duplicates are stored as they are. Two kept lines reading "Doors" fill
                        ' two slots, and their buttons later show the same text.
                        sgEzUserLibCatName(iCount) = sLine
                    End If
                Next i
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the same file with the same skip and 40-name rules as ReadCatName_Pre, and also copies
    ''' the nth name onto the text of ButtonN. Unlike ReadCatName_Pre it does not blank anything
    ''' first, so slots and buttons past the last name in the file keep whatever they held before.
    ''' </summary>
    Private Sub DispCat_Bad()
        ' The locals and the reading loop mirror ReadCatName_Pre step for step. A change to the
        ' skip rule or the 40 cap in one reader leaves the two out of step unless the same change
        ' is made in the other.
        Dim sCatFN As String
        Dim oResult As Object
        Dim sLines() As String
        Dim sLine As String
        Dim i As Integer
        Dim iCount As Integer

        ' This is the same path as ReadCatName_Pre, so both readers see the same names in the same
        ' order.
        sCatFN = sgEzDataBasePath & "\ezuserlibcat.txt"
        ' With the file missing, neither the slots nor the button captions change, so every button
        ' keeps the text it had before this call.
        If bgEzFile_FileExist(sCatFN) = True Then
            oResult = bgEzFile_ReadFile(sCatFN)
            ' A Nothing result likewise leaves every slot and every caption as it was.
            If TypeName(oResult) = "Nothing" Then
            Else
                ' As in ReadCatName_Pre, Option Strict Off lets the Object be converted to the
                ' String array at run time. A result that is not a string array would fail here
                ' with a cast error.
                sLines = oResult
                ' Counting restarts at 0 on each call, so a second call rewrites the captions from
                ' Button1 upward instead of continuing where the last call stopped.
                iCount = 0
                For i = 0 To UBound(sLines)
                    sLine = Trim(sLines(i))
                    ' This is the same skip rule as ReadCatName_Pre. A line made only of spaces
                    ' trims to length 0 and is skipped without using up a button.
                    If Len(sLine) = 0 Or Mid(sLine, 1, 1) = "#" Then
                        Continue For
                    End If
                    ' For example, with the lines "Doors", "# old" and "Windows", the count is 1
                    ' at Doors and 2 at Windows. Windows therefore goes to Button2, and the
                    ' comment line leaves no gap.
                    iCount = iCount + 1
                    ' The literal 41 also keeps the Select below in range, since its last case is
                    ' 40.
                    If iCount < 41 Then
                        ' The slot is written just before the caption, so sgEzUserLibCatName(n)
                        ' and the text of ButtonN hold the same trimmed name after each kept line.
                        sgEzUserLibCatName(iCount) = sLine
                        ' The Select maps the running count to a button: the first kept line goes
                        ' to Button1 and the 40th to Button40. A count above 40 never reaches this
                        ' point.
                        Select Case iCount
                            ' Select Case compares iCount against each literal in turn until one
                            ' matches, so exactly one button's Text is set for each kept line.
                            Case 1
                                Button1.Text = sLine
                            Case 2
                                Button2.Text = sLine
                            Case 3
                                Button3.Text = sLine
                            Case 4
                                Button4.Text = sLine
                            Case 5
                                Button5.Text = sLine
                            Case 6
                                Button6.Text = sLine
                            Case 7
                                Button7.Text = sLine
                            Case 8
                                Button8.Text = sLine
                            Case 9
                                Button9.Text = sLine
                            Case 10
                                Button10.Text = sLine
                            Case 11
                                Button11.Text = sLine
                            Case 12
                                Button12.Text = sLine
                            Case 13
                                Button13.Text = sLine
                            Case 14
                                Button14.Text = sLine
                            Case 15
                                Button15.Text = sLine
                            Case 16
                                Button16.Text = sLine
                            Case 17
                                Button17.Text = sLine
                            Case 18
                                Button18.Text = sLine
                            Case 19
                                Button19.Text = sLine
                            Case 20
                                Button20.Text = sLine
                            Case 21
                                Button21.Text = sLine
                            Case 22
                                Button22.Text = sLine
                            Case 23
                                Button23.Text = sLine
                            Case 24
                                Button24.Text = sLine
                            Case 25
                                Button25.Text = sLine
                            Case 26
                                Button26.Text = sLine
                            Case 27
                                Button27.Text = sLine
                            Case 28
                                Button28.Text = sLine
                            Case 29
                                Button29.Text = sLine
                            Case 30
                                Button30.Text = sLine
                            Case 31
                                Button31.Text = sLine
                            Case 32
                                Button32.Text = sLine
                            Case 33
                                Button33.Text = sLine
                            Case 34
                                Button34.Text = sLine
                            Case 35
                                Button35.Text = sLine
                            Case 36
                                Button36.Text = sLine
                            Case 37
                                Button37.Text = sLine
                            Case 38
                                Button38.Text = sLine
                            Case 39
                                Button39.Text = sLine
                            Case 40
                                ' Button40 is the last category button. Button41 and above are the
                                ' paging, add-picture and OK buttons handled further down, so the
                                ' mapping stops here.
                                Button40.Text = sLine

                        End Select
                    End If

                Next i
            End If
        End If
    End Sub

    ''' <summary>
    ''' Next page. Pages are 1-based. This handler only raises the page number; the lower bound is
    ''' guarded in Button42_Click.
    ''' </summary>
    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        ' The global already holds the new page number by the time ClearImage and DispImage run.
        ' For example, page 2 becomes 3 before the redraw.
        igEzUserLibCurPage = igEzUserLibCurPage + 1
        ' The current page's pictures are cleared before the new page is drawn.
        ClearImage()
        DispImage()

        ' After a page change the selection restarts at picture 1. Pre is reset to 0 so no picture
        ' index from the previous page carries over into Image_ClickChange.
        igEzUserLibImage_Click_Now = 1
        igEzUserLibImage_Click_Pre = 0
        ' Image_ClickChange is called last, after both indices are set, so it runs with Now = 1
        ' and Pre = 0 already in place together.
        Image_ClickChange()
    End Sub

    ''' <summary>
    ''' Previous page. Page 1 is the floor, so on page 1 the click does nothing and the selection is
    ''' left as it was.
    ''' </summary>
    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        ' The test uses <= rather than =, so a page number of 0 or below also returns here and is
        ' never lowered further.
        If igEzUserLibCurPage <= 1 Then
            ' Because the handler returns before any change, ClearImage, DispImage and
            ' Image_ClickChange all stay uncalled, and the page on screen is untouched.
            Return
        End If
        ' For example, page 3 becomes 2 before the redraw. From page 2 it becomes 1, and the next
        ' click then stops at the guard above.
        igEzUserLibCurPage = igEzUserLibCurPage - 1
        ClearImage()
        DispImage()

        ' Same selection reset as the next-page button: picture 1 selected, no previous index.
        igEzUserLibImage_Click_Now = 1
        igEzUserLibImage_Click_Pre = 0
        Image_ClickChange()
    End Sub


    ''' <summary>
    ''' Category buttons 1 to 40 set igEzUserLibCurCatNum to their own number, matching the name
    ''' slot their text came from.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A click on the category already shown returns early, so SwitchCat runs only when the
        ' category really changes.
        If igEzUserLibCurCatNum = 1 Then Return
        ' The new number is stored before SwitchCat runs. The guard above compares against the
        ' value left by the previous category click.
        igEzUserLibCurCatNum = 1
        SwitchCat()
    End Sub

    ''' <summary>
    ''' Buttons 2 to 40 repeat Button1's pattern with their own number. The guard and the assignment
    ''' use the same literal, so both must change together if a button is renumbered.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If igEzUserLibCurCatNum = 2 Then Return
        ' The global holds 2 before SwitchCat is called, so SwitchCat runs with the new category
        ' number already set.
        igEzUserLibCurCatNum = 2
        SwitchCat()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If igEzUserLibCurCatNum = 3 Then Return
        igEzUserLibCurCatNum = 3
        SwitchCat()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If igEzUserLibCurCatNum = 4 Then Return
        igEzUserLibCurCatNum = 4
        SwitchCat()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If igEzUserLibCurCatNum = 5 Then Return
        igEzUserLibCurCatNum = 5
        SwitchCat()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If igEzUserLibCurCatNum = 6 Then Return
        igEzUserLibCurCatNum = 6
        SwitchCat()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If igEzUserLibCurCatNum = 7 Then Return
        igEzUserLibCurCatNum = 7
        SwitchCat()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If igEzUserLibCurCatNum = 8 Then Return
        igEzUserLibCurCatNum = 8
        SwitchCat()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        If igEzUserLibCurCatNum = 9 Then Return
        igEzUserLibCurCatNum = 9
        SwitchCat()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If igEzUserLibCurCatNum = 10 Then Return
        igEzUserLibCurCatNum = 10
        SwitchCat()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        If igEzUserLibCurCatNum = 11 Then Return
        igEzUserLibCurCatNum = 11
        SwitchCat()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        If igEzUserLibCurCatNum = 12 Then Return
        igEzUserLibCurCatNum = 12
        SwitchCat()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        If igEzUserLibCurCatNum = 13 Then Return
        igEzUserLibCurCatNum = 13
        SwitchCat()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        If igEzUserLibCurCatNum = 14 Then Return
        igEzUserLibCurCatNum = 14
        SwitchCat()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        If igEzUserLibCurCatNum = 15 Then Return
        igEzUserLibCurCatNum = 15
        SwitchCat()
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        If igEzUserLibCurCatNum = 16 Then Return
        igEzUserLibCurCatNum = 16
        SwitchCat()
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        If igEzUserLibCurCatNum = 17 Then Return
        igEzUserLibCurCatNum = 17
        SwitchCat()
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        If igEzUserLibCurCatNum = 18 Then Return
        igEzUserLibCurCatNum = 18
        SwitchCat()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        If igEzUserLibCurCatNum = 19 Then Return
        igEzUserLibCurCatNum = 19
        SwitchCat()
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        If igEzUserLibCurCatNum = 20 Then Return
        igEzUserLibCurCatNum = 20
        SwitchCat()
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        If igEzUserLibCurCatNum = 21 Then Return
        igEzUserLibCurCatNum = 21
        SwitchCat()
    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        If igEzUserLibCurCatNum = 22 Then Return
        igEzUserLibCurCatNum = 22
        SwitchCat()
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        If igEzUserLibCurCatNum = 23 Then Return
        igEzUserLibCurCatNum = 23
        SwitchCat()
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        If igEzUserLibCurCatNum = 24 Then Return
        igEzUserLibCurCatNum = 24
        SwitchCat()
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        If igEzUserLibCurCatNum = 25 Then Return
        igEzUserLibCurCatNum = 25
        SwitchCat()
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        If igEzUserLibCurCatNum = 26 Then Return
        igEzUserLibCurCatNum = 26
        SwitchCat()
    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        If igEzUserLibCurCatNum = 27 Then Return
        igEzUserLibCurCatNum = 27
        SwitchCat()
    End Sub

    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        If igEzUserLibCurCatNum = 28 Then Return
        igEzUserLibCurCatNum = 28
        SwitchCat()
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        If igEzUserLibCurCatNum = 29 Then Return
        igEzUserLibCurCatNum = 29
        SwitchCat()
    End Sub

    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        If igEzUserLibCurCatNum = 30 Then Return
        igEzUserLibCurCatNum = 30
        SwitchCat()
    End Sub

    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click
        If igEzUserLibCurCatNum = 31 Then Return
        igEzUserLibCurCatNum = 31
        SwitchCat()
    End Sub

    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles Button32.Click
        If igEzUserLibCurCatNum = 32 Then Return
        igEzUserLibCurCatNum = 32
        SwitchCat()
    End Sub

    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        If igEzUserLibCurCatNum = 33 Then Return
        igEzUserLibCurCatNum = 33
        SwitchCat()
    End Sub

    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        If igEzUserLibCurCatNum = 34 Then Return
        igEzUserLibCurCatNum = 34
        SwitchCat()
    End Sub

    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        If igEzUserLibCurCatNum = 35 Then Return
        igEzUserLibCurCatNum = 35
        SwitchCat()
    End Sub

    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        If igEzUserLibCurCatNum = 36 Then Return
        igEzUserLibCurCatNum = 36
        SwitchCat()
    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        If igEzUserLibCurCatNum = 37 Then Return
        igEzUserLibCurCatNum = 37
        SwitchCat()
    End Sub

    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        If igEzUserLibCurCatNum = 38 Then Return
        igEzUserLibCurCatNum = 38
        SwitchCat()
    End Sub

    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        If igEzUserLibCurCatNum = 39 Then Return
        igEzUserLibCurCatNum = 39
        SwitchCat()
    End Sub


    ''' <summary>
    ''' Button40 is the last category, matching slot 40 and the 40-name cap in both readers.
    ''' </summary>
    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        If igEzUserLibCurCatNum = 40 Then Return
        igEzUserLibCurCatNum = 40
        ' Category 40 is reached only through this handler. The text shown on Button40 comes from
        ' the 40th kept line of the file, or is whatever it held before.
        SwitchCat()
    End Sub


    ''' <summary>
    ''' Picture clicks store the clicked box's position on the current page (1 to 50) as the new
    ''' selection. Image_ClickChange then works from that index.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Unlike the category buttons, there is no same-index guard. Clicking the picture that is
        ' already selected still calls Image_ClickChange.
        igEzUserLibImage_Click_Now = 1
        ' This handler leaves igEzUserLibImage_Click_Pre as it was, so at this call it still holds
        ' whatever value it had before the click.
        Image_ClickChange()
    End Sub

    ''' <summary>
    ''' PictureBox2 to PictureBox50 repeat this pattern, each writing its own number. The same box
    ''' gives the same index on every page, so the index is a position on the page, and only
    ''' igEzUserLibCurPage tells the pages apart.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        igEzUserLibImage_Click_Now = 2
        Image_ClickChange()
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        igEzUserLibImage_Click_Now = 3
        Image_ClickChange()
    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        igEzUserLibImage_Click_Now = 4
        Image_ClickChange()
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        igEzUserLibImage_Click_Now = 5
        Image_ClickChange()
    End Sub

    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click
        igEzUserLibImage_Click_Now = 6
        Image_ClickChange()
    End Sub

    Private Sub PictureBox7_Click(sender As Object, e As EventArgs) Handles PictureBox7.Click
        igEzUserLibImage_Click_Now = 7
        Image_ClickChange()
    End Sub

    Private Sub PictureBox8_Click(sender As Object, e As EventArgs) Handles PictureBox8.Click
        igEzUserLibImage_Click_Now = 8
        Image_ClickChange()
    End Sub

    Private Sub PictureBox9_Click(sender As Object, e As EventArgs) Handles PictureBox9.Click
        igEzUserLibImage_Click_Now = 9
        Image_ClickChange()
    End Sub

    Private Sub PictureBox10_Click(sender As Object, e As EventArgs) Handles PictureBox10.Click
        igEzUserLibImage_Click_Now = 10
        Image_ClickChange()
    End Sub

    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        igEzUserLibImage_Click_Now = 11
        Image_ClickChange()
    End Sub

    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click
        igEzUserLibImage_Click_Now = 12
        Image_ClickChange()
    End Sub

    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click
        igEzUserLibImage_Click_Now = 13
        Image_ClickChange()
    End Sub

    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click
        igEzUserLibImage_Click_Now = 14
        Image_ClickChange()
    End Sub

    Private Sub PictureBox15_Click(sender As Object, e As EventArgs) Handles PictureBox15.Click
        igEzUserLibImage_Click_Now = 15
        Image_ClickChange()
    End Sub

    Private Sub PictureBox16_Click(sender As Object, e As EventArgs) Handles PictureBox16.Click
        igEzUserLibImage_Click_Now = 16
        Image_ClickChange()
    End Sub

    Private Sub PictureBox17_Click(sender As Object, e As EventArgs) Handles PictureBox17.Click
        igEzUserLibImage_Click_Now = 17
        Image_ClickChange()
    End Sub

    Private Sub PictureBox18_Click(sender As Object, e As EventArgs) Handles PictureBox18.Click
        igEzUserLibImage_Click_Now = 18
        Image_ClickChange()
    End Sub

    Private Sub PictureBox19_Click(sender As Object, e As EventArgs) Handles PictureBox19.Click
        igEzUserLibImage_Click_Now = 19
        Image_ClickChange()
    End Sub

    Private Sub PictureBox20_Click(sender As Object, e As EventArgs) Handles PictureBox20.Click
        igEzUserLibImage_Click_Now = 20
        Image_ClickChange()
    End Sub

    Private Sub PictureBox21_Click(sender As Object, e As EventArgs) Handles PictureBox21.Click
        igEzUserLibImage_Click_Now = 21
        Image_ClickChange()
    End Sub

    Private Sub PictureBox22_Click(sender As Object, e As EventArgs) Handles PictureBox22.Click
        igEzUserLibImage_Click_Now = 22
        Image_ClickChange()
    End Sub

    Private Sub PictureBox23_Click(sender As Object, e As EventArgs) Handles PictureBox23.Click
        igEzUserLibImage_Click_Now = 23
        Image_ClickChange()
    End Sub

    Private Sub PictureBox24_Click(sender As Object, e As EventArgs) Handles PictureBox24.Click
        igEzUserLibImage_Click_Now = 24
        Image_ClickChange()
    End Sub

    Private Sub PictureBox25_Click(sender As Object, e As EventArgs) Handles PictureBox25.Click
        igEzUserLibImage_Click_Now = 25
        Image_ClickChange()
    End Sub

    Private Sub PictureBox26_Click(sender As Object, e As EventArgs) Handles PictureBox26.Click
        igEzUserLibImage_Click_Now = 26
        Image_ClickChange()
    End Sub

    Private Sub PictureBox27_Click(sender As Object, e As EventArgs) Handles PictureBox27.Click
        igEzUserLibImage_Click_Now = 27
        Image_ClickChange()
    End Sub

    Private Sub PictureBox28_Click(sender As Object, e As EventArgs) Handles PictureBox28.Click
        igEzUserLibImage_Click_Now = 28
        Image_ClickChange()
    End Sub

    Private Sub PictureBox29_Click(sender As Object, e As EventArgs) Handles PictureBox29.Click
        igEzUserLibImage_Click_Now = 29
        Image_ClickChange()
    End Sub

    Private Sub PictureBox30_Click(sender As Object, e As EventArgs) Handles PictureBox30.Click
        igEzUserLibImage_Click_Now = 30
        Image_ClickChange()
    End Sub

    Private Sub PictureBox31_Click(sender As Object, e As EventArgs) Handles PictureBox31.Click
        igEzUserLibImage_Click_Now = 31
        Image_ClickChange()
    End Sub

    Private Sub PictureBox32_Click(sender As Object, e As EventArgs) Handles PictureBox32.Click
        igEzUserLibImage_Click_Now = 32
        Image_ClickChange()
    End Sub

    Private Sub PictureBox33_Click(sender As Object, e As EventArgs) Handles PictureBox33.Click
        igEzUserLibImage_Click_Now = 33
        Image_ClickChange()
    End Sub

    Private Sub PictureBox34_Click(sender As Object, e As EventArgs) Handles PictureBox34.Click
        igEzUserLibImage_Click_Now = 34
        Image_ClickChange()
    End Sub

    Private Sub PictureBox35_Click(sender As Object, e As EventArgs) Handles PictureBox35.Click
        igEzUserLibImage_Click_Now = 35
        Image_ClickChange()
    End Sub

    Private Sub PictureBox36_Click(sender As Object, e As EventArgs) Handles PictureBox36.Click
        igEzUserLibImage_Click_Now = 36
        Image_ClickChange()
    End Sub

    ''' <summary>
    ''' The handlers differ only in their number and their Handles clause. A picture box added to
    ''' the form gets no click behaviour until it has a handler with a Handles clause naming it.
    ''' </summary>
    Private Sub PictureBox37_Click(sender As Object, e As EventArgs) Handles PictureBox37.Click
        igEzUserLibImage_Click_Now = 37
        Image_ClickChange()
    End Sub

    Private Sub PictureBox38_Click(sender As Object, e As EventArgs) Handles PictureBox38.Click
        igEzUserLibImage_Click_Now = 38
        Image_ClickChange()
    End Sub

    Private Sub PictureBox39_Click(sender As Object, e As EventArgs) Handles PictureBox39.Click
        igEzUserLibImage_Click_Now = 39
        Image_ClickChange()
    End Sub

    Private Sub PictureBox40_Click(sender As Object, e As EventArgs) Handles PictureBox40.Click
        igEzUserLibImage_Click_Now = 40
        Image_ClickChange()
    End Sub

    Private Sub PictureBox41_Click(sender As Object, e As EventArgs) Handles PictureBox41.Click
        igEzUserLibImage_Click_Now = 41
        Image_ClickChange()
    End Sub

    Private Sub PictureBox42_Click(sender As Object, e As EventArgs) Handles PictureBox42.Click
        igEzUserLibImage_Click_Now = 42
        Image_ClickChange()
    End Sub

    Private Sub PictureBox43_Click(sender As Object, e As EventArgs) Handles PictureBox43.Click
        igEzUserLibImage_Click_Now = 43
        Image_ClickChange()
    End Sub

    Private Sub PictureBox44_Click(sender As Object, e As EventArgs) Handles PictureBox44.Click
        igEzUserLibImage_Click_Now = 44
        Image_ClickChange()
    End Sub

    Private Sub PictureBox45_Click(sender As Object, e As EventArgs) Handles PictureBox45.Click
        igEzUserLibImage_Click_Now = 45
        Image_ClickChange()
    End Sub

    Private Sub PictureBox46_Click(sender As Object, e As EventArgs) Handles PictureBox46.Click
        igEzUserLibImage_Click_Now = 46
        Image_ClickChange()
    End Sub

    Private Sub PictureBox47_Click(sender As Object, e As EventArgs) Handles PictureBox47.Click
        igEzUserLibImage_Click_Now = 47
        Image_ClickChange()
    End Sub

    Private Sub PictureBox48_Click(sender As Object, e As EventArgs) Handles PictureBox48.Click
        igEzUserLibImage_Click_Now = 48
        Image_ClickChange()
    End Sub

    Private Sub PictureBox49_Click(sender As Object, e As EventArgs) Handles PictureBox49.Click
        igEzUserLibImage_Click_Now = 49
        Image_ClickChange()
    End Sub

    ''' <summary>
    ''' 50 is the largest value any handler here stores. Together with the reset to 1 in the paging
    ''' buttons, the handlers in this class set igEzUserLibImage_Click_Now only to values from 1 to
    ''' 50.
    ''' </summary>
    Private Sub PictureBox50_Click(sender As Object, e As EventArgs) Handles PictureBox50.Click
        igEzUserLibImage_Click_Now = 50
        Image_ClickChange()
    End Sub


    ''' <summary>
    ''' igFormSelNum = 1 is set before closing so the caller can tell which action ended the dialog.
    ''' Setting DialogResult on a form shown with ShowDialog already ends the modal loop; Close also
    ''' closes the form when it is shown modelessly.
    ''' </summary>
    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        ' igFormSelNum is written before DialogResult, so it already holds 1 when the caller
        ' regains control.
        igFormSelNum = 1
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Image_ClickChange runs with the current selection unchanged before the add-picture dialog
    ''' opens.
    ''' </summary>
    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Image_ClickChange()
        ' IncPicture does not return until the add-picture dialog closes, so anything placed after
        ' it in this handler would run only once that dialog is gone.
        IncPicture()
    End Sub
    ''' <summary>
    ''' Opens the add-picture dialog modally and waits until it closes. A form shown with ShowDialog
    ''' is hidden, not disposed, when it closes, so Dispose is called here to release it.
    ''' </summary>
    Private Sub IncPicture()
        ' A new dialog object is created on each call, so no state from an earlier add-picture
        ' session carries over in the form object itself.
        Dim MyEzUserLibIncPic As EzUserLibIncPic = New EzUserLibIncPic
        ' The value returned by ShowDialog is not read, so OK and Cancel lead to the same next
        ' step here.
        MyEzUserLibIncPic.ShowDialog()
        MyEzUserLibIncPic.Dispose()
    End Sub


#Region "Double Click ===> Insert Block Manually"

    ''' <summary>
    ''' Windows Forms raises Click before DoubleClick on the same control, so by the time this runs
    ''' PictureBox1_Click has already selected picture 1. Setting the index again makes InsBlcok act
    ''' on the double-clicked box regardless of that order.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        igEzUserLibImage_Click_Now = 1
        ' InsBlcok is called with igEzUserLibImage_Click_Now holding the box's position on the
        ' page and igEzUserLibCurPage unchanged. The double-click handlers leave
        ' igEzUserLibImage_Click_Pre alone and do not call Image_ClickChange themselves.
        InsBlcok()
    End Sub

    ''' <summary>
    ''' PictureBox2 onward follow the same pattern. Each number must match the box in its Handles
    ''' clause, as in the single-click handlers, so a click and a double-click on one box give the
    ''' same index.
    ''' </summary>
    Private Sub PictureBox2_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox2.DoubleClick
        igEzUserLibImage_Click_Now = 2
        InsBlcok()
    End Sub

    Private Sub PictureBox3_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox3.DoubleClick
        igEzUserLibImage_Click_Now = 3
        InsBlcok()
    End Sub

    Private Sub PictureBox4_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox4.DoubleClick
        igEzUserLibImage_Click_Now = 4
        InsBlcok()
    End Sub

    Private Sub PictureBox5_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox5.DoubleClick
        igEzUserLibImage_Click_Now = 5
        InsBlcok()
    End Sub

    Private Sub PictureBox6_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox6.DoubleClick
        igEzUserLibImage_Click_Now = 6
        InsBlcok()
    End Sub

    Private Sub PictureBox7_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox7.DoubleClick
        igEzUserLibImage_Click_Now = 7
        InsBlcok()
    End Sub

    Private Sub PictureBox8_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox8.DoubleClick
        igEzUserLibImage_Click_Now = 8
        InsBlcok()
    End Sub

    Private Sub PictureBox9_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox9.DoubleClick
        ' For example, a double-click on PictureBox9 first runs PictureBox9_Click, which stores 9
        ' and calls Image_ClickChange, and then this handler stores 9 again and calls InsBlcok.
        igEzUserLibImage_Click_Now = 9
        InsBlcok()
    End Sub

    Private Sub PictureBox10_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox10.DoubleClick
        igEzUserLibImage_Click_Now = 10
        InsBlcok()
    End Sub

    Private Sub PictureBox11_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox11.DoubleClick
        igEzUserLibImage_Click_Now = 11
        InsBlcok()
    End Sub

    Private Sub PictureBox12_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox12.DoubleClick
        igEzUserLibImage_Click_Now = 12
        InsBlcok()
    End Sub

    Private Sub PictureBox13_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox13.DoubleClick
        igEzUserLibImage_Click_Now = 13
        InsBlcok()
    End Sub

    Private Sub PictureBox14_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox14.DoubleClick
        igEzUserLibImage_Click_Now = 14
        InsBlcok()
    End Sub

    Private Sub PictureBox15_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox15.DoubleClick
        igEzUserLibImage_Click_Now = 15
        InsBlcok()
    End Sub

    Private Sub PictureBox16_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox16.DoubleClick
        igEzUserLibImage_Click_Now = 16
        InsBlcok()
    End Sub

    Private Sub PictureBox17_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox17.DoubleClick
        igEzUserLibImage_Click_Now = 17
        InsBlcok()
    End Sub

    Private Sub PictureBox18_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox18.DoubleClick
        igEzUserLibImage_Click_Now = 18
        InsBlcok()
    End Sub

    Private Sub PictureBox19_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox19.DoubleClick
        igEzUserLibImage_Click_Now = 19
        InsBlcok()
    End Sub

    Private Sub PictureBox20_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox20.DoubleClick
        igEzUserLibImage_Click_Now = 20
        InsBlcok()
    End Sub

    Private Sub PictureBox21_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox21.DoubleClick
        igEzUserLibImage_Click_Now = 21
        InsBlcok()
    End Sub

    Private Sub PictureBox22_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox22.DoubleClick
        igEzUserLibImage_Click_Now = 22
        InsBlcok()
    End Sub

    Private Sub PictureBox23_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox23.DoubleClick
        igEzUserLibImage_Click_Now = 23
        InsBlcok()
    End Sub

    Private Sub PictureBox24_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox24.DoubleClick
        igEzUserLibImage_Click_Now = 24
        InsBlcok()
    End Sub

    Private Sub PictureBox25_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox25.DoubleClick
        igEzUserLibImage_Click_Now = 25
        InsBlcok()
    End Sub

    Private Sub PictureBox26_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox26.DoubleClick
        igEzUserLibImage_Click_Now = 26
        InsBlcok()
    End Sub

    Private Sub PictureBox27_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox27.DoubleClick
        igEzUserLibImage_Click_Now = 27
        InsBlcok()
    End Sub

    Private Sub PictureBox28_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox28.DoubleClick
        igEzUserLibImage_Click_Now = 28
        InsBlcok()
    End Sub

    Private Sub PictureBox29_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox29.DoubleClick
        igEzUserLibImage_Click_Now = 29
        InsBlcok()
    End Sub

    Private Sub PictureBox30_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox30.DoubleClick
        igEzUserLibImage_Click_Now = 30
        InsBlcok()
    End Sub

    Private Sub PictureBox31_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox31.DoubleClick
        igEzUserLibImage_Click_Now = 31
        InsBlcok()
    End Sub

    ''' <summary>
    ''' As with the other boxes, PictureBox32 gives the index 32 on every page, and InsBlcok is left
    ''' to combine it with the current page number.
    ''' </summary>
    Private Sub PictureBox32_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox32.DoubleClick
        igEzUserLibImage_Click_Now = 32
        InsBlcok()
    End Sub
#End Region


End Class
