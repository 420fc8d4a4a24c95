' Partial form code for the user block library dialog. It fills fifty preview boxes from the
' current category and page. Its buttons and box double-clicks only store a choice in the shared
' module fields and close with OK. EzUserLib_Main then reads igFormSelNum to pick the action: 2
' makes a preview, 3 saves the category names, 4 inserts a block. The clicked box number and the
' page together select the file that action works on, so both must be set before the form closes.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common


Partial Public Class EzUserLib
    Inherits System.Windows.Forms.Form

#Region " 變數宣告 "



    Const iImage_Top_1Row As Integer = 38


#End Region

    ''' <summary>
    ''' Paints every preview box in the normal picture colour.
    ''' </summary>
    Private Sub Layout_main()
        Dim i As Integer
        For i = 1 To 50
            Me.Controls("PictureBox" & i).BackColor = LPictureColor
        Next i
    End Sub

    ''' <summary>
    ''' Boxes are looked up by name, so the form must hold controls PictureBox1 through
    ''' PictureBox50.
    ''' </summary>
    Private Sub ClearImage()
        Dim i As Integer
        For i = 1 To 50
            CType(Me.Controls("PictureBox" & i), System.Windows.Forms.PictureBox).Image = Nothing
        Next i
    End Sub

    ''' <summary>
    ''' Box n shows the preview of entry (page - 1) * 50 + n of the current category, by the same
    ''' path rule as EzUserLibIncPic. A missing file leaves its box blank.
    ''' </summary>
    Private Sub DispImage()
        Dim i As Integer
        Dim sPath, sPicFile As String
        ' Categories below 10 get a leading zero. For category 7, page 2, box 3 reads
        ' usrlib07\ezu07-53.wmf, since (2 - 1) * 50 + 3 = 53; category 12 gives
        ' usrlib12\ezu12-53.wmf.
        If igEzUserLibCurCatNum < 10 Then
            sPath = sgEzUserLibPath & "\usrlib0" & igEzUserLibCurCatNum & "\ezu0" & igEzUserLibCurCatNum & "-"
        Else
            sPath = sgEzUserLibPath & "\usrlib" & igEzUserLibCurCatNum & "\ezu" & igEzUserLibCurCatNum & "-"
        End If
        For i = 1 To 50
            sPicFile = sPath & (igEzUserLibCurPage - 1) * 50 + i & ".wmf"
            ' Missing files are skipped without touching the box, so a box keeps any image already
            ' set on it; ClearImage is what empties all boxes.
            If bgEzFile_FileExist(sPicFile) Then
                CType(Me.Controls("PictureBox" & i), System.Windows.Forms.PictureBox).Image = EzUserLib_LoadImage(sPicFile)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Each double-click handler stores its own box number as the clicked entry and closes through
    ''' InsBlcok. EzUserLib_InsBlock then inserts entry (page - 1) * 50 + box, so box 40 on page 3
    ''' is entry 140.
    ''' </summary>
    Private Sub PictureBox33_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox33.DoubleClick
        igEzUserLibImage_Click_Now = 33
        InsBlcok()
    End Sub

    Private Sub PictureBox34_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox34.DoubleClick
        igEzUserLibImage_Click_Now = 34
        InsBlcok()
    End Sub

    Private Sub PictureBox35_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox35.DoubleClick
        igEzUserLibImage_Click_Now = 35
        InsBlcok()
    End Sub

    Private Sub PictureBox36_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox36.DoubleClick
        igEzUserLibImage_Click_Now = 36
        InsBlcok()
    End Sub

    Private Sub PictureBox37_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox37.DoubleClick
        igEzUserLibImage_Click_Now = 37
        InsBlcok()
    End Sub

    Private Sub PictureBox38_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox38.DoubleClick
        igEzUserLibImage_Click_Now = 38
        InsBlcok()
    End Sub

    Private Sub PictureBox39_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox39.DoubleClick
        igEzUserLibImage_Click_Now = 39
        InsBlcok()
    End Sub

    Private Sub PictureBox40_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox40.DoubleClick
        igEzUserLibImage_Click_Now = 40
        InsBlcok()
    End Sub

    Private Sub PictureBox41_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox41.DoubleClick
        igEzUserLibImage_Click_Now = 41
        InsBlcok()
    End Sub

    Private Sub PictureBox42_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox42.DoubleClick
        igEzUserLibImage_Click_Now = 42
        InsBlcok()
    End Sub

    Private Sub PictureBox43_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox43.DoubleClick
        igEzUserLibImage_Click_Now = 43
        InsBlcok()
    End Sub

    Private Sub PictureBox44_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox44.DoubleClick
        igEzUserLibImage_Click_Now = 44
        InsBlcok()
    End Sub

    Private Sub PictureBox45_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox45.DoubleClick
        igEzUserLibImage_Click_Now = 45
        InsBlcok()
    End Sub

    Private Sub PictureBox46_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox46.DoubleClick
        igEzUserLibImage_Click_Now = 46
        InsBlcok()
    End Sub

    Private Sub PictureBox47_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox47.DoubleClick
        igEzUserLibImage_Click_Now = 47
        InsBlcok()
    End Sub

    Private Sub PictureBox48_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox48.DoubleClick
        igEzUserLibImage_Click_Now = 48
        InsBlcok()
    End Sub

    Private Sub PictureBox49_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox49.DoubleClick
        igEzUserLibImage_Click_Now = 49
        InsBlcok()
    End Sub

    Private Sub PictureBox50_DoubleClick(sender As Object, e As System.EventArgs) Handles PictureBox50.DoubleClick
        igEzUserLibImage_Click_Now = 50
        InsBlcok()
    End Sub

    ''' <summary>
    ''' Code 2 makes EzUserLib_Main run EzUserLib_MkImage for the currently clicked entry.
    ''' </summary>
    Private Sub Button46_Click(sender As System.Object, e As System.EventArgs) Handles Button46.Click
        igFormSelNum = 2
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Code 3 leads to EzUserLib_WriteCatName, which saves all forty names. An empty text box keeps
    ''' the current category's old name rather than blanking it.
    ''' </summary>
    Private Sub Button44_Click(sender As System.Object, e As System.EventArgs) Handles Button44.Click
        igFormSelNum = 3
        If TextBox1.Text <> "" Then
            sgEzUserLibCatName(igEzUserLibCurCatNum) = TextBox1.Text
        End If
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same steps as InsBlcok: the layer is taken as typed, and code 4 makes EzUserLib_Main insert
    ''' the clicked entry.
    ''' </summary>
    Private Sub Button45_Click(sender As System.Object, e As System.EventArgs) Handles Button45.Click
        sgEzUserLibInsLayer = ComboBox1.Text
        ' Val reads the leading number, so "2.5x" gives 2.5, which the Integer field rounds to
        ' even (2), while "3.5" gives 4. Text with no number gives 0, which passes the check;
        ' negative values keep the old scale.
        If Val(TextBox2.Text) >= 0 Then
            igEzUserLibInsSca = Val(TextBox2.Text)
        End If

        igFormSelNum = 4
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Layer and scale are copied into module fields before closing, because the form is released
    ''' once ShowDialog returns and only those fields survive.
    ''' </summary>
    Private Sub InsBlcok()
        sgEzUserLibInsLayer = ComboBox1.Text
        If Val(TextBox2.Text) >= 0 Then
            igEzUserLibInsSca = Val(TextBox2.Text)
        End If

        igFormSelNum = 4
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
