''' <summary>
''' One test a job, through the entry sub the start class calls behind the licence check.
''' </summary>
Public Class JobTests
    <Fact>
    Public Sub LandCoordinates_DrawsLabelledPointsAndClosedOutlines()
        ' USERI2 and TEXTSIZE keep the host's defaults, 0 (drawn as 1, x100) and 2.5.
        Dim doc = NewDrawing()
        ' Each row is parcel, point name, x and y; the row named x is expected to give no label.
        Answer("EzLandCoordtrans",
               Sub(f)
                   ' Rows end in LF alone, as a typed Enter gives under Mono.
                   Ctl(Of TextBox)(f, "TextBox1").Text = "1 1 0 0" & vbLf & "1 2 10 0" & vbLf & "1 3 10 10" & vbLf &
                       "2 1 20 0" & vbLf & "2 2 30 0" & vbLf & "2 x 5 5" & vbLf & "2 3 30 10"
                   Click(f, "Button1")
               End Sub,
               Sub(f) f.Close())
        EzLandCoordtrans_Main()

        Dim lines = doc.ModelSpace.Items.Where(Function(e) e.ObjectName = "AcDbLine").
            Select(Function(e) e.StartPoint(0) & "," & e.StartPoint(1) & ">" & e.EndPoint(0) & "," & e.EndPoint(1)).ToList
        ' Each parcel's points are joined in order and the last back to the first, all scaled by
        ' 100.
        Assert.Equal({"0,0>1000,0", "1000,0>1000,1000", "1000,1000>0,0", "2000,0>3000,0", "3000,0>3000,1000", "3000,1000>2000,0"}, lines.OrderBy(Function(s) s))
        Dim texts = doc.ModelSpace.Items.Where(Function(e) e.ObjectName = "AcDbText").ToList
        ' A parcel's number sits at the mean of its points: (0+1000+1000)/3 by (0+0+1000)/3.
        Dim parcel1 = texts.Single(Function(e) e.TextString = "1" AndAlso Math.Abs(e.StartPoint(0) - 2000 / 3) < 0.001)
        Assert.Equal(1000 / 3, parcel1.StartPoint(1), 3)
        ' A point's label goes 2 * 1.5 * text height below it: 1000 - 7.5 = 992.5.
        Assert.Contains(texts, Function(e) e.TextString = "(30,10)" AndAlso e.StartPoint(1) = 1000 - 2 * 1.5 * 2.5)
        Assert.DoesNotContain(texts, Function(e) e.TextString.Contains("5,5"))
    End Sub

    <Fact>
    Public Sub LoadSettings_ReadsShippedIniFromSupportPath()
        ' The first ACAD entry does not exist, so the ini must come from the next one.
        Environment.SetEnvironmentVariable("ACAD", "/nonexistent;" & Path.Combine(RepoRoot, "support"))
        EzIni_Start()
        Assert.Equal("./support/userlib", sgEzUserLibPath)
        Assert.Equal("./support/database", sgEzDataBasePath)
        Assert.Equal("./", sEzApr)
        Assert.Equal(40, igEzUserLibTotCatNum)
        Assert.True(bgEzUserLibInsLayCtr)
        Assert.Equal("0", sgEzUserLibInsLayer_Default(1))
    End Sub

    <Fact>
    Public Sub LicenceCheck_RefusesWithoutKeyFile()
        sgEzCadAuth_AppPath = RepoRoot
        ' The refusal message box is closed as soon as it shows.
        Answer("MessageBoxForm", Sub(f) f.Close())
        Assert.False(Ez_AuthMain())
        Assert.False(bgEzAuthIsPass)
    End Sub
End Class
