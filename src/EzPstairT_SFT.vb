Public Class EzPstairT_SFT
    ' What this dialog stands for. EzPstairT, EzPstairT_3P and EzPstairT_3P_SFT inherit it and set
    ' these in their constructors: the title, the 3P value it sets (1 opens with 3P定位 ticked) and
    ' whether it opens with 錯階 ticked.
    Protected sTitle As String = "EzPstair : 三折通梯 (錯階)"
    Protected i3P As Integer = 0
    Protected bSFT As Boolean = True
    Private Sub EzPstairT_SFT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = sTitle

        '依據梯型設定樓梯級數下拉視窗

        RadioButton4.Checked = True

        '級數下拉選單內容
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

        ComboBox1.Text = EzPstair_Sub.iEzPstair_StepNo.ToString
        ComboBox2.Items.Clear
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

        ComboBox2.Text = EzPstair_Sub.iEzPstair_StepNo2.ToString

        ' TextBox1 shows half of the width left over beside Strwid2. For example, (300 − 120) / 2
        ' = 90, and ReadCurStatus rebuilds 90 * 2 + 120 = 300.
        TextBox1.Text = (EzPstair_Sub.gEzPstair_Strwid - EzPstair_Sub.gEzPstair_Strwid2) / 2
        ' The tread depths are set before the flight depths, so the stored gEzPstair_StrDep and
        ' gEzPstair_Strwid2 win and the TextChanged handlers recompute the tread depths from them.
        TextBox5.Text = EzPstair_Sub.gEzPstair_StepDep
        TextBox6.Text = EzPstair_Sub.gEzPstair_StepDep2
        TextBox2.Text = EzPstair_Sub.gEzPstair_StrDep
        TextBox3.Text = EzPstair_Sub.gEzPstair_Strwid2
        TextBox4.Text = EzPstair_Sub.gEzPstair_StrDep2
        CheckBox2.Checked = EzPstair_Sub.bEzPstair_HrOnOff
        CheckBox3.Checked = EzPstair_Sub.bEzPstair_SlideOnOff
        CheckBox1.Checked = (i3P = 1)
        CheckBox4.Checked = EzPstair_Sub.bEzPstair_IsSFT
    End Sub
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        ' Inputs are saved before closing so the dialog for the new stair type opens with them.
        ' SwitchMode tells the caller to reopen rather than draw. The new type keeps this dialog's
        ' 3P value and, through ReadCurStatus, its 錯階 box.
        EzPstair_Sub.iEzPstair_Ptype = 2
        EzPstair_Sub.iEzPstair_3P = i3P
        EzPstair_Sub.bEzPstair_SwitchMode = True
        ReadCurStatus()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        EzPstair_Sub.iEzPstair_Ptype = 1
        EzPstair_Sub.iEzPstair_3P = i3P
        EzPstair_Sub.bEzPstair_SwitchMode = True
        ReadCurStatus()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        EzPstair_Sub.iEzPstair_Ptype = 5
        EzPstair_Sub.iEzPstair_3P = i3P
        EzPstair_Sub.bEzPstair_SwitchMode = True
        ReadCurStatus()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' This stays empty so that checking this button in Load does not close the dialog the way the
    ''' other type buttons do.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged

    End Sub

    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        EzPstair_Sub.iEzPstair_Ptype = 4
        EzPstair_Sub.iEzPstair_3P = i3P
        EzPstair_Sub.bEzPstair_SwitchMode = True
        ReadCurStatus()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' This returns OK like every other exit, so the caller must tell confirm from cancel by
    ''' bEzPstair_OK.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Flight depth is the tread depth times one less than the step count. For example, 28 *
        ' (12 − 1) = 308.
        TextBox2.Text = (Val(TextBox5.Text) * (Val(ComboBox1.Text) - 1)).ToString
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        TextBox2.Text = (Val(TextBox5.Text) * (Val(ComboBox1.Text) - 1)).ToString
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        ' This is the inverse of the rule above. Setting a text to the value it already has raises
        ' no TextChanged, which stops the two handlers feeding each other.
        TextBox5.Text = (Val(TextBox2.Text) / (Val(ComboBox1.Text) - 1)).ToString
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        TextBox3.Text = (Val(TextBox6.Text) * (Val(ComboBox2.Text) - 1)).ToString
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        TextBox3.Text = (Val(TextBox6.Text) * (Val(ComboBox2.Text) - 1)).ToString
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        ' TextBox3 is also read back as gEzPstair_Strwid2, so editing the second tread depth
        ' changes that width.
        TextBox6.Text = (Val(TextBox3.Text) / (Val(ComboBox2.Text) - 1)).ToString
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ReadCurStatus()
        EzPstair_Sub.iEzPstair_Ptype = 3
        EzPstair_Sub.bEzPstair_SwitchMode = False
        ' Only this handler sets bEzPstair_OK.
        EzPstair_Sub.bEzPstair_OK = True
        EzPstair_Sub.iEzPstair_3P = i3P
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Load sets this box to the dialog's own 3P state, which switches nothing. A user toggle
        ' reopens type 3 with the other 3P value.
        If CheckBox1.Checked = (i3P = 1) Then Exit Sub
        EzPstair_Sub.iEzPstair_Ptype = 3
        EzPstair_Sub.iEzPstair_3P = 1 - i3P
        EzPstair_Sub.bEzPstair_SwitchMode = True
        ReadCurStatus()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub ReadCurStatus()
        EzPstair_Sub.gEzPstair_Strwid = Val(TextBox1.Text) * 2 + Val(TextBox3.Text)
        EzPstair_Sub.gEzPstair_StrDep = Val(TextBox2.Text)
        EzPstair_Sub.gEzPstair_Strwid2 = Val(TextBox3.Text)
        EzPstair_Sub.gEzPstair_StrDep2 = Val(TextBox4.Text)
        EzPstair_Sub.gEzPstair_StepDep = Val(TextBox5.Text)
        EzPstair_Sub.iEzPstair_StepNo = Val(ComboBox1.Text)
        EzPstair_Sub.iEzPstair_StepNo2 = Val(ComboBox2.Text)
        EzPstair_Sub.bEzPstair_HrOnOff = CheckBox2.Checked
        EzPstair_Sub.bEzPstair_SlideOnOff = CheckBox3.Checked
        EzPstair_Sub.bEzPstair_IsSFT = CheckBox4.Checked
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged

        ' Setting the box to the dialog's own state (as Load does) only changes the saved flag. The
        ' other state reopens type 3 with or without split levels.
        If CheckBox4.Checked <> bSFT Then
            EzPstair_Sub.iEzPstair_Ptype = 3
            EzPstair_Sub.iEzPstair_3P = i3P
            EzPstair_Sub.bEzPstair_SwitchMode = True
            ReadCurStatus()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
