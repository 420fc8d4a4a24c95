Public Class EzPstairL_SFT
    ' What this dialog stands for. EzPstairL, EzPstairL_3P and EzPstairL_3P_SFT inherit it, and so
    ' do the types that have no dialog of their own (EzPstair_SFT for type 1, EzPstair2_SFT for
    ' type 2); they set these in their constructors: the title, the type, the 3P value it sets (1
    ' opens with 3P定位 ticked) and whether it opens with 錯階 ticked.
    Protected sTitle As String = "EzPstair : L型梯"
    Protected iPtype As Integer = 5
    Protected i3P As Integer = 0
    Protected bSFT As Boolean = True
    Private Sub EzPstairL_SFT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = sTitle
        '置入參數
        ' The button of the dialog's own type: types 1 to 5 are RadioButton1, 2, 4, 5 and 3.
        CType(Choose(iPtype, RadioButton1, RadioButton2, RadioButton4, RadioButton5, RadioButton3), RadioButton).Checked = True

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("2")
        ComboBox1.Items.Add("3")
        ComboBox1.Items.Add("4")
        ComboBox1.Items.Add("5")
        ComboBox1.Items.Add("6")
        ComboBox1.Items.Add("7")
        ComboBox1.Items.Add("8")
        ComboBox1.Items.Add("9")
        ComboBox1.Items.Add("10")
        ComboBox1.Items.Add("11")
        ComboBox1.Items.Add("12")
        ComboBox1.Items.Add("13")
        ComboBox1.Items.Add("14")
        ComboBox1.Items.Add("15")
        ComboBox1.Items.Add("16")
        ComboBox1.Items.Add("17")
        ComboBox1.Items.Add("18")
        ComboBox1.Items.Add("19")
        ComboBox1.Items.Add("20")
        ' The step count must be set before the text boxes below, because their handlers multiply
        ' and divide by it.
        ComboBox1.Text = iEzPstair_StepNo.ToString

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("2")
        ComboBox2.Items.Add("3")
        ComboBox2.Items.Add("4")
        ComboBox2.Items.Add("5")
        ComboBox2.Items.Add("6")
        ComboBox2.Items.Add("7")
        ComboBox2.Items.Add("8")
        ComboBox2.Items.Add("9")
        ComboBox2.Items.Add("10")
        ComboBox2.Items.Add("11")
        ComboBox2.Items.Add("12")
        ComboBox2.Items.Add("13")
        ComboBox2.Items.Add("14")
        ComboBox2.Items.Add("15")
        ComboBox2.Items.Add("16")
        ComboBox2.Items.Add("17")
        ComboBox2.Items.Add("18")
        ComboBox2.Items.Add("19")
        ComboBox2.Items.Add("20")
        ComboBox2.Text = iEzPstair_StepNo2.ToString

        ' TextBox5 and TextBox6 are set before TextBox3 and TextBox2, so when the loaded values
        ' disagree, the stored lengths win and the TextChanged handlers recompute the step depths
        ' from them.
        TextBox5.Text = gEzPstair_StepDep
        TextBox6.Text = gEzPstair_StepDep2
        TextBox1.Text = gEzPstair_Strwid
        TextBox2.Text = gEzPstair_StrDep
        TextBox3.Text = gEzPstair_Strwid2
        TextBox4.Text = gEzPstair_StrDep2
        CheckBox2.Checked = bEzPstair_HrOnOff
        CheckBox3.Checked = bEzPstair_SlideOnOff
        ' Load sets it to the dialog's own 3P state; any other change closes the dialog and reopens
        ' it with the other 3P value.
        CheckBox1.Checked = (i3P = 1)
        CheckBox4.Checked = bEzPstair_IsSFT

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If iPtype = 2 Then Exit Sub
        iEzPstair_Ptype = 2
        iEzPstair_3P = i3P
        bEzPstair_SwitchMode = True
        ' Stores the fields so the next stair type starts from them.
        Call ReadCurStatus()
        DialogResult = 1 'OK
        Close()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If iPtype = 1 Then Exit Sub
        iEzPstair_Ptype = 1
        iEzPstair_3P = i3P
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        DialogResult = 1 'OK
        Close()
    End Sub

    ''' <summary>
    ''' Like the buttons of types 1 and 2, whose dialogs derive from this one, it does nothing in
    ''' the dialog of its own type, so that checking it in Load does not close the dialog.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If iPtype = 5 Then Exit Sub
        iEzPstair_Ptype = 5
        iEzPstair_3P = i3P
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        DialogResult = 1 'OK
        Close()
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        iEzPstair_Ptype = 3
        iEzPstair_3P = i3P
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        DialogResult = 1 'OK
        Close()
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        iEzPstair_Ptype = 4
        iEzPstair_3P = i3P
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        DialogResult = 1 'OK
        Close()
    End Sub

    ''' <summary>
    ''' Returns OK without reading the fields, so the globals and bEzPstair_OK keep their earlier
    ''' values.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        DialogResult = 1 'OK
        Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Length is step depth times one less than the step count, e.g. depth 27 with 10 steps
        ' gives 243.
        TextBox3.Text = (Val(TextBox5.Text) * (Val(ComboBox1.Text) - 1)).ToString
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        TextBox3.Text = (Val(TextBox5.Text) * (Val(ComboBox1.Text) - 1)).ToString
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        ' Divides by the step count minus one; the listed counts start at 2, so for them the
        ' divisor is at least 1.
        TextBox5.Text = (Val(TextBox3.Text) / (Val(ComboBox1.Text) - 1)).ToString
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        TextBox2.Text = (Val(TextBox6.Text) * (Val(ComboBox2.Text) - 1)).ToString
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        TextBox2.Text = (Val(TextBox6.Text) * (Val(ComboBox2.Text) - 1)).ToString
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        TextBox6.Text = (Val(TextBox2.Text) / (Val(ComboBox2.Text) - 1)).ToString
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call ReadCurStatus()
        ' The dialog's own type with SwitchMode 0 and bEzPstair_OK set marks confirmation in this
        ' dialog; every other closing handler sets SwitchMode instead.
        iEzPstair_Ptype = iPtype
        bEzPstair_SwitchMode = 0
        bEzPstair_OK = True
        iEzPstair_3P = i3P
        DialogResult = 1 'OK
        Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = (i3P = 1) Then Exit Sub
        iEzPstair_Ptype = iPtype
        iEzPstair_3P = 1 - i3P
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        DialogResult = 1 'OK
        Close()
    End Sub

    Private Sub ReadCurStatus()
        gEzPstair_Strwid = Val(TextBox1.Text)
        gEzPstair_StrDep = Val(TextBox2.Text)
        gEzPstair_Strwid2 = Val(TextBox3.Text)
        gEzPstair_StrDep2 = Val(TextBox4.Text)
        gEzPstair_StepDep = Val(TextBox5.Text)
        iEzPstair_StepNo = Val(ComboBox1.Text)
        iEzPstair_StepNo2 = Val(ComboBox2.Text)
        bEzPstair_HrOnOff = CheckBox2.Checked
        bEzPstair_SlideOnOff = CheckBox3.Checked
        bEzPstair_IsSFT = CheckBox4.Checked
    End Sub

    ''' <summary>
    ''' Only a change away from the dialog's own state closes the dialog; setting the own state
    ''' (as Load does) leaves the dialog open.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked <> bSFT Then
            iEzPstair_Ptype = iPtype
            iEzPstair_3P = i3P
            bEzPstair_SwitchMode = 1
            Call ReadCurStatus()
            DialogResult = 1 'OK
            Close()
        End If
    End Sub
End Class
