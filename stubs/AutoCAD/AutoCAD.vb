' Stand-in for AutoCAD's .NET API: AutoCAD, a CAD system, cannot run here. It holds only the types and
' members that the plug-in and the host example call, and reads a drawing (or a template, whatever the
' file's extension) from a plain text file:
'   line 1: the version code that a DWG file begins with (AC1027, AC1032, ...)
'   then one record a line, fields separated by tabs:
'     LAYER  name  colour  linetype  lineweight
'     BLOCK  name                    (a name starting *Model_Space or *Paper_Space is a layout)
'     <DXF type>  <class name>  layer  colour  linetype  lineweight  [block name]
'                                    (any other first field: an entity in model space; INSERT names its block)
'   colour: BYLAYER, BYBLOCK or a colour number; linetype: a name (entities may say BYLAYER);
'   lineweight: a LineWeight name (ByLayer, ByBlock, ByLineWeightDefault, LineWeight000 ... LineWeight211).
Imports System.IO
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime

Namespace Autodesk.AutoCAD.Runtime
    Public Class RXClass
        Public ReadOnly Property Name As String
        Friend Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Method)>
    Public Class CommandMethodAttribute
        Inherits Attribute
        Public ReadOnly Property GlobalName As String
        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.Colors
    Public Class Color
        Private ReadOnly text As String
        Friend Sub New(text As String)
            Me.text = text
        End Sub
        Public Overrides Function ToString() As String
            Return text
        End Function
    End Class
End Namespace

