' Stand-in for AutoCAD, not the product: its COM side (Autodesk.AutoCAD.Interop and .Common), with only
' the members the plug-in calls, over a plain in-memory drawing. Drawing files are in a text format
' of its own, one entity a line: Kind|Layer|Color|Linetype|x,y,z|x,y,z|Height|Text|Override|Block|Scale|Rotation;
' a block's definition stands between BLOCK|name and ENDBLOCK. Prompts read their answers from
' standard input. An exported preview is a blank placeholder image: no renderer is rebuilt.
Imports System.Globalization
Imports System.IO
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.Interop
    Public Class AcadApplication
        Public Property ActiveDocument As New AcadDocument(Me)
        Public ReadOnly Property Preferences As New AcadPreferences
        ''' <summary>
        ''' Empty in this stub, so the view never changes; in AutoCAD it zooms to the drawing's
        ''' extents.
        ''' </summary>
        Public Sub ZoomExtents()
        End Sub
    End Class

    Public Class AcadPreferences
        Public ReadOnly Property Files As New AcadPreferencesFiles
    End Class

    Public Class AcadPreferencesFiles
        ''' <summary>The host's support path comes from the environment variable ACAD, as the real host adds it.</summary>
        Public ReadOnly Property SupportPath As String
            Get
                Return If(Environment.GetEnvironmentVariable("ACAD"), "")
            End Get
        End Property
    End Class

    Public Class AcadLayer
        Public Property Name As String
    End Class

    Public Class AcadDocument
        Public ReadOnly Property Application As AcadApplication
        Public ReadOnly Property ModelSpace As New AcadBlock
        Public ReadOnly Property PaperSpace As New AcadBlock
        Public ReadOnly Property Utility As New AcadUtility
        Public ReadOnly Property SelectionSets As New AcadSelectionSets(Me)
        Public ReadOnly Property Layers As New List(Of AcadLayer) From {New AcadLayer With {.Name = "0"}}
        Public ReadOnly Property Linetypes As New List(Of AcadLayer) From {New AcadLayer With {.Name = "ByLayer"}, New AcadLayer With {.Name = "Continuous"}}
        Public ReadOnly Property Blocks As New Dictionary(Of String, List(Of AcadEntity))(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Property Variables As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
            {"USERS5", ""}, {"USERI2", 0}, {"TEXTSIZE", 2.5}, {"TILEMODE", 1}, {"CVPORT", 2}, {"OSMODE", 0}, {"LASTPOINT", New Double() {0, 0, 0}}}
        ''' <summary>Every command string sent, in order.</summary>
        Public ReadOnly Property Commands As New List(Of String)
        ''' <summary>Handles count from 1 in each drawing, shared by its model and paper space.</summary>
        Friend LastHandle As Integer

        Public Sub New(app As AcadApplication)
            Application = app
            ModelSpace.Doc = Me : PaperSpace.Doc = Me
        End Sub

        Public ReadOnly Property ActiveLayer As AcadLayer
            Get
                ' Always layer "0" here, whatever layers exist; AutoCAD returns the current layer.
                Return Layers(0)
            End Get
        End Property

        Public Sub SetVariable(name As String, value As Object)
            Variables(name) = value
        End Sub

        Public Function GetVariable(name As String) As Object
            Return Variables(name)
        End Function

        Public Sub SendCommand(command As String)
            ' Only records and prints the string and nothing runs, unlike AutoCAD, which executes
            ' it as if it were typed at the command line.
            Commands.Add(command)
            Console.WriteLine("SendCommand: " & command & " USERS5=" & Variables("USERS5").ToString & " LASTPOINT=" & AcadEntity.PointText(Variables("LASTPOINT")))
        End Sub

        ''' <summary>
        ''' Empty in this stub; AutoCAD regenerates the drawing's display.
        ''' </summary>
        Public Sub Regen(which As AcRegenType)
        End Sub

        ''' <summary>Writes name.ext as a blank placeholder image (PNG content).</summary>
        Public Sub Export(fileName As String, extension As String, selection As AcadSelectionSet)
            ' The selection is ignored and the extension only names the file, unlike AutoCAD,
            ' which exports the selected objects in the format the extension names.
            Using bmp As New System.Drawing.Bitmap(64, 64), g = System.Drawing.Graphics.FromImage(bmp), fs = File.Create(fileName & "." & extension)
                g.Clear(System.Drawing.Color.White)
                bmp.Save(fs, System.Drawing.Imaging.ImageFormat.Png)
            End Using
        End Sub

        ''' <summary>Writes the selected entities, and the definitions of the blocks they use, as a drawing file.</summary>
        Public Sub Wblock(fileName As String, selection As AcadSelectionSet)
            Dim lines As New List(Of String)
            For Each e As AcadEntity In selection
                If Blocks.ContainsKey(e.Name) AndAlso Not lines.Contains("BLOCK|" & e.Name) Then
                    lines.Add("BLOCK|" & e.Name)
                    lines.AddRange(Blocks(e.Name).Select(Function(b) b.ToString))
                    lines.Add("ENDBLOCK")
                End If
            Next
            lines.AddRange(selection.Items.Select(Function(e) e.ToString))
            File.WriteAllLines(fileName, lines)
        End Sub

        ''' <summary>Makes the other drawing's model space a block definition of this one; the other's
        ''' block definitions come along.</summary>
        Friend Sub DefineBlock(name As String, source As AcadDocument)
            For Each b In source.Blocks
                Blocks(b.Key) = b.Value
            Next
            Blocks(name) = source.ModelSpace.Items.ToList
        End Sub

        ''' <summary>Reads a drawing file into model space; its block definitions join the drawing's.</summary>
        Public Sub Open(fileName As String)
            Dim target As List(Of AcadEntity) = Nothing
            For Each line In File.ReadAllLines(fileName)
                If line.StartsWith("BLOCK|") Then
                    target = New List(Of AcadEntity) : Blocks(line.Substring(6)) = target
                ElseIf line = "ENDBLOCK" Then
                    target = Nothing
                ElseIf line.Trim <> "" Then
                    Dim e = AcadEntity.Parse(line)
                    If target Is Nothing Then ModelSpace.Add(e) Else target.Add(e)
                End If
            Next
        End Sub
    End Class

    Public Class AcadSelectionSets
        Private ReadOnly doc As AcadDocument
        Friend ReadOnly Sets As New List(Of AcadSelectionSet)
        Friend Sub New(d As AcadDocument)
            doc = d
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Sets.Count
            End Get
        End Property
        Public Function Item(index As Integer) As AcadSelectionSet
            Return Sets(index)
        End Function
        Public Function Add(name As String) As AcadSelectionSet
            If Sets.Any(Function(x) x.Name = name) Then Throw New ArgumentException("Selection set exists: " & name)
            Dim s As New AcadSelectionSet With {.Name = name, .Owner = Me, .Doc = doc}
            Sets.Add(s)
            Return s
        End Function
    End Class

    Public Class AcadSelectionSet
        Implements IEnumerable
        Public Property Name As String
        Friend Owner As AcadSelectionSets
        Friend Doc As AcadDocument
        Public ReadOnly Items As New List(Of AcadEntity)
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Sub Clear()
            Items.Clear()
        End Sub
        Public Sub Delete()
            Owner.Sets.Remove(Me)
        End Sub
        Public Sub [Select](mode As AcSelect)
            Items.AddRange(Doc.ModelSpace.Items)
        End Sub
        ''' <summary>Reads the handles of the picked entities, separated by spaces or commas; an empty answer picks nothing.</summary>
        Public Sub SelectOnScreen()
            Dim answer = AcadUtility.Ask("Select objects (handles): ")
            For Each h In answer.Split({" "c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                Dim e = Doc.ModelSpace.Items.Concat(Doc.PaperSpace.Items).FirstOrDefault(Function(x) x.Handle = CInt(h))
                If e IsNot Nothing AndAlso Not Items.Contains(e) Then Items.Add(e)
            Next
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.ToList.GetEnumerator
        End Function
    End Class

    Public Class AcadUtility
        ''' <summary>Prints the prompt and reads one line of standard input; Nothing at its end.</summary>
        Friend Shared Function Ask(prompt As String) As String
            Console.Write(prompt.Replace("\n", ""))
            Dim line = Console.In.ReadLine()
            Console.WriteLine(line)
            Return line
        End Function

        Public Function RealToString(value As Double, unit As AcUnits, precision As Integer) As String
            ' The unit is ignored, so the text is always plain decimal; AutoCAD formats the value
            ' in the given unit, such as architectural.
            Return value.ToString("F" & precision, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Reads "x,y" or "x,y,z"; an empty answer or the end of input raises, as Esc does.</summary>
        Public Function GetPoint(Optional basePoint As Object = Nothing, Optional prompt As String = "") As Object
            Dim answer = Ask(prompt)
            If String.IsNullOrWhiteSpace(answer) Then Throw New System.Runtime.InteropServices.COMException("Cancelled", -2147352567)
            Dim p(2) As Double
            Dim parts = answer.Split(","c)
            For i = 0 To Math.Min(2, parts.Length - 1)
                p(i) = Double.Parse(parts(i), CultureInfo.InvariantCulture)
            Next
            Return p
        End Function

        Public Function GetCorner(basePoint As Object, Optional prompt As String = "") As Object
            Return GetPoint(basePoint, prompt)
        End Function

        Public Function GetInput() As String
            ' Always empty here; AutoCAD returns the keyword or text entered at the preceding Get
            ' call.
            Return ""
        End Function

        ''' <summary>
        ''' Empty in this stub, so bits and keywords never restrict or extend the next prompt as
        ''' they do in AutoCAD.
        ''' </summary>
        Public Sub InitializeUserInput(bits As Integer, Optional keywords As String = "")
        End Sub

        Public Function TranslateCoordinates(point As Object, fromSystem As AcCoordinateSystem, toSystem As AcCoordinateSystem, displacement As Integer) As Object
            ' Returns the point unchanged, treating UCS and world as one; AutoCAD converts between
            ' the two systems.
            Return point
        End Function
    End Class
End Namespace

Namespace Autodesk.AutoCAD.Interop.Common
    Public Enum AcCoordinateSystem
        acWorld = 0
        acUCS = 1
    End Enum
    Public Enum ACAD_COLOR
        acByLayer = 256
    End Enum
    Public Enum AcRegenType
        acActiveViewport = 0
    End Enum
    Public Enum AcSelect
        acSelectionSetAll = 5
    End Enum
    Public Enum AcUnits
        acDecimal = 2
    End Enum

    ''' <summary>One entity of the drawing; ObjectName tells its kind (AcDbText, AcDbMText, AcDbLine,
    ''' AcDbRotatedDimension, AcDbAlignedDimension, AcDbBlockReference).</summary>
    Public Class AcadEntity
        Public Property ObjectName As String
        Public Property Handle As Integer
        Public Property Layer As String = "0"
        Public Property color As Integer = ACAD_COLOR.acByLayer
        Public Property Linetype As String = "ByLayer"
        Public Property StartPoint As Double() = {0, 0, 0}
        Public Property EndPoint As Double() = {0, 0, 0}
        Public Property Height As Double
        Public Property TextString As String = ""
        Public Property TextOverride As String = ""
        ''' <summary>A dimension's measured length, from its two points; read-only, as in the host.</summary>
        Public ReadOnly Property Measurement As Double
            Get
                ' Gives the straight-line distance for every kind of entity; AutoCAD measures a
                ' rotated dimension along its rotation angle, so its value can be shorter.
                Return Math.Sqrt(Enumerable.Range(0, 3).Sum(Function(i) (EndPoint(i) - StartPoint(i)) ^ 2))
            End Get
        End Property
        Public Property Name As String = ""
        Public Property ScaleFactor As Double = 1
        Public Property Rotation As Double
        Friend Space As AcadBlock

        ''' <summary>
        ''' Empty in this stub; AutoCAD redraws the entity.
        ''' </summary>
        Public Sub Update()
        End Sub

        Public Sub Delete()
            Space.Items.Remove(Me)
        End Sub

        Public Sub Move(fromPoint As Object, toPoint As Object)
            For i = 0 To 2
                StartPoint(i) += toPoint(i) - fromPoint(i)
                EndPoint(i) += toPoint(i) - fromPoint(i)
            Next
        End Sub

        Friend Shared Function PointText(p As Double()) As String
            Return String.Join(",", p.Select(Function(v) v.ToString("0.####", CultureInfo.InvariantCulture)))
        End Function

        Public Overrides Function ToString() As String
            Return String.Join("|", ObjectName, Layer, color, Linetype, PointText(StartPoint), PointText(EndPoint),
                               Height.ToString(CultureInfo.InvariantCulture), TextString, TextOverride, Name,
                               ScaleFactor.ToString(CultureInfo.InvariantCulture), Rotation.ToString(CultureInfo.InvariantCulture))
        End Function

        Friend Shared Function Parse(line As String) As AcadEntity
            Dim f = line.Split("|"c)
            Dim pt = Function(s As String) s.Split(","c).Select(Function(v) Double.Parse(v, CultureInfo.InvariantCulture)).ToArray
            Dim e As AcadEntity = If(f(0) = "AcDbText", New AcadText, If(f(0) = "AcDbLine", New AcadLine, If(f(0) = "AcDbBlockReference", New AcadBlockReference, New AcadEntity)))
            e.ObjectName = f(0) : e.Layer = f(1) : e.color = CInt(f(2)) : e.Linetype = f(3)
            e.StartPoint = pt(f(4)) : e.EndPoint = pt(f(5)) : e.Height = Double.Parse(f(6), CultureInfo.InvariantCulture)
            e.TextString = f(7) : e.TextOverride = f(8) : e.Name = f(9)
            e.ScaleFactor = Double.Parse(f(10), CultureInfo.InvariantCulture) : e.Rotation = Double.Parse(f(11), CultureInfo.InvariantCulture)
            Return e
        End Function
    End Class

    Public Class AcadText
        Inherits AcadEntity
    End Class

    Public Class AcadLine
        Inherits AcadEntity
    End Class

    Public Class AcadBlockReference
        Inherits AcadEntity
    End Class

    ''' <summary>Model space or paper space.</summary>
    Public Class AcadBlock
        Implements IEnumerable
        Public ReadOnly Items As New List(Of AcadEntity)
        Friend Doc As AcadDocument

        Public Function Add(Of T As AcadEntity)(e As T) As T
            Doc.LastHandle += 1
            e.Handle = Doc.LastHandle : e.Space = Me
            Items.Add(e)
            Return e
        End Function

        Public Function AddText(text As String, point As Object, height As Double) As AcadText
            Return Add(New AcadText With {.ObjectName = "AcDbText", .TextString = text, .StartPoint = CType(point, Double()).ToArray, .Height = height})
        End Function

        Public Function AddLine(p1 As Object, p2 As Object) As AcadLine
            Return Add(New AcadLine With {.ObjectName = "AcDbLine", .StartPoint = CType(p1, Double()).ToArray, .EndPoint = CType(p2, Double()).ToArray})
        End Function

        ''' <summary>Defines the block from the drawing file (once, named after the file) and places a reference.</summary>
        Public Function InsertBlock(point As Object, fileName As String, xScale As Double, yScale As Double, zScale As Double, rotation As Double) As AcadBlockReference
            Dim name = Path.GetFileNameWithoutExtension(fileName)
            If Not Doc.Blocks.ContainsKey(name) Then
                Dim other As New AcadDocument(Doc.Application)
                other.Open(fileName)
                Doc.DefineBlock(name, other)
            End If
            Return Add(New AcadBlockReference With {.ObjectName = "AcDbBlockReference", .Name = name, .StartPoint = CType(point, Double()).ToArray, .ScaleFactor = xScale, .Rotation = rotation})
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator
        End Function
    End Class
End Namespace
