Public Class EzCal

    ''' <summary>
    ''' Shows the expression with what the last pick or area brought back appended, and the option
    ''' flags. Setting the text recomputes the result; bEzCal_ReCal asks for it once more and is
    ''' cleared.
    ''' </summary>
    Private Sub EzCal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = sEzCal_TextCont & sEzCal_SelectTextCont
        sEzCal_SelectTextCont = ""
        CheckBox1.Checked = bEzCal_PreWithAdd
        CheckBox2.Checked = bEzCal_FoLWithEqu
        CheckBox3.Checked = bEzCal_FoLWithLF
        CheckBox4.Checked = bEzCal_AddM2
        CheckBox5.Checked = bEzCal_AddP
        CheckBox6.Checked = bEzCal_GetRight
        CheckBox7.Checked = bEzCal_GetLeft
        CheckBox8.Checked = bEzCal_CalNumOnly
        If bEzCal_ReCal = True Then
            bEzCal_ReCal = False
            Call EzCal_Calc()
        End If
    End Sub

    ''' <summary>
    ''' The result is what EzCal_StrVal gives, its "ERROR" included. A zero divisor makes it throw,
    ''' as typing "1/0.5" passes through "1/0": the result then stays empty, and EzCal_WriteText
    ''' writes the expression alone.
    ''' </summary>
    Private Sub EzCal_Calc() Handles TextBox1.TextChanged, Button1.Click
        On Error Resume Next
        sEzCal_CalText = ""
        sEzCal_CalText = EzCal_StrVal(TextBox1.Text)
        TextBox2.Text = sEzCal_CalText
    End Sub

    ''' <summary>
    ''' Button2 to Button7 give the action codes 1 to 6 (選取數字, 寫入圖面, 更新文字, 矩形面積,
    ''' 三角形面積, 梯形面積). The expression, its lines joined by CR LF as EzCal_UpDateText splits
    ''' them, and the code are stored for EzCal_Main, which acts on an OK result.
    ''' </summary>
    Private Sub EzCal_Action(sender As Object, e As EventArgs) Handles Button2.Click, Button3.Click, Button4.Click, _
                                                                    Button5.Click, Button6.Click, Button7.Click
        sEzCal_TextCont = Join(TextBox1.Lines, vbCrLf)
        iEzCal_RtNum = Array.IndexOf({Button2, Button3, Button4, Button5, Button6, Button7}, sender) + 1
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The options are kept however the dialog closes, Cancel (Button8) included.
    ''' </summary>
    Private Sub EzCal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        bEzCal_PreWithAdd = CheckBox1.Checked
        bEzCal_FoLWithEqu = CheckBox2.Checked
        bEzCal_FoLWithLF = CheckBox3.Checked
        bEzCal_AddM2 = CheckBox4.Checked
        bEzCal_AddP = CheckBox5.Checked
        bEzCal_GetRight = CheckBox6.Checked
        bEzCal_GetLeft = CheckBox7.Checked
        bEzCal_CalNumOnly = CheckBox8.Checked
    End Sub
End Class
