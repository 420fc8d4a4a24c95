Public Class EzPstairL_SFT
    Private Sub EzPstairL_SFT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "EzPstair : L型梯"
        '置入參數
        RadioButton3.Checked = True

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

        TextBox1.Text = gEzPstair_Strwid
        TextBox2.Text = gEzPstair_StrDep
        TextBox3.Text = gEzPstair_Strwid2
        TextBox4.Text = gEzPstair_StrDep2
        ' TextBox5 and TextBox6 are set after TextBox3 and TextBox2, so their TextChanged handlers
        ' recompute those lengths from step depth times the step count minus one; when the loaded
        ' values disagree, the step depth wins.
        TextBox5.Text = gEzPstair_StepDep
        TextBox6.Text = gEzPstair_StepDep2
        CheckBox2.Checked = bEzPstair_HrOnOff
        CheckBox3.Checked = bEzPstair_SlideOnOff
        ' Any change to this box closes the dialog in 3-point mode, so Load only sets it to False.
        CheckBox1.Checked = False
        CheckBox4.Checked = bEzPstair_IsSFT

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        iEzPstair_Ptype = 2
        iEzPstair_3P = 0
        bEzPstair_SwitchMode = True
        ' Stores the fields so the next stair type starts from them.
        Call ReadCurStatus()
        DialogResult = 1 'OK
        Close()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        iEzPstair_Ptype = 1
        iEzPstair_3P = 0
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        DialogResult = 1 'OK
        Close()
    End Sub

    ''' <summary>
    ''' Left empty so that checking this button in Load does not close the dialog.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        iEzPstair_Ptype = 3
        iEzPstair_3P = 0
        bEzPstair_SwitchMode = True
        Call ReadCurStatus()
        DialogResult = 1 'OK
        Close()
    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        iEzPstair_Ptype = 4
        iEzPstair_3P = 0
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
        ' Ptype 5 with SwitchMode 0 and bEzPstair_OK set marks confirmation in this dialog; every
        ' other closing handler sets SwitchMode instead.
        iEzPstair_Ptype = 5
        bEzPstair_SwitchMode = 0
        bEzPstair_OK = True
        iEzPstair_3P = 0
        DialogResult = 1 'OK
        Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        iEzPstair_Ptype = 5
        iEzPstair_3P = 1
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
        iEzPstair_StepNo = Val(ComboBox1.Text)
        iEzPstair_StepNo2 = Val(ComboBox2.Text)
        bEzPstair_HrOnOff = CheckBox2.Checked
        bEzPstair_SlideOnOff = CheckBox3.Checked
        bEzPstair_IsSFT = CheckBox4.Checked
    End Sub

    ''' <summary>
    ''' Only unchecking closes the dialog; checking it leaves the dialog open.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        If Not CheckBox4.Checked Then
            iEzPstair_Ptype = 5
            iEzPstair_3P = 0
            bEzPstair_SwitchMode = 1
            Call ReadCurStatus()
            DialogResult = 1 'OK
            Close()
        End If
    End Sub
End Class
