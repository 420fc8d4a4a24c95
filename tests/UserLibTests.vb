''' <summary>
''' The user block library through EzUserLib_Main, on a copy of the shipped library.
''' </summary>
Public Class UserLibTests
    ''' <summary>
    ''' The same temp folder serves every test and is rebuilt by the constructor, which xUnit runs
    ''' again for each test.
    ''' </summary>
    Private ReadOnly libDir As String = Path.Combine(Path.GetTempPath(), "ezuserlib-test")

    ''' <summary>A copy of the shipped library and category names, used as the settings' paths.</summary>
    Public Sub New()
        ' Files written by an earlier test are removed first.
        If Directory.Exists(libDir) Then Directory.Delete(libDir, True)
        Directory.CreateDirectory(Path.Combine(libDir, "usrlib01"))
        For Each f In Directory.GetFiles(Path.Combine(RepoRoot, "support", "userlib", "usrlib01"))
            File.Copy(f, Path.Combine(libDir, "usrlib01", Path.GetFileName(f)))
        Next
        File.Copy(Path.Combine(RepoRoot, "support", "database", "ezuserlibcat.txt"), Path.Combine(libDir, "ezuserlibcat.txt"))
        ' Both settings point to the copy, so batches, blocks and renames leave the shipped
        ' library untouched.
        sgEzUserLibPath = libDir
        sgEzDataBasePath = libDir
    End Sub

    Private Function Box(f As Form, n As Integer) As PictureBox
        Return Ctl(Of PictureBox)(f, "PictureBox" & n)
    End Function

    ''' <summary>Clicks (OnClick) or double-clicks (OnDoubleClick) preview box n, as the mouse does.</summary>
    Private Sub Mouse(f As Form, n As Integer, handler As String)
        ' PictureBox has no PerformClick, so the protected OnClick or OnDoubleClick is invoked
        ' through reflection.
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Box(f, n), {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub BatchThenInsert_MakesPreviewsAndPlacesScaledBlocksOnLayer()
        ' There are two insertion points, and the empty line ends the repeated insert.
        Dim doc = NewDrawing("10,10", "20,5", "")
        doc.Layers.Add(New AcadLayer With {.Name = "FURN"})
        bgEzUserLibInsLayCtr = True
        sgEzUserLibInsLayer_Default(1) = "FURN"
        Dim shown As New List(Of Boolean)
        ' Button47 makes a .wmf preview beside each .dwg. The reopened dialog shows boxes 1 and 2
        ' filled and 3 empty, and double-clicking box 2 inserts ezu01-2 at scale 2.
        Answer("EzUserLib",
               Sub(f) Click(f, "Button47"),
               Sub(f)
                   shown.AddRange({Box(f, 1).Image IsNot Nothing, Box(f, 2).Image IsNot Nothing, Box(f, 3).Image IsNot Nothing})
                   Ctl(Of TextBox)(f, "TextBox2").Text = "2"
                   Mouse(f, 2, "OnDoubleClick")
               End Sub,
               Sub(f) f.Close())
        EzUserLib_Main()

        For Each name In {"ezu01-1.dwg", "ezu01-1.wmf", "ezu01-2.dwg", "ezu01-2.wmf"}
            Assert.True(File.Exists(Path.Combine(libDir, "usrlib01", name)), name)
        Next
        Assert.Equal({True, True, False}, shown)
        Dim refs = doc.ModelSpace.Items
        Assert.Equal(2, refs.Count)
        Assert.All(refs, Sub(r)
                             Assert.Equal("ezu01-2", r.Name)
                             Assert.Equal(2, r.ScaleFactor)
                             Assert.Equal("FURN", r.Layer)
                         End Sub)
        ' The second reference is placed at the second answer, 20,5.
        Assert.Equal({20.0, 5, 0}, refs(1).StartPoint)
        Assert.Equal(3, doc.Blocks("ezu01-2").Count)
    End Sub

    <Fact>
    Public Sub MakeBlock_WritesBlockAtPickedBaseAndLeavesSelectionInPlace()
        Dim doc = NewDrawing()
        Dim l = doc.ModelSpace.AddLine(New Double() {100, 100, 0}, New Double() {150, 100, 0})
        Dim t = doc.ModelSpace.AddText("X", New Double() {110, 120, 0}, 5)
        doc.ModelSpace.AddText("left out", New Double() {0, 0, 0}, 5)
        ' The selection is the line's and first text's handles, leaving "left out" unpicked, then
        ' the base point 100,100.
        Console.SetIn(New StringReader(l.Handle & " " & t.Handle & vbLf & "100,100" & vbLf))
        Answer("EzUserLib",
               Sub(f)
                   ' Box 5 is chosen as the slot, then Button46 writes the picked entities into
                   ' ezu01-5.
                   Mouse(f, 5, "OnClick")
                   Click(f, "Button46")
               End Sub,
               Sub(f) f.Close())
        EzUserLib_Main()

        Dim dwg = Path.Combine(libDir, "usrlib01", "ezu01-5.dwg")
        Assert.True(File.Exists(Path.Combine(libDir, "usrlib01", "ezu01-5.wmf")))
        Dim back As New AcadDocument(doc.Application)
        back.Open(dwg)
        ' Points are stored relative to the base: 100,100 becomes 0,0, 110,120 becomes 10,20, and
        ' the line's end 150,100 becomes 50,0.
        Assert.Equal({"0,0", "10,20"}, back.ModelSpace.Items.Select(Function(e) e.StartPoint(0) & "," & e.StartPoint(1)))
        Assert.Equal({50.0, 0, 0}, back.ModelSpace.Items(0).EndPoint)
        Assert.Equal({100.0, 100, 0}, l.StartPoint)
        Assert.Equal({110.0, 120, 0}, t.StartPoint)
    End Sub

    ''' <summary>An empty name keeps its line, so the names after it keep their categories.</summary>
    <Fact>
    Public Sub CategoryNames_RoundTripSkippingCommentsAndDroppingPastForty()
        ' The file holds a comment line, an empty name, then C2 to C46; the empty line is category
        ' 1, so C2 to C40 fill 2 to 40 and C41 to C46 are dropped.
        File.WriteAllLines(Path.Combine(libDir, "ezuserlibcat.txt"), {"# names", ""}.Concat(Enumerable.Range(2, 45).Select(Function(i) "C" & i)))
        NewDrawing()
        Dim buttons As New List(Of String)
        Answer("EzUserLib",
               Sub(f)
                   ' Button3 selects category 3, which Button44 renames to the typed text.
                   Click(f, "Button3")
                   Ctl(Of TextBox)(f, "TextBox1").Text = "Doors"
                   Click(f, "Button44")
               End Sub,
               Sub(f)
                   buttons.AddRange({Ctl(Of Button)(f, "Button1").Text, Ctl(Of Button)(f, "Button2").Text, Ctl(Of Button)(f, "Button3").Text, Ctl(Of Button)(f, "Button40").Text})
                   f.Close()
               End Sub)
        EzUserLib_Main()

        Assert.Equal({"", "C2", "Doors", "C40"}, buttons)
        Dim lines = File.ReadAllLines(Path.Combine(libDir, "ezuserlibcat.txt"))
        ' The file is written back with exactly 40 names and without the comment line.
        Assert.Equal(40, lines.Length)
        Assert.Equal({"", "C2", "Doors"}, lines.Take(3))
        Assert.Equal("C40", lines(39))
    End Sub
End Class
