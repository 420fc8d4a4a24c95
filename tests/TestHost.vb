<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh drawing in the stand-in host, prompt answers on standard input,
''' and dialogs answered from a timer as a user would.
''' </summary>
Friend Module TestHost
    ''' <summary>The repository's root, where the shipped support folder lies.</summary>
    Friend ReadOnly RepoRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))

    ''' <summary>Opens a new, empty drawing and gives the prompts these answers, one a line.</summary>
    Friend Function NewDrawing(ParamArray answers As String()) As AcadDocument
        Dim app = CType(Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication, AcadApplication)
        app.ActiveDocument = New AcadDocument(app)
        Console.SetIn(New StringReader(String.Join(vbLf, answers) & vbLf))
        Return app.ActiveDocument
    End Function

    ''' <summary>Answers the next dialogs of this class, one action each, in order.</summary>
    Friend Sub Answer(formClass As String, ParamArray actions As Action(Of Form)())
        Dim queue As New Queue(Of Action(Of Form))(actions)
        Dim seen As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType.Name = formClass AndAlso x.Visible AndAlso Not seen.Contains(x))
                               If f Is Nothing Then Return
                               seen.Add(f)
                               If queue.Count = 1 Then t.Stop()
                               queue.Dequeue()(f)
                           End Sub
        t.Start()
    End Sub

    Friend Function Ctl(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Friend Sub Click(f As Form, button As String)
        Ctl(Of Button)(f, button).PerformClick()
    End Sub
End Module