Namespace Autodesk.AutoCAD.DatabaseServices
    Public Enum OpenMode
        ForRead
        ForWrite
        ForNotify
    End Enum

    Public Enum LineWeight
        ByLineWeightDefault = -3
        ByBlock = -2
        ByLayer = -1
        LineWeight000 = 0
        LineWeight005 = 5
        LineWeight009 = 9
        LineWeight013 = 13
        LineWeight015 = 15
        LineWeight018 = 18
        LineWeight020 = 20
        LineWeight025 = 25
        LineWeight030 = 30
        LineWeight035 = 35
        LineWeight040 = 40
        LineWeight050 = 50
        LineWeight053 = 53
        LineWeight060 = 60
        LineWeight070 = 70
        LineWeight080 = 80
        LineWeight090 = 90
        LineWeight100 = 100
        LineWeight106 = 106
        LineWeight120 = 120
        LineWeight140 = 140
        LineWeight158 = 158
        LineWeight200 = 200
        LineWeight211 = 211
    End Enum

    Public Structure ObjectId
        Friend ReadOnly Target As DBObject
        Friend Sub New(target As DBObject)
            Me.Target = target
        End Sub
        Public ReadOnly Property ObjectClass As RXClass
            Get
                Return New RXClass(Target.ClassName)
            End Get
        End Property
    End Structure

    Public Structure TypedValue
        Public ReadOnly Property TypeCode As Integer
        Public ReadOnly Property Value As Object
        Public Sub New(typeCode As Integer, value As Object)
            Me.TypeCode = typeCode
            Me.Value = value
        End Sub
    End Structure

    Public Class DBObject
        Friend ClassName As String
        Friend ReadOnly Property Id As ObjectId
            Get
                Return New ObjectId(Me)
            End Get
        End Property
    End Class

    Public Class Entity
        Inherits DBObject
        Friend DxfName As String
        Public Property Layer As String
        Public Property Color As Color
        Public Property Linetype As String
        Public Property LineWeight As LineWeight
    End Class

    Public Class BlockReference
        Inherits Entity
        Public Property Name As String
    End Class

    Public Class SymbolTableRecord
        Inherits DBObject
        Public Property Name As String
    End Class

    Public Class LayerTableRecord
        Inherits SymbolTableRecord
        Public Property Color As Color
        Public Property LinetypeObjectId As ObjectId
        Public Property LineWeight As LineWeight
    End Class

    Public Class LinetypeTableRecord
        Inherits SymbolTableRecord
    End Class

    Public Class BlockTableRecord
        Inherits SymbolTableRecord
        Public ReadOnly Property IsLayout As Boolean
            Get
                ' Judged by name in this stub; AutoCAD reports whether the record actually belongs
                ' to a layout.
                Return Name.StartsWith("*Model_Space") OrElse Name.StartsWith("*Paper_Space")
            End Get
        End Property
    End Class

    Public Class SymbolTable
        Inherits DBObject
        Implements IEnumerable(Of ObjectId)
        Friend ReadOnly Ids As New List(Of ObjectId)
        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return Ids.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class LayerTable
        Inherits SymbolTable
    End Class

    Public Class BlockTable
        Inherits SymbolTable
    End Class

    ''' <summary>Holds no file open: ReadDwgFile reads the drawing whole, so Dispose has nothing to release.</summary>
    Public Class Database
        Implements IDisposable
        Private ReadOnly Layers As New LayerTable
        Private ReadOnly Blocks As New BlockTable
        Friend ReadOnly Entities As New List(Of Entity)
        Public ReadOnly Property TransactionManager As New TransactionManager

        ''' <summary>
        ''' Both arguments are ignored and the database always starts empty, whereas AutoCAD builds
        ''' a default drawing, with layer 0 and the layout blocks, when buildDefaultDrawing is True.
        ''' </summary>
        Public Sub New(buildDefaultDrawing As Boolean, noDocument As Boolean)
        End Sub

        Public ReadOnly Property LayerTableId As ObjectId
            Get
                Return Layers.Id
            End Get
        End Property

        Public ReadOnly Property BlockTableId As ObjectId
            Get
                Return Blocks.Id
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>
        ''' fileSharing, allowCPConversion and password are ignored in this stub; AutoCAD honours
        ''' them when it opens the drawing.
        ''' </summary>
        Public Sub ReadDwgFile(fileName As String, fileSharing As FileShare, allowCPConversion As Boolean, password As String)
            Dim linetypes As New Dictionary(Of String, LinetypeTableRecord)
            For Each line In File.ReadAllLines(fileName).Skip(1)
                Dim f = line.Split(ControlChars.Tab)
                Select Case f(0)
                    Case ""
                    Case "LAYER"
                        If Not linetypes.ContainsKey(f(3)) Then linetypes.Add(f(3), New LinetypeTableRecord With {.Name = f(3)})
                        Layers.Ids.Add(New LayerTableRecord With {.Name = f(1), .Color = New Color(f(2)), .LinetypeObjectId = linetypes(f(3)).Id,
                                       .LineWeight = [Enum].Parse(GetType(LineWeight), f(4))}.Id)
                    Case "BLOCK"
                        Blocks.Ids.Add(New BlockTableRecord With {.Name = f(1)}.Id)
                    Case Else
                        Dim ent As Entity = If(f(0) = "INSERT", New BlockReference With {.Name = f(6)}, New Entity)
                        ent.DxfName = f(0)
                        ent.ClassName = f(1)
                        ent.Layer = f(2)
                        ent.Color = New Color(f(3))
                        ent.Linetype = f(4)
                        ent.LineWeight = [Enum].Parse(GetType(LineWeight), f(5))
                        Entities.Add(ent)
                End Select
            Next
        End Sub
    End Class

    Public Class TransactionManager
        Public Function StartTransaction() As Transaction
            Return New Transaction
        End Function
    End Class

    ''' <summary>Opens nothing: the drawing is read whole, so GetObject hands back the object an id names.</summary>
    Public Class Transaction
        Implements IDisposable
        Public Function GetObject(id As ObjectId, mode As OpenMode, Optional openErased As Boolean = False, Optional forceOpenOnLockedLayer As Boolean = False) As DBObject
            Return id.Target
        End Function
        ''' <summary>
        ''' Commit and Dispose do nothing, so changes to an object from GetObject stay without a
        ''' Commit, unlike AutoCAD, where disposing an uncommitted transaction aborts them.
        ''' </summary>
        Public Sub Commit()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.EditorInput
    Public Enum PromptStatus
        [Error] = -5001
        Cancel = -5002
        None = 5000
        OK = 5100
    End Enum

    Public Class SelectionFilter
        Friend ReadOnly Values As TypedValue()
        Public Sub New(value As TypedValue())
            Values = value
        End Sub
    End Class

    Public Class SelectionSet
        Private ReadOnly Ids As ObjectId()
        Friend Sub New(ids As ObjectId())
            Me.Ids = ids
        End Sub
        Public Function GetObjectIds() As ObjectId()
            Return Ids
        End Function
    End Class

    Public Class PromptSelectionResult
        Public ReadOnly Property Status As PromptStatus
        Public ReadOnly Property Value As SelectionSet
        Friend Sub New(status As PromptStatus, value As SelectionSet)
            Me.Status = status
            Me.Value = value
        End Sub
    End Class

    Public Class Editor
        Private ReadOnly Db As Database
        Friend Sub New(db As Database)
            Me.Db = db
        End Sub
        ''' <summary>
        ''' The model-space entities whose DXF type matches the filter's code-0 value: a comma-separated
        ''' list of wildcard patterns, case-insensitive.
        ''' </summary>
        Public Function SelectAll(filter As SelectionFilter) As PromptSelectionResult
            ' Filter entries with any type code other than 0 are ignored in this stub, while
            ' AutoCAD applies them all, for example code 8 to match layers.
            Dim patterns = filter.Values.Where(Function(v) v.TypeCode = 0).SelectMany(Function(v) UCase(CStr(v.Value)).Split(","c)).ToList
            Dim ids = Db.Entities.Where(Function(e) patterns.Any(Function(p) UCase(e.DxfName) Like p)).Select(Function(e) e.Id).ToArray
            If ids.Length = 0 Then Return New PromptSelectionResult(PromptStatus.Error, Nothing)
            Return New PromptSelectionResult(PromptStatus.OK, New SelectionSet(ids))
        End Function
    End Class
End Namespace

Namespace Autodesk.AutoCAD.ApplicationServices
    Public Class DocumentLock
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Document
        Public ReadOnly Property Name As String
        Public ReadOnly Property Database As Database
        Public ReadOnly Property Editor As Editor
        Friend Sub New(name As String, db As Database)
            Me.Name = name
            Database = db
            Editor = New Editor(db)
        End Sub
        ''' <summary>
        ''' Locks nothing, unlike AutoCAD, where the document stays locked until the returned lock
        ''' is disposed.
        ''' </summary>
        Public Function LockDocument() As DocumentLock
            Return New DocumentLock
        End Function
    End Class

    Public Class DocumentCollection
        Public ReadOnly Property MdiActiveDocument As Document
        ''' <summary>Reads the drawing and makes it the active document.</summary>
        Public Function Open(fileName As String) As Document
            Dim db As New Database(False, True)
            db.ReadDwgFile(fileName, FileShare.Read, False, "")
            _MdiActiveDocument = New Document(fileName, db)
            Return MdiActiveDocument
        End Function
    End Class

    Namespace Core
        Public NotInheritable Class Application
            Public Shared ReadOnly Property DocumentManager As New DocumentCollection
        End Class
    End Namespace
End Namespace
