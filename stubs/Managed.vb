' Stand-in for AutoCAD, not the product: its managed side (ApplicationServices, DatabaseServices,
' EditorInput, Geometry, Runtime), with only the members the plug-in calls, over the same
' in-memory drawing as the COM side in Interop.vb.
Imports System.IO
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.ApplicationServices.Core
    Public Class Application
        Friend Shared ReadOnly App As New AcadApplication

        Public Shared ReadOnly Property DocumentManager As New DocumentCollection

        Public Shared Function GetSystemVariable(name As String) As Object
            Return App.ActiveDocument.GetVariable(name)
        End Function

        Public Shared Sub SetSystemVariable(name As String, value As Object)
            App.ActiveDocument.SetVariable(name, value)
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.ApplicationServices
    Public Class Application
        Inherits Core.Application

        ''' <summary>The in-process handle to the host's COM side.</summary>
        Public Shared ReadOnly Property AcadApplication As Object
            Get
                Return App
            End Get
        End Property

        Public Shared ReadOnly Property Preferences As Object
            Get
                Return App.Preferences
            End Get
        End Property
    End Class

    Public Class DocumentCollection
        Private active As Document
        Public ReadOnly Property MdiActiveDocument As Document
            Get
                If active Is Nothing OrElse active.Database.Doc IsNot Core.Application.App.ActiveDocument Then
                    active = New Document With {.Database = New DatabaseServices.Database(Core.Application.App.ActiveDocument)}
                End If
                Return active
            End Get
        End Property
    End Class

    Public Class Document
        Public Property Database As DatabaseServices.Database
        Public ReadOnly Property Editor As New EditorInput.Editor
    End Class
End Namespace

Namespace Autodesk.AutoCAD.EditorInput
    Public Class Editor
        Public Sub WriteMessage(message As String)
            Console.WriteLine(message)
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.Geometry
    Public Structure Point3d
        Public ReadOnly X, Y, Z As Double
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
    End Structure

    Public Structure Scale3d
        Public ReadOnly X As Double
        Public Sub New(factor As Double)
            X = factor
        End Sub
    End Structure
End Namespace

Namespace Autodesk.AutoCAD.Runtime
    Public Interface IExtensionApplication
        Sub Initialize()
        Sub Terminate()
    End Interface

    <AttributeUsage(AttributeTargets.Method)>
    Public Class CommandMethodAttribute
        Inherits Attribute
        Public ReadOnly Property GlobalName As String
        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Assembly)>
    Public Class ExtensionApplicationAttribute
        Inherits Attribute
        Public ReadOnly Property Type As Type
        Public Sub New(type As Type)
            Me.Type = type
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Assembly)>
    Public Class CommandClassAttribute
        Inherits Attribute
        Public ReadOnly Property Type As Type
        Public Sub New(type As Type)
            Me.Type = type
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.DatabaseServices
    Public Enum OpenMode
        ForRead = 0
        ForWrite = 1
    End Enum

    ''' <summary>Points at the object it names.</summary>
    Public Structure ObjectId
        Friend Target As DBObject
    End Structure

    Public Class DBObject
        Implements IDisposable
        Friend Db As Database
        Public Overridable Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class HostApplicationServices
        Public Shared Function WorkingDatabase() As Database
            Return ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database
        End Function
    End Class

    Public Class Database
        Inherits DBObject
        Friend Doc As AcadDocument
        ''' <summary>Entities appended by the open transaction, taken back unless it commits.</summary>
        Friend Pending As New List(Of AcadEntity)

        Friend Sub New(d As AcadDocument)
            Doc = d
        End Sub

        Public Sub New(buildDefaultDrawing As Boolean, noDocument As Boolean)
            Doc = New AcadDocument(ApplicationServices.Core.Application.App)
        End Sub

        Public Sub ReadDwgFile(fileName As String, share As FileShare, allowConversion As Boolean, password As String)
            Doc.Open(fileName)
        End Sub

        ''' <summary>Makes the other drawing's model space a block definition of this one.</summary>
        Public Function Insert(blockName As String, source As Database, preserveSource As Boolean) As ObjectId
            Doc.DefineBlock(blockName, source.Doc)
            Return New ObjectId With {.Target = New BlockTableRecord With {.Name = blockName, .Db = Me}}
        End Function

        Public ReadOnly Property BlockTableId As ObjectId
            Get
                Return New ObjectId With {.Target = New BlockTable With {.Db = Me}}
            End Get
        End Property

        Public ReadOnly Property LayerTableId As ObjectId
            Get
                Return New ObjectId With {.Target = New LayerTable With {.Db = Me}}
            End Get
        End Property

        Public ReadOnly Property TransactionManager As New TransactionManager With {.Db = Me}
    End Class

    Public Class TransactionManager
        Friend Db As Database
        Public Function StartTransaction() As Transaction
            Return New Transaction With {.Db = Db}
        End Function
    End Class

    Public Class Transaction
        Inherits DBObject
        ''' <summary>
        ''' The mode is ignored, so an object got ForRead can still be changed; AutoCAD throws when
        ''' an object opened for read is written.
        ''' </summary>
        Public Function GetObject(id As ObjectId, mode As OpenMode) As DBObject
            Return id.Target
        End Function
        ''' <summary>
        ''' Empty here, and only AppendEntity feeds Pending; in AutoCAD this call hands the new
        ''' object to the transaction.
        ''' </summary>
        Public Sub AddNewlyCreatedDBObject(obj As DBObject, add As Boolean)
        End Sub
        Public Sub Commit()
            Db.Pending.Clear()
        End Sub
        Public Overrides Sub Dispose()
            For Each e In Db.Pending
                e.Delete()
            Next
            Db.Pending.Clear()
        End Sub
    End Class

    Public Class BlockTable
        Inherits DBObject
        Default Public ReadOnly Property Item(name As String) As ObjectId
            Get
                ' Any name gives a record here, even one the drawing lacks; AutoCAD throws for a
                ' name that is not in the table.
                Return New ObjectId With {.Target = New BlockTableRecord With {.Name = name, .Db = Db}}
            End Get
        End Property
    End Class

    Public Class BlockTableRecord
        Inherits DBObject
        Public Const ModelSpace As String = "*Model_Space"
        Public Property Name As String

        Public Function AppendEntity(entity As BlockReference) As ObjectId
            ' The entity always lands in model space, whichever record this is called on, unlike
            ' AutoCAD, which appends it to this record.
            Dim name = CType(entity.BlockId.Target, BlockTableRecord).Name
            Dim p = entity.Position
            Db.Pending.Add(Db.Doc.ModelSpace.Add(New AcadBlockReference With {.ObjectName = "AcDbBlockReference", .Name = name, .Layer = entity.Layer,
                .StartPoint = {p.X, p.Y, p.Z}, .ScaleFactor = entity.ScaleFactors.X, .Rotation = entity.Rotation}))
            Return New ObjectId With {.Target = entity}
        End Function
    End Class

    Public Class LayerTable
        Inherits DBObject
        Implements IEnumerable
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Db.Doc.Layers.Select(Function(l) New ObjectId With {.Target = New LayerTableRecord With {.Name = l.Name}}).GetEnumerator
        End Function
    End Class

    Public Class LayerTableRecord
        Inherits DBObject
        Public Property Name As String
    End Class

    Public Class BlockReference
        Inherits DBObject
        Public ReadOnly Position As Geometry.Point3d
        Public ReadOnly BlockId As ObjectId
        Public Property ScaleFactors As Geometry.Scale3d
        Public Property Rotation As Double
        Public Property Layer As String = "0"
        Public Sub New(position As Geometry.Point3d, blockId As ObjectId)
            Me.Position = position : Me.BlockId = blockId
        End Sub
    End Class
End Namespace
