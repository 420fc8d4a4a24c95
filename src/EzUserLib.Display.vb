' Drives the display side of a block-library form inside AutoCAD: up to 40 category buttons, a
' page of up to 50 picture boxes, a layer combo box and the window title. The form keeps its state
' in shared fields: the current category number, the current page, and the currently and
' previously selected picture. It also uses per-category name and default-layer arrays and two
' flags that control the insertion layer. The load handler runs the full setup once. SwitchCat
' resets to page 1 and the first picture of the chosen category, and main_sub refreshes the
' highlights, layer list, layer choice and scale text.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

Partial Public Class EzUserLib
    Inherits System.Windows.Forms.Form

#Region "Category Page Button Click"
    ''' <summary>
    ''' Rebuilds the form after igEzUserLibCurCatNum has changed, so the caller must set the new
    ''' category number before calling. The steps run in order: highlight the new button, clear the
    ''' pictures, show page 1, select picture 1, then pick the insertion layer for the new category.
    ''' </summary>
    Private Sub SwitchCat()
        DispButtonColor()

        ClearImage()

        ' Every category switch starts on the first page, whatever page the previous category was
        ' showing.
        igEzUserLibCurPage = 1
        DispImage()

        ' Pre is set to 0 so that it differs from Now (1). Image_ClickChange then takes its update
        ' branch and highlights PictureBox1, while 0 matches no case, so no previous box is
        ' recoloured.
        igEzUserLibImage_Click_Now = 1
        igEzUserLibImage_Click_Pre = 0
        Image_ClickChange()

        ' Runs last because InsLayerSetting looks up the default layer by the category number that
        ' is now current.
        InsLayerSetting()
    End Sub
#End Region

    ''' <summary>
    ''' Copies category names 1 to 40 onto Button1 to Button40 in a fixed one-to-one mapping, so
    ''' sgEzUserLibCatName must hold indices up to 40. Element 0 is not used here. Must run after
    ''' EzUserLib_ReadCatName has filled the array.
    ''' </summary>
    Private Sub EzUserLib_WriteButtonCatName()
        Button1.Text = sgEzUserLibCatName(1)
        Button2.Text = sgEzUserLibCatName(2)
        Button3.Text = sgEzUserLibCatName(3)
        Button4.Text = sgEzUserLibCatName(4)
        Button5.Text = sgEzUserLibCatName(5)
        Button6.Text = sgEzUserLibCatName(6)
        Button7.Text = sgEzUserLibCatName(7)
        Button8.Text = sgEzUserLibCatName(8)
        Button9.Text = sgEzUserLibCatName(9)
        Button10.Text = sgEzUserLibCatName(10)
        Button11.Text = sgEzUserLibCatName(11)
        Button12.Text = sgEzUserLibCatName(12)
        Button13.Text = sgEzUserLibCatName(13)
        Button14.Text = sgEzUserLibCatName(14)
        Button15.Text = sgEzUserLibCatName(15)
        Button16.Text = sgEzUserLibCatName(16)
        Button17.Text = sgEzUserLibCatName(17)
        Button18.Text = sgEzUserLibCatName(18)
        Button19.Text = sgEzUserLibCatName(19)
        Button20.Text = sgEzUserLibCatName(20)
        Button21.Text = sgEzUserLibCatName(21)
        Button22.Text = sgEzUserLibCatName(22)
        Button23.Text = sgEzUserLibCatName(23)
        Button24.Text = sgEzUserLibCatName(24)
        Button25.Text = sgEzUserLibCatName(25)
        Button26.Text = sgEzUserLibCatName(26)
        Button27.Text = sgEzUserLibCatName(27)
        Button28.Text = sgEzUserLibCatName(28)
        Button29.Text = sgEzUserLibCatName(29)
        Button30.Text = sgEzUserLibCatName(30)
        Button31.Text = sgEzUserLibCatName(31)
        Button32.Text = sgEzUserLibCatName(32)
        Button33.Text = sgEzUserLibCatName(33)
        Button34.Text = sgEzUserLibCatName(34)
        Button35.Text = sgEzUserLibCatName(35)
        Button36.Text = sgEzUserLibCatName(36)
        Button37.Text = sgEzUserLibCatName(37)
        Button38.Text = sgEzUserLibCatName(38)
        Button39.Text = sgEzUserLibCatName(39)
        Button40.Text = sgEzUserLibCatName(40)
    End Sub

    ''' <summary>
    ''' Refreshes the visible state without reading category names or redrawing the images. It
    ''' updates the picture highlight and title, the button highlight, the layer list, the chosen
    ''' insertion layer and the scale text.
    ''' </summary>
    Private Sub main_sub()
        Image_ClickChange()
        DispButtonColor()
        LayerComboSetting()
        InsLayerSetting()

        ' Assigns the scale value to the text box through Visual Basic's implicit conversion to
        ' String; the load handler does the same thing with an explicit ToString.
        TextBox2.Text = igEzUserLibInsSca
    End Sub

    ''' <summary>
    ''' Runs once when the form loads; the order matters because later steps read state that earlier
    ''' steps set up.
    ''' </summary>
    Private Sub EzUserLib_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Layout is done first so that the later steps draw into controls that are already sized
        ' and placed.
        Layout_main()

        ClearImage()

        ' Category names must be read before they are written to the buttons and before
        ' DispButtonColor copies the current name into TextBox1.
        EzUserLib_ReadCatName()
        EzUserLib_WriteButtonCatName()
        DispButtonColor()
        ' The images are shown before the click highlight is applied, so the highlight and the
        ' title match the page that is on screen.
        DispImage()
        Image_ClickChange()
        ' The combo list is filled from the drawing's layers before InsLayerSetting puts the
        ' chosen layer name into the box.
        LayerComboSetting()
        InsLayerSetting()

        TextBox2.Text = igEzUserLibInsSca.ToString
    End Sub

    ''' <summary>
    ''' Chooses the insertion layer into sgEzUserLibInsLayer and shows it in ComboBox1. By default
    ''' it is the drawing's active layer. When bgEzUserLibInsLayCtr is True, it is the current
    ''' category's default layer instead, but only if that layer exists.
    ''' </summary>
    Private Sub InsLayerSetting()
        Dim sLayer As String = ""

        ' The active layer is the fallback, so the result is never left empty when the category
        ' default is missing or blank.
        sgEzUserLibInsLayer = Thisdrawing.ActiveLayer.Name

        ' The True branch is empty: when per-category control is off, the active layer is kept as
        ' it is.
        If bgEzUserLibInsLayCtr = False Then

        Else
            ' Trim removes stray spaces from the stored default before the existence check. For
            ' example, " WALL " becomes "WALL". If no layer named WALL exists, the active layer
            ' stays selected.
            sLayer = Trim(sgEzUserLibInsLayer_Default(igEzUserLibCurCatNum))
            If vgEz_LayerIsExist(sLayer) Then sgEzUserLibInsLayer = sLayer
        End If

        ' The name is set as the box text, so it shows even when the name is not among the combo's
        ' items.
        ComboBox1.Text = sgEzUserLibInsLayer

        ' bgEzUserLibInsLayMod decides whether the user may change the insertion layer by hand;
        ' when it is False, the box only displays the chosen layer.
        If bgEzUserLibInsLayMod = True Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Refills ComboBox1 with the layer names that vgEz_GetLayerNames returns for the arguments 0
    ''' and 1. The list is cleared first, so calling this again (as main_sub does) gives no
    ''' duplicate entries.
    ''' </summary>
    Private Sub LayerComboSetting()
        Dim i As Integer
        Dim ALayName As New List(Of String)

        ComboBox1.Items.Clear()

        ALayName = vgEz_GetLayerNames(0, 1)
        ' Copies the names in the order the function returns them; an empty list leaves the combo
        ' with no items.
        For i = 0 To ALayName.Count - 1
            ComboBox1.Items.Add(ALayName(i))
        Next

        ALayName = Nothing

    End Sub

    ''' <summary>
    ''' Highlights the current category's button and shows that category's name in TextBox1.
    ''' </summary>
    Private Sub DispButtonColor()
        ' All 40 buttons are first reset to the normal colour, so the previously active button
        ' loses its highlight however the category changed.
        Button1.BackColor = LButtonColor_Normal
        Button2.BackColor = LButtonColor_Normal
        Button3.BackColor = LButtonColor_Normal
        Button4.BackColor = LButtonColor_Normal
        Button5.BackColor = LButtonColor_Normal
        Button6.BackColor = LButtonColor_Normal
        Button7.BackColor = LButtonColor_Normal
        Button8.BackColor = LButtonColor_Normal
        Button9.BackColor = LButtonColor_Normal
        Button10.BackColor = LButtonColor_Normal
        Button11.BackColor = LButtonColor_Normal
        Button12.BackColor = LButtonColor_Normal
        Button13.BackColor = LButtonColor_Normal
        Button14.BackColor = LButtonColor_Normal
        Button15.BackColor = LButtonColor_Normal
        Button16.BackColor = LButtonColor_Normal
        Button17.BackColor = LButtonColor_Normal
        Button18.BackColor = LButtonColor_Normal
        Button19.BackColor = LButtonColor_Normal
        Button20.BackColor = LButtonColor_Normal
        Button21.BackColor = LButtonColor_Normal
        Button22.BackColor = LButtonColor_Normal
        Button23.BackColor = LButtonColor_Normal
        Button24.BackColor = LButtonColor_Normal
        Button25.BackColor = LButtonColor_Normal
        Button26.BackColor = LButtonColor_Normal
        Button27.BackColor = LButtonColor_Normal
        Button28.BackColor = LButtonColor_Normal
        Button29.BackColor = LButtonColor_Normal
        Button30.BackColor = LButtonColor_Normal
        Button31.BackColor = LButtonColor_Normal
        Button32.BackColor = LButtonColor_Normal
        Button33.BackColor = LButtonColor_Normal
        Button34.BackColor = LButtonColor_Normal
        Button35.BackColor = LButtonColor_Normal
        Button36.BackColor = LButtonColor_Normal
        Button37.BackColor = LButtonColor_Normal
        Button38.BackColor = LButtonColor_Normal
        Button39.BackColor = LButtonColor_Normal
        Button40.BackColor = LButtonColor_Normal

        ' Only values 1 to 40 get a highlight; any other category number leaves every button in
        ' the normal colour.
        Select Case (igEzUserLibCurCatNum)
            Case 1
                Button1.BackColor = LButtonColor_Active
            Case 2
                Button2.BackColor = LButtonColor_Active
            Case 3
                Button3.BackColor = LButtonColor_Active
            Case 4
                Button4.BackColor = LButtonColor_Active
            Case 5
                Button5.BackColor = LButtonColor_Active
            Case 6
                Button6.BackColor = LButtonColor_Active
            Case 7
                Button7.BackColor = LButtonColor_Active
            Case 8
                Button8.BackColor = LButtonColor_Active
            Case 9
                Button9.BackColor = LButtonColor_Active
            Case 10
                Button10.BackColor = LButtonColor_Active
            Case 11
                Button11.BackColor = LButtonColor_Active
            Case 12
                Button12.BackColor = LButtonColor_Active
            Case 13
                Button13.BackColor = LButtonColor_Active
            Case 14
                Button14.BackColor = LButtonColor_Active
            Case 15
                Button15.BackColor = LButtonColor_Active
            Case 16
                Button16.BackColor = LButtonColor_Active
            Case 17
                Button17.BackColor = LButtonColor_Active
            Case 18
                Button18.BackColor = LButtonColor_Active
            Case 19
                Button19.BackColor = LButtonColor_Active
            Case 20
                Button20.BackColor = LButtonColor_Active
            Case 21
                Button21.BackColor = LButtonColor_Active
            Case 22
                Button22.BackColor = LButtonColor_Active
            Case 23
                Button23.BackColor = LButtonColor_Active
            Case 24
                Button24.BackColor = LButtonColor_Active
            Case 25
                Button25.BackColor = LButtonColor_Active
            Case 26
                Button26.BackColor = LButtonColor_Active
            Case 27
                Button27.BackColor = LButtonColor_Active
            Case 28
                Button28.BackColor = LButtonColor_Active
            Case 29
                Button29.BackColor = LButtonColor_Active
            Case 30
                Button30.BackColor = LButtonColor_Active
            Case 31
                Button31.BackColor = LButtonColor_Active
            Case 32
                Button32.BackColor = LButtonColor_Active
            Case 33
                Button33.BackColor = LButtonColor_Active
            Case 34
                Button34.BackColor = LButtonColor_Active
            Case 35
                Button35.BackColor = LButtonColor_Active
            Case 36
                Button36.BackColor = LButtonColor_Active
            Case 37
                Button37.BackColor = LButtonColor_Active
            Case 38
                Button38.BackColor = LButtonColor_Active
            Case 39
                Button39.BackColor = LButtonColor_Active
            Case 40
                Button40.BackColor = LButtonColor_Active
        End Select

        ' TextBox1 mirrors the current category name, so it changes whenever DispButtonColor runs
        ' after a category switch.
        TextBox1.Text = sgEzUserLibCatName(igEzUserLibCurCatNum)
    End Sub

