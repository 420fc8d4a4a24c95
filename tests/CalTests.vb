''' <summary>
''' The calculator: the job through EzCal_Main with its dialog answered, and the rules it rests on.
''' </summary>
Public Class CalTests
    ''' <summary>Ticks exactly these option boxes (1 to 8), as the flags outlive a dialog.</summary>
    Private Shared Sub Options(f As Form, ParamArray ticked As Integer())
        ' Every box is set, not only the listed ones, so Options(f) with no numbers clears all
        ' eight.
        For i = 1 To 8
            Ctl(Of CheckBox)(f, "CheckBox" & i).Checked = ticked.Contains(i)
        Next
    End Sub

    <Fact>
    Public Sub Calculator_PicksTextsWithPlusThenWritesExpressionAndResult()
        Dim doc = NewDrawing("1 2", "5,5")
        doc.ModelSpace.AddText("12", New Double() {0, 0, 0}, 2.5)
        doc.ModelSpace.AddText("30", New Double() {0, 5, 0}, 2.5)
        Dim expr = "", result = ""
        ' EzCal opens twice: the first copy, with only box 1 ticked, leaves through Button2 to
        ' pick the two texts; the reopened copy holds their values joined by '+' and is read
        ' before Button3 writes to the drawing.
        Answer("EzCal",
               Sub(f)
                   Options(f, 1)
                   Click(f, "Button2")
               End Sub,
               Sub(f)
                   expr = Ctl(Of TextBox)(f, "TextBox1").Text
                   result = Ctl(Of TextBox)(f, "TextBox2").Text
                   Click(f, "Button3")
               End Sub)
        EzCal_Main()

        Assert.Equal("+12+30", expr)
        ' The result is shown with two decimals: 12 + 30 gives 42.00.
        Assert.Equal("42.00", result)
        ' USERS5 keeps the expression, '=' and the result as one string, and LASTPOINT is the
        ' second answer, 5,5.
        Assert.Equal("+12+30=42.00", doc.GetVariable("USERS5"))
        Assert.Equal({5.0, 5.0, 0.0}, doc.GetVariable("LASTPOINT"))
        Assert.Equal({"(ezcal_dllnewtext) "}, doc.Commands)
    End Sub

    ''' <summary>
    ''' A dimension's override is read as its leading number, and a dimension without one gets the
    ''' typed line as its override, as its measurement can't be written.
    ''' </summary>
    <Fact>
    Public Sub UpdateText_WritesEachTypedLineToItsPickedText()
        Dim doc = NewDrawing("1 2 3 4")
        Dim t1 = doc.ModelSpace.AddText("12", New Double() {0, 0, 0}, 2.5)
        Dim t2 = doc.ModelSpace.AddText("30", New Double() {0, 5, 0}, 2.5)
        ' The override "5 m" is shown as 5.0, its leading number with one decimal, while d4 with
        ' no override shows its measurement, 40.
        Dim d3 = doc.ModelSpace.Add(New AcadEntity With {.ObjectName = "AcDbRotatedDimension", .EndPoint = {40, 0, 0}, .TextOverride = "5 m"})
        Dim d4 = doc.ModelSpace.Add(New AcadEntity With {.ObjectName = "AcDbRotatedDimension", .EndPoint = {40, 0, 0}})
        Dim picked = ""
        Answer("EzCal",
               Sub(f)
                   Options(f, 3)
                   Click(f, "Button2")
               End Sub,
               Sub(f)
                   picked = Ctl(Of TextBox)(f, "TextBox1").Text
                   ' Lines end in LF alone, as a typed Enter gives under Mono.
                   Ctl(Of TextBox)(f, "TextBox1").Text = "15" & vbLf & "35" & vbLf & "6" & vbLf & "45"
                   ' Button4 writes the typed lines, in order, to the texts and dimensions picked;
                   ' the dialog then reopens and the third action closes it.
                   Click(f, "Button4")
               End Sub,
               Sub(f) f.Close())
        EzCal_Main()

        ' Each picked value ends in CRLF, so joining with a trailing empty item gives the last
        ' line break too.
        Assert.Equal(Join({"12", "30", "5.0", "40", ""}, vbCrLf), picked)
        Assert.Equal({"15", "35", "6", "45"}, {t1.TextString, t2.TextString, d3.TextOverride, d4.TextOverride})
    End Sub

    ''' <summary>
    ''' Products go before sums (+2-3*4 = 2-12 = -10) and 8/2X3 runs left to right, 4 then 12.
    ''' "1,200 x 3" drops the thousands comma and reads x as times. A sign straight after an
    ''' operator, a bracket with no operator before it, an unclosed bracket or a second decimal
    ''' point each give ERROR.
    ''' </summary>
    <Theory>
    <InlineData("12" & vbCrLf & "+30" & vbCrLf, "42.00")>
    <InlineData("+2-3*4", "-10.00")>
    <InlineData("1,200 x 3", "3600.00")>
    <InlineData("8/2X3", "12.00")>
    <InlineData("2*(3+(4-1))", "12.00")>
    <InlineData("-(2+3)", "-5.00")>
    <InlineData("2*-3", "ERROR")>
    <InlineData("(1+2", "ERROR")>
    <InlineData("2(3)", "ERROR")>
    <InlineData("1.2.3", "ERROR")>
    Public Sub StrVal_SumsProductsBracketsAndMalformed(expression As String, expected As String)
        ' EzCal_StrVal is called here without EzCal_Main, so Thisdrawing is set by hand.
        Thisdrawing = NewDrawing()
        Assert.Equal(expected, EzCal_StrVal(expression))
    End Sub

    <Fact>
    Public Sub Pick_GetRightGetLeftAndNumbersOnlyFilterText()
        Dim doc = NewDrawing("1", "1", "1", "1")
        doc.ModelSpace.AddText("A=1,250.5%", New Double() {0, 0, 0}, 2.5)
        Dim seen As New List(Of String)
        Dim pick = Function(ticked As Integer()) New Action(Of Form)(
            Sub(f)
                seen.Add(Ctl(Of TextBox)(f, "TextBox1").Text)
                Ctl(Of TextBox)(f, "TextBox1").Text = ""
                Options(f, ticked)
                Click(f, "Button2")
            End Sub)
        ' Each entry records what the previous pick wrote, hence the empty first entry. Box 6
        ' keeps the number right of '=' (1,250.5% becomes 1250.5), box 7 keeps 'A' left of it, box
        ' 8 keeps the number alone, and with 6 and 7 both ticked the right side wins.
        Answer("EzCal", pick({6}), pick({7}), pick({8}), pick({6, 7}),
               Sub(f)
                   seen.Add(Ctl(Of TextBox)(f, "TextBox1").Text)
                   f.Close()
               End Sub)
        EzCal_Main()

        Assert.Equal({"", "1250.5", "A", "1250.5", "1250.5"}, seen)
    End Sub

    <Fact>
    Public Sub RectangleArea_AddsBaseTimesHeightToExpression()
        Dim doc = NewDrawing("1", "2")
        doc.ModelSpace.Add(New AcadEntity With {.ObjectName = "AcDbRotatedDimension", .EndPoint = {2500, 0, 0}})
        doc.ModelSpace.Add(New AcadEntity With {.ObjectName = "AcDbAlignedDimension", .EndPoint = {400, 0, 0}, .TextOverride = "300 cm"})
        Dim expr = "", result = ""
        Answer("EzCal",
               Sub(f)
                   ' The typed 10 stays and the area is appended after '+'.
                   Ctl(Of TextBox)(f, "TextBox1").Text = "10"
                   Click(f, "Button5")
               End Sub,
               Sub(f)
                   expr = Ctl(Of TextBox)(f, "TextBox1").Text
                   result = Ctl(Of TextBox)(f, "TextBox2").Text
                   f.Close()
               End Sub)
        EzCal_Main()

        ' The measured 2500 and the override's leading 300 each appear divided by 100 with one
        ' decimal, so the result is 10 + 25 * 3 = 85.
        Assert.Equal("10+25.0*3.0", expr)
        Assert.Equal("85.00", result)
    End Sub

    <Fact>
    Public Sub ZeroDivisor_LeavesResultEmptyAndWritesExpressionAlone()
        Dim doc = NewDrawing("5,5")
        Dim result = "?"
        Answer("EzCal",
               Sub(f)
                   Ctl(Of TextBox)(f, "TextBox1").Text = "1/0"
                   ' The result is read before Button3: for 1/0 the box stays empty.
                   result = Ctl(Of TextBox)(f, "TextBox2").Text
                   Click(f, "Button3")
               End Sub)
        EzCal_Main()

        Assert.Equal("", result)
        ' With no result, USERS5 gets the expression without '='.
        Assert.Equal("1/0", doc.GetVariable("USERS5"))
    End Sub
End Class
