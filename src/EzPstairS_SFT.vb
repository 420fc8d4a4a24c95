''' <summary>
''' Edits the shared EzPstair parameters for the staggered stair type: Load copies the module-level
''' values into the controls, the change handlers keep each flight's total length equal to step
''' height times (step count − 1), and ReadCurStatus writes the controls back. Every exit except
''' Button2 calls ReadCurStatus, then sets iEzPstair_Ptype and iEzPstair_3P to the type and 3P mode
''' wanted next, plus bEzPstair_SwitchMode to tell the caller whether to open another dialog.
''' Subclasses change only the three protected fields, so the same handlers serve each variant.
''' </summary>
Public Class EzPstairS_SFT
    ' What this dialog stands for. EzPstairS, EzPstairS_3P and EzPstairS_3P_SFT inherit it and set
    ' these in their constructors: the title, the 3P value it sets (1 opens with 3P定位 ticked) and
    ' whether it opens with 錯階 ticked.
    Protected sTitle As String = "EzPstair : 四折梯 (錯階)"
    ''' <summary>
    ''' Only 0 or 1 is meaningful, since CheckBox1 flips it with 1 − i3P.
    ''' </summary>
    Protected i3P As Integer = 0
    ''' <summary>
    ''' CheckBox4 is compared with this, not with the stored global, to decide whether to switch
    ''' dialogs.
    ''' </summary>
    Protected bSFT As Boolean = True
    Private Sub EzPstairS_SFT_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = sTitle

        ' RadioButton5's handler is empty, so ticking it here switches nothing; the other radio
        ' handlers run on both check and uncheck.
        RadioButton5.Checked = True    ''** 四折梯
        ' Counts start at 2 because each length divides by count − 1.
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
        ' Selecting a matching item raises SelectedIndexChanged, which computes TextBox2 from the
        ' still-empty TextBox5, giving 0; the later fills overwrite it.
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

        ' Margin on each side of the second flight; ReadCurStatus rebuilds the outer width as
        ' margin × 2 + TextBox3. For example, widths 300 and 120 give 90 here, and 90 × 2 + 120 =
        ' 300.
        TextBox1.Text = (gEzPstair_Strwid - gEzPstair_Strwid2) / 2
        ' These are filled before TextBox2 and TextBox3, so the stored lengths win and the step
        ' heights are recomputed from them.
        TextBox5.Text = gEzPstair_StepDep
        TextBox6.Text = gEzPstair_StepDep2
        TextBox2.Text = gEzPstair_StrDep
        TextBox3.Text = gEzPstair_Strwid2
        TextBox4.Text = gEzPstair_StrDep2
        CheckBox2.Checked = bEzPstair_HrOnOff
        CheckBox3.Checked = bEzPstair_SlideOnOff
        ' Set to the dialog's own 3P state, which switches nothing; a user toggle closes the
        ' dialog and reopens it with the other 3P value.
        CheckBox1.Checked = (i3P = 1)
        ' Setting the dialog's own state raises no close. Only the other state reopens the dialog
        ' with or without the stagger.
        CheckBox4.Checked = bEzPstair_IsSFT
    End Sub

    ''' <summary>
    ''' The radio handlers map to types 2, 1, 5 and 3, keep the current 3P mode and ask the caller
    ''' to switch to that type.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        iEzPstair_Ptype = 2
        iEzPstair_3P = i3P
        bEzPstair_SwitchMode = True

        Call ReadCurStatus()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        iEzPstair_Ptype = 1
        iEzPstair_3P = i3P
        bEzPstair_SwitchMode = True
        ReadCurStatus()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        iEzPstair_Ptype = 5
        iEzPstair_3P = i3P
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        iEzPstair_Ptype = 3
        iEzPstair_3P = i3P
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
    End Sub

    ''' <summary>
    ''' Closes with OK without calling ReadCurStatus or setting bEzPstair_OK, so edits are not
    ''' stored.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Me.DialogResult = DialogResult.OK

        Me.Close()

    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' For example, step height 17.5 with 11 steps gives 17.5 × 10 = 175.
        TextBox2.Text = (Val(TextBox5.Text) * (Val(ComboBox1.Text) - 1)).ToString   '高
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        TextBox2.Text = (Val(TextBox5.Text) * (Val(ComboBox1.Text) - 1)).ToString   '高
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        ' Inverse of the length formula. A count of 1 makes the divisor 0; because Val returns
        ' Double, this yields a non-finite string rather than an exception.
        TextBox5.Text = (Val(TextBox2.Text) / (Val(ComboBox1.Text) - 1)).ToString '階高
    End Sub


    ''' <summary>
    ''' Same pair of formulas for the second flight, whose total also feeds the outer width in
    ''' ReadCurStatus.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        TextBox3.Text = (Val(TextBox6.Text) * (Val(ComboBox2.Text) - 1)).ToString   '高
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        TextBox3.Text = (Val(TextBox6.Text) * (Val(ComboBox2.Text) - 1)).ToString   '高
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        TextBox6.Text = (Val(TextBox3.Text) / (Val(ComboBox2.Text) - 1)).ToString
    End Sub

    ''' <summary>
    ''' The accept path: type 4 is this dialog's own, and SwitchMode False tells the caller not to
    ''' reopen anything.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ReadCurStatus() '離開前更新所有參數
        iEzPstair_Ptype = 4
        bEzPstair_SwitchMode = False
        bEzPstair_OK = True
        iEzPstair_3P = i3P
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Matches the dialog's own state, as after Load, so nothing is switched.
        If CheckBox1.Checked = (i3P = 1) Then Exit Sub
        iEzPstair_Ptype = 4
        ' Requests the opposite 3P mode, 0 becoming 1 and 1 becoming 0.
        iEzPstair_3P = 1 - i3P
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Val turns empty or non-numeric text into 0, so blank fields are stored as zero.
    ''' </summary>
    Private Sub ReadCurStatus()
        gEzPstair_Strwid = Val(TextBox1.Text) * 2 + Val(TextBox3.Text)
        gEzPstair_StrDep = Val(TextBox2.Text)
        gEzPstair_Strwid2 = Val(TextBox3.Text)
        gEzPstair_StrDep2 = Val(TextBox4.Text)
        gEzPstair_StepDep = Val(TextBox5.Text)
        iEzPstair_StepNo = Val(ComboBox1.Text)
        iEzPstair_StepNo2 = Val(ComboBox2.Text)

        bEzPstair_HrOnOff = CheckBox2.Checked   '扶手
        bEzPstair_SlideOnOff = CheckBox3.Checked '止滑

        ' Lets the reopened dialog know whether the stagger is wanted.
        bEzPstair_IsSFT = CheckBox4.Checked
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        ' Closes only when the tick differs from this dialog's own stagger state.
        If CheckBox4.Checked <> bSFT Then
            iEzPstair_Ptype = 4
            iEzPstair_3P = i3P
            bEzPstair_SwitchMode = True
            Call ReadCurStatus()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

End Class
