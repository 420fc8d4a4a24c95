' Stand-in for AutoCAD, not the product: the host's part as a console program. It loads the plug-in
' DLL named by the first argument, opens the drawing file named by the second (if any), calls the
' plug-in's Initialize, then reads command names from standard input and runs the matching
' CommandMethod; prompt answers follow on the next lines. SETVAR takes a name and a value on the
' next two lines. At the end of input it prints the drawing, one entity a line.
Imports System.Reflection
Imports Autodesk.AutoCAD.Runtime

Module Host
    <STAThread>
    Sub Main(args As String())
        Dim plugin = Assembly.LoadFrom(args(0))
        Dim doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.App.ActiveDocument
        If args.Length > 1 Then doc.Open(args(1))
        Dim startType = plugin.GetCustomAttribute(Of ExtensionApplicationAttribute)().Type
        CType(Activator.CreateInstance(startType), IExtensionApplication).Initialize()
        Dim commandType = plugin.GetCustomAttribute(Of CommandClassAttribute)().Type
        Dim commands = commandType.GetMethods().Where(Function(m) m.GetCustomAttribute(Of CommandMethodAttribute)() IsNot Nothing).
            ToDictionary(Function(m) m.GetCustomAttribute(Of CommandMethodAttribute)().GlobalName.ToUpperInvariant)
        Do
            Console.Write("Command: ")
            Dim line = Console.In.ReadLine()
            If line Is Nothing Then Exit Do
            line = line.Trim
            Console.WriteLine(line)
            If line.ToUpperInvariant = "SETVAR" Then
                doc.SetVariable(Console.In.ReadLine().Trim, Autodesk.AutoCAD.Interop.AcadUtility.Ask("Value: "))
            ElseIf commands.ContainsKey(line.ToUpperInvariant) Then
                Try
                    commands(line.ToUpperInvariant).Invoke(Activator.CreateInstance(commandType), Nothing)
                Catch ex As TargetInvocationException
                    Console.WriteLine("Error: " & ex.InnerException.Message)
                End Try
            ElseIf line <> "" Then
                Console.WriteLine("Unknown command """ & line & """.")
            End If
        Loop
        Console.WriteLine()
        Console.WriteLine("Drawing:")
        For Each e In doc.ModelSpace.Items.Concat(doc.PaperSpace.Items)
            Console.WriteLine(e.Handle & ": " & e.ToString)
        Next
    End Sub
End Module