#Region "Image Function"
    ''' <summary>
    ''' Builds the window title from the category name, the page number and a block number that
    ''' counts across pages. Each page holds 50 pictures, so the block number is (page − 1) × 50 +
    ''' selected picture. For example, page 3 with picture 7 selected gives 2 × 50 + 7 = 107.
    ''' </summary>
    Private Sub Write_Title()
        Me.Text = "Ez 使用者資料庫 : " + sgEzUserLibCatName(igEzUserLibCurCatNum) + "        Page : " + igEzUserLibCurPage.ToString() + "        Block : " + ((igEzUserLibCurPage - 1) * 50 + igEzUserLibImage_Click_Now).ToString()
    End Sub

    ''' <summary>
    ''' Moves the selection highlight from the previously selected picture box to the newly selected
    ''' one, then always rewrites the title.
    ''' </summary>
    Private Sub Image_ClickChange()
        ' When Pre equals Now, nothing is recoloured. This avoids repainting when the same picture
        ' is clicked again.
        If (igEzUserLibImage_Click_Pre <> igEzUserLibImage_Click_Now) Then

            ' Restores the normal background of the previously selected box; values outside 1 to
            ' 50, such as 0, match no case and restore nothing.
            Select Case (igEzUserLibImage_Click_Pre)
                Case 1
                    PictureBox1.BackColor = LPictureColor
                Case 2
                    PictureBox2.BackColor = LPictureColor
                Case 3
                    PictureBox3.BackColor = LPictureColor
                Case 4
                    PictureBox4.BackColor = LPictureColor
                Case 5
                    PictureBox5.BackColor = LPictureColor
                Case 6
                    PictureBox6.BackColor = LPictureColor
                Case 7
                    PictureBox7.BackColor = LPictureColor
                Case 8
                    PictureBox8.BackColor = LPictureColor
                Case 9
                    PictureBox9.BackColor = LPictureColor
                Case 10
                    PictureBox10.BackColor = LPictureColor
                Case 11
                    PictureBox11.BackColor = LPictureColor
                Case 12
                    PictureBox12.BackColor = LPictureColor
                Case 13
                    PictureBox13.BackColor = LPictureColor
                Case 14
                    PictureBox14.BackColor = LPictureColor
                Case 15
                    PictureBox15.BackColor = LPictureColor
                Case 16
                    PictureBox16.BackColor = LPictureColor
                Case 17
                    PictureBox17.BackColor = LPictureColor
                Case 18
                    PictureBox18.BackColor = LPictureColor
                Case 19
                    PictureBox19.BackColor = LPictureColor
                Case 20
                    PictureBox20.BackColor = LPictureColor
                Case 21
                    PictureBox21.BackColor = LPictureColor
                Case 22
                    PictureBox22.BackColor = LPictureColor
                Case 23
                    PictureBox23.BackColor = LPictureColor
                Case 24
                    PictureBox24.BackColor = LPictureColor
                Case 25
                    PictureBox25.BackColor = LPictureColor
                Case 26
                    PictureBox26.BackColor = LPictureColor
                Case 27
                    PictureBox27.BackColor = LPictureColor
                Case 28
                    PictureBox28.BackColor = LPictureColor
                Case 29
                    PictureBox29.BackColor = LPictureColor
                Case 30
                    PictureBox30.BackColor = LPictureColor
                Case 31
                    PictureBox31.BackColor = LPictureColor
                Case 32
                    PictureBox32.BackColor = LPictureColor
                Case 33
                    PictureBox33.BackColor = LPictureColor
                Case 34
                    PictureBox34.BackColor = LPictureColor
                Case 35
                    PictureBox35.BackColor = LPictureColor
                Case 36
                    PictureBox36.BackColor = LPictureColor
                Case 37
                    PictureBox37.BackColor = LPictureColor
                Case 38
                    PictureBox38.BackColor = LPictureColor
                Case 39
                    PictureBox39.BackColor = LPictureColor
                Case 40
                    PictureBox40.BackColor = LPictureColor
                Case 41
                    PictureBox41.BackColor = LPictureColor
                Case 42
                    PictureBox42.BackColor = LPictureColor
                Case 43
                    PictureBox43.BackColor = LPictureColor
                Case 44
                    PictureBox44.BackColor = LPictureColor
                Case 45
                    PictureBox45.BackColor = LPictureColor
                Case 46
                    PictureBox46.BackColor = LPictureColor
                Case 47
                    PictureBox47.BackColor = LPictureColor
                Case 48
                    PictureBox48.BackColor = LPictureColor
                Case 49
                    PictureBox49.BackColor = LPictureColor
                Case 50
                    PictureBox50.BackColor = LPictureColor
            End Select

            ' Paints the newly selected box with LPictureColor_Black; a Now value outside 1 to 50
            ' highlights no box but still moves on to update Pre.
            Select Case (igEzUserLibImage_Click_Now)
                Case 1
                    PictureBox1.BackColor = LPictureColor_Black
                Case 2
                    PictureBox2.BackColor = LPictureColor_Black
                Case 3
                    PictureBox3.BackColor = LPictureColor_Black
                Case 4
                    PictureBox4.BackColor = LPictureColor_Black
                Case 5
                    PictureBox5.BackColor = LPictureColor_Black
                Case 6
                    PictureBox6.BackColor = LPictureColor_Black
                Case 7
                    PictureBox7.BackColor = LPictureColor_Black
                Case 8
                    PictureBox8.BackColor = LPictureColor_Black
                Case 9
                    PictureBox9.BackColor = LPictureColor_Black
                Case 10
                    PictureBox10.BackColor = LPictureColor_Black
                Case 11
                    PictureBox11.BackColor = LPictureColor_Black
                Case 12
                    PictureBox12.BackColor = LPictureColor_Black
                Case 13
                    PictureBox13.BackColor = LPictureColor_Black
                Case 14
                    PictureBox14.BackColor = LPictureColor_Black
                Case 15
                    PictureBox15.BackColor = LPictureColor_Black
                Case 16
                    PictureBox16.BackColor = LPictureColor_Black
                Case 17
                    PictureBox17.BackColor = LPictureColor_Black
                Case 18
                    PictureBox18.BackColor = LPictureColor_Black
                Case 19
                    PictureBox19.BackColor = LPictureColor_Black
                Case 20
                    PictureBox20.BackColor = LPictureColor_Black
                Case 21
                    PictureBox21.BackColor = LPictureColor_Black
                Case 22
                    PictureBox22.BackColor = LPictureColor_Black
                Case 23
                    PictureBox23.BackColor = LPictureColor_Black
                Case 24
                    PictureBox24.BackColor = LPictureColor_Black
                Case 25
                    PictureBox25.BackColor = LPictureColor_Black
                Case 26
                    PictureBox26.BackColor = LPictureColor_Black
                Case 27
                    PictureBox27.BackColor = LPictureColor_Black
                Case 28
                    PictureBox28.BackColor = LPictureColor_Black
                Case 29
                    PictureBox29.BackColor = LPictureColor_Black
                Case 30
                    PictureBox30.BackColor = LPictureColor_Black
                Case 31
                    PictureBox31.BackColor = LPictureColor_Black
                Case 32
                    PictureBox32.BackColor = LPictureColor_Black
                Case 33
                    PictureBox33.BackColor = LPictureColor_Black
                Case 34
                    PictureBox34.BackColor = LPictureColor_Black
                Case 35
                    PictureBox35.BackColor = LPictureColor_Black
                Case 36
                    PictureBox36.BackColor = LPictureColor_Black
                Case 37
                    PictureBox37.BackColor = LPictureColor_Black
                Case 38
                    PictureBox38.BackColor = LPictureColor_Black
                Case 39
                    PictureBox39.BackColor = LPictureColor_Black
                Case 40
                    PictureBox40.BackColor = LPictureColor_Black
                Case 41
                    PictureBox41.BackColor = LPictureColor_Black
                Case 42
                    PictureBox42.BackColor = LPictureColor_Black
                Case 43
                    PictureBox43.BackColor = LPictureColor_Black
                Case 44
                    PictureBox44.BackColor = LPictureColor_Black
                Case 45
                    PictureBox45.BackColor = LPictureColor_Black
                Case 46
                    PictureBox46.BackColor = LPictureColor_Black
                Case 47
                    PictureBox47.BackColor = LPictureColor_Black
                Case 48
                    PictureBox48.BackColor = LPictureColor_Black
                Case 49
                    PictureBox49.BackColor = LPictureColor_Black
                Case 50
                    PictureBox50.BackColor = LPictureColor_Black
            End Select

            ' Recording Now as Pre is what lets the next call find and un-highlight this box.
            ' Skipping it would leave several boxes highlighted at once.
            igEzUserLibImage_Click_Pre = igEzUserLibImage_Click_Now
        End If

        ' Placed outside the If, so the title is refreshed even when the selection did not change,
        ' for example after a page or category change that keeps the same picture number.
        Write_Title()
    End Sub
#End Region
End Class
