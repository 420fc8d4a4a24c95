''' <summary>
''' The stair settings job: EzPstair_Main reads USERS5, shows the dialog of the stored type, 3P and
''' split-level state, follows the switches between dialogs and writes the 16 fields back.
''' </summary>
Public Class StairTests
    <Fact>
    Public Sub StairSettings_ThreeFlightDialogWritesNewStepCount()
        Dim side As String = Nothing
        Dim run = RunStair(" 300, 308, 120, 60, 28, 5, 5, 8, 10, 12, 6, 3, 0,1,0,0",
                           Sub(f)
                               side = Ctl(Of TextBox)(f, "TextBox1").Text
                               Ctl(Of ComboBox)(f, "ComboBox1").Text = "14"
                               Click(f, "Button1")
                           End Sub)
        Assert.Equal({"EzPstairT"}, run.Dialogs)
        ' The three-flight dialog shows the side flights' width: (300 - 120) / 2.
        Assert.Equal("90", side)
        ' 14 steps of 28 make the flight 28 * 13 = 364 deep.
        Assert.Equal(" 300, 364, 120, 60, 28, 5, 5, 8, 10, 14, 6, 3, 0,1,0,0", run.Users5)
    End Sub

    <Fact>
    Public Sub TypeSwitch_StraightToLStairKeepsWidth()
        Dim secondFlight As New List(Of Boolean)
        Dim width As String = Nothing
        Dim run = RunStair(" 210, 210, 60, 60, 30, 5, 5, 8, 10, 8, 8, 1, 0,0,0,0",
                           Sub(f)
                               secondFlight.Add(Ctl(Of ComboBox)(f, "ComboBox2").Visible)
                               Ctl(Of TextBox)(f, "TextBox1").Text = "150"
                               Ctl(Of RadioButton)(f, "RadioButton3").Checked = True
                           End Sub,
                           Sub(f)
                               secondFlight.Add(Ctl(Of ComboBox)(f, "ComboBox2").Visible)
                               width = Ctl(Of TextBox)(f, "TextBox1").Text
                               Click(f, "Button1")
                           End Sub)
        Assert.Equal({"EzPstair", "EzPstairL"}, run.Dialogs)
        Assert.Equal({False, True}, secondFlight)
        Assert.Equal("150", width)
        Dim fields = run.Users5.Split(","c)
        Assert.Equal(16, fields.Length)
        Assert.Equal(" 150", fields(0))
        Assert.Equal(" 5", fields(11))
    End Sub

    ''' <summary>
    ''' Each switch of type (keeping 3P and split level), of 3P定位 and of 錯階 opens the matching
    ''' dialog, through all 20; the last one's 確定 writes its type and 3P value.
    ''' </summary>
    <Fact>
    Public Sub Switches_OpenTheMatchingDialog()
        Dim Toggle = Function(box As String) New Action(Of Form)(Sub(f) Ctl(Of CheckBox)(f, box).Checked = Not Ctl(Of CheckBox)(f, box).Checked)
        Dim Pick = Function(button As String) New Action(Of Form)(Sub(f) Ctl(Of RadioButton)(f, button).Checked = True)
        Dim run = RunStair(" 210, 210, 60, 60, 30, 5, 5, 8, 10, 8, 8, 1, 0,0,0,0",
                           Toggle("CheckBox4"), Toggle("CheckBox1"), Toggle("CheckBox4"), Pick("RadioButton2"),
                           Toggle("CheckBox4"), Toggle("CheckBox1"), Toggle("CheckBox4"), Pick("RadioButton4"),
                           Toggle("CheckBox4"), Toggle("CheckBox1"), Toggle("CheckBox4"), Pick("RadioButton5"),
                           Toggle("CheckBox4"), Toggle("CheckBox1"), Toggle("CheckBox4"), Pick("RadioButton3"),
                           Toggle("CheckBox4"), Toggle("CheckBox1"), Toggle("CheckBox4"), Sub(f) Click(f, "Button1"))
        Assert.Equal({"EzPstair", "EzPstair_SFT", "EzPstair_3P_SFT", "EzPstair_3P",
                      "EzPstair23P", "EzPstair2_3P_SFT", "EzPstair2_SFT", "EzPstair2",
                      "EzPstairT", "EzPstairT_SFT", "EzPstairT_3P_SFT", "EzPstairT_3P",
                      "EzPstairS_3P", "EzPstairS_3P_SFT", "EzPstairS_SFT", "EzPstairS",
                      "EzPstairL", "EzPstairL_SFT", "EzPstairL_3P_SFT", "EzPstairL_3P"}, run.Dialogs)
        Assert.EndsWith(", 5, 1,0,0,0", run.Users5)
    End Sub

    ''' <summary>
    ''' 取消 writes the fields back with type 0, which the next run opens as the straight stair.
    ''' </summary>
    <Fact>
    Public Sub Cancel_WritesTypeZeroAndTheNextRunOpensTheStraightStair()
        Dim run = RunStair(" 300, 308, 120, 60, 28, 5, 5, 8, 10, 12, 6, 4, 1,1,1,1", Sub(f) Click(f, "Button2"))
        Assert.Equal({"EzPstairS_3P_SFT"}, run.Dialogs)
        Assert.Equal(" 300, 308, 120, 60, 28, 5, 5, 8, 10, 12, 6,0, 1,1,1,1", run.Users5)

        run = RunStair(run.Users5, Sub(f) Click(f, "Button1"))
        Assert.Equal({"EzPstair_3P_SFT"}, run.Dialogs)
        Assert.EndsWith(", 6, 1, 1,1,1,1", run.Users5)
    End Sub

    ''' <summary>
    ''' Confirmed lengths open unchanged: as stored, not rebuilt from the step depths.
    ''' </summary>
    <Fact>
    Public Sub ConfirmedLengths_OpenUnchangedNextRun()
        ' 100 over 4 - 1 steps is no whole step depth.
        Dim run = RunStair(" 300, 308, 100, 60, 28, 5, 5, 8, 10, 12, 4, 3, 0,1,0,0", Sub(f) Click(f, "Button1"))
        Assert.Equal(" 300, 308, 100, 60, 28, 5, 5, 8, 10, 12, 4, 3, 0,1,0,0", run.Users5)

        run = RunStair(" 210, 210, 60, 60, 30, 5, 5, 8, 10, 8, 8, 5, 0,0,0,0",
                       Sub(f)
                           Ctl(Of TextBox)(f, "TextBox3").Text = "280"
                           Ctl(Of TextBox)(f, "TextBox2").Text = "300"
                           Click(f, "Button1")
                       End Sub)
        Assert.Equal(" 210, 300, 280, 60, 40, 5, 5, 8, 10, 8, 8, 5, 0,0,0,0", run.Users5)
        Dim lengths As String() = Nothing
        RunStair(run.Users5, Sub(f)
                                 lengths = {Ctl(Of TextBox)(f, "TextBox3").Text, Ctl(Of TextBox)(f, "TextBox2").Text}
                                 Click(f, "Button2")
                             End Sub)
        Assert.Equal({"280", "300"}, lengths)
    End Sub

    ''' <summary>
    ''' Missing fields keep the defaults; a field that is no number (here the calculator's text,
    ''' which EZCAL leaves in USERS5) reads as its leading number. 3P and the three flags have no
    ''' default and keep the last values.
    ''' </summary>
    <Fact>
    Public Sub EmptyOrForeignUsers5_KeepsDefaults()
        iEzPstair_3P = 0 : bEzPstair_HrOnOff = False : bEzPstair_SlideOnOff = False : bEzPstair_IsSFT = False
        Dim width As String = Nothing
        Dim run = RunStair("", Sub(f)
                                   width = Ctl(Of TextBox)(f, "TextBox1").Text
                                   Click(f, "Button2")
                               End Sub)
        Assert.Equal({"EzPstair"}, run.Dialogs)
        Assert.Equal("210", width)
        Assert.Equal(" 210, 210, 60, 60, 30, 5, 5, 8, 10, 8, 8,0, 0,0,0,0", run.Users5)

        run = RunStair("12*3=36", Sub(f) Click(f, "Button2"))
        Assert.Equal({"EzPstair"}, run.Dialogs)
        Assert.Equal(" 12, 210, 60, 60, 30, 5, 5, 8, 10, 8, 8,0, 0,0,0,0", run.Users5)
    End Sub

    ''' <summary>
    ''' Runs the job on a new drawing with this USERS5, answering each stair dialog that opens with
    ''' the next action, or with 取消 once they run out. Gives the dialogs' class names and USERS5.
    ''' </summary>
    Private Function RunStair(users5 As String, ParamArray actions As Action(Of Form)()) As (Dialogs As List(Of String), Users5 As String)
        Dim doc = NewDrawing()
        doc.SetVariable("users5", users5)
        Dim queue As New Queue(Of Action(Of Form))(actions)
        Dim dialogs As New List(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType.Name.StartsWith("EzPstair") AndAlso x.Visible AndAlso Not dialogs.Contains(x))
                               If f Is Nothing Then Return
                               dialogs.Add(f)
                               If queue.Count = 0 Then Click(f, "Button2") Else queue.Dequeue()(f)
                           End Sub
        t.Start()
        Try
            EzPstair_Main()
        Finally
            t.Stop()
        End Try
        Return (dialogs.Select(Function(f) f.GetType.Name).ToList, CStr(doc.GetVariable("users5")))
    End Function
End Class
