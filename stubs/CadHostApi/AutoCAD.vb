' Stand-in for the CAD host's .NET API (the AutoCAD part), not the host itself: only the types and
' members that BRIVERIA calls, working on an in-memory drawing that DocumentCollection.Open reads
' from a plain text file (format in README.md).
Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.Civil
Imports Autodesk.Civil.DatabaseServices

Namespace Autodesk.AutoCAD.ApplicationServices

    Public Class Application
        Public Shared ReadOnly Property DocumentManager As DocumentCollection
            Get
                Return Core.Application.DocumentManager
            End Get
        End Property

        Public Shared Function ShowModalDialog(formToShow As Form) As DialogResult
            ' Shows the form with no owner, unlike the AutoCAD ShowModalDialog, which makes the
            ' host's main window its parent.
            Return formToShow.ShowDialog()
        End Function
    End Class

    Namespace Core
        Public Class Application
            Public Shared ReadOnly Property DocumentManager As New DocumentCollection
        End Class
    End Namespace

    Public Class Document
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property Editor As New Editor
        Friend ReadOnly Property Civil As New Civil.ApplicationServices.CivilDocument
    End Class

    Public Class DocumentCollection
        Public Property MdiActiveDocument As Document

        ''' <summary>Reads a drawing file and makes it the active document.</summary>
        Public Function Open(fileName As String) As Document
            Dim doc As New Document
            Dim db As Database = doc.Database
            Dim net As Network = Nothing
            For Each line As String In File.ReadAllLines(fileName)
                If line.Trim() = "" OrElse line.TrimStart().StartsWith("#") Then Continue For
                Dim f As String() = line.Split(";"c).Select(Function(s) s.Trim()).ToArray()
                Dim current As Boolean = f.Contains("current")
                Select Case f(0)
                    Case "units"
                        doc.Civil.Settings.DrawingSettings.UnitZoneSettings.DrawingUnits = [Enum].Parse(GetType(DrawingUnitType), f(1), True)
                    Case "layer"
                        Dim layer As New LayerTableRecord With {.Name = f(1)}
                        db.Layers.Add(layer)
                        If current OrElse db.Clayer.IsNull Then db.Clayer = layer.ObjectId
                    Case "style"
                        Dim style As New TextStyleTableRecord With {.Name = f(1), .TextSize = Number(f(2)),
                            .Annotative = If(f.Contains("annotative"), AnnotativeStates.True, AnnotativeStates.False)}
                        db.TextStyles.Add(style)
                        If current OrElse db.Textstyle.IsNull Then db.Textstyle = style.ObjectId
                    Case "network"
                        net = New Network With {.Name = f(1)}
                        doc.Civil.PipeNetworks.Add(net.ObjectId)
                    Case "pressurenetwork"
                        doc.Civil.PressurePipeNetworks.Add(New Network With {.Name = f(1)}.ObjectId)
                    Case "structure"
                        net.Structures.Add(New [Structure] With {.PartSizeName = f(1), .PartType = CInt(f(2))}.ObjectId)
                    Case "pipe"
                        net.Pipes.Add(New Pipe With {.PartSizeName = f(1), .Length2DCenterToCenter = Number(f(2)),
                            .Length3DCenterToCenter = Number(f(3)), .Length2DToInsideEdge = Number(f(4)), .Length3DToInsideEdge = Number(f(5))}.ObjectId)
                    Case Else
                        Throw New FormatException(fileName & ": unknown line: " & line)
                End Select
            Next
            MdiActiveDocument = doc
            Return doc
        End Function

        Private Shared Function Number(text As String) As Double
            Return Double.Parse(text, CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Enum OpenMode
        ForRead
        ForWrite
    End Enum

    Public Enum AnnotativeStates
        [True] = 0
        [False] = 1
        NotApplicable = 2
    End Enum

    Public Structure ObjectId
        Private ReadOnly target As DBObject

        Friend Sub New(target As DBObject)
            Me.target = target
        End Sub

        Public Shared ReadOnly Property Null As ObjectId

        Public ReadOnly Property IsNull As Boolean
            Get
                Return target Is Nothing
            End Get
        End Property

        ''' <summary>
        ''' Returns the object whatever the mode and with no transaction open, unlike AutoCAD, where
        ''' ObjectId.GetObject opens the object through the top transaction and throws when no
        ''' transaction is active.
        ''' </summary>
        Public Function GetObject(mode As OpenMode) As DBObject
            If target Is Nothing Then Throw New Runtime.Exception("eNullObjectId")
            Return target
        End Function
    End Structure

    Public Class ObjectIdCollection
        Inherits ObjectModel.Collection(Of ObjectId)
    End Class

    Public MustInherit Class DBObject
        Public Property Annotative As AnnotativeStates = AnnotativeStates.False

        Public ReadOnly Property ObjectId As ObjectId
            Get
                Return New ObjectId(Me)
            End Get
        End Property
    End Class

    Public MustInherit Class SymbolTable
        Inherits DBObject
        Implements IEnumerable(Of ObjectId)
        Private ReadOnly records As New List(Of SymbolTableRecord)

        Friend Sub Add(record As SymbolTableRecord)
            records.Add(record)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return records.Select(Function(r) r.ObjectId).GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class LayerTable
        Inherits SymbolTable
    End Class

    Public Class TextStyleTable
        Inherits SymbolTable
    End Class

    Public Class BlockTable
        Inherits SymbolTable
    End Class

    Public MustInherit Class SymbolTableRecord
        Inherits DBObject
        Public Property Name As String
    End Class

    Public Class LayerTableRecord
        Inherits SymbolTableRecord
    End Class

    Public Class TextStyleTableRecord
        Inherits SymbolTableRecord
        Public Property TextSize As Double
    End Class

    ''' <summary>A space of the drawing; enumerating it gives the ids of its entities.</summary>
    Public Class BlockTableRecord
        Inherits SymbolTableRecord
        Implements IEnumerable(Of ObjectId)
        Friend ReadOnly Entities As New List(Of Entity)

        Public Function AppendEntity(entity As Entity) As ObjectId
            Entities.Add(entity)
            entity.Owner = Me
            Return entity.ObjectId
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return Entities.Select(Function(e) e.ObjectId).GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public MustInherit Class Entity
        Inherits DBObject
        Friend Owner As BlockTableRecord
    End Class

    Public Class MText
        Inherits Entity
        Public Property Contents As String
        Public Property Location As Point3d
        Public Property Layer As String
        Public Property TextStyleId As ObjectId
        Public Property TextHeight As Double

        ''' <summary>Takes the current layer and text style of the active drawing.</summary>
        Public Sub SetDatabaseDefaults()
            ' Only the layer and text style are set, and they come from the active document; the
            ' AutoCAD SetDatabaseDefaults also sets colour, linetype, lineweight and other entity
            ' defaults.
            Dim db As Database = ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
            Layer = CType(db.Clayer.GetObject(OpenMode.ForRead), LayerTableRecord).Name
            TextStyleId = db.Textstyle
        End Sub
    End Class

    Public Class Database
        Friend ReadOnly Layers As New LayerTable
        Friend ReadOnly TextStyles As New TextStyleTable
        Private ReadOnly Blocks As New BlockTable
        Public ReadOnly Property LayerTableId As ObjectId = Layers.ObjectId
        Public ReadOnly Property TextStyleTableId As ObjectId = TextStyles.ObjectId
        Public ReadOnly Property BlockTableId As ObjectId = Blocks.ObjectId
        Public ReadOnly Property TransactionManager As New TransactionManager
        Public Property Clayer As ObjectId
        Public Property Textstyle As ObjectId
        Public ReadOnly Property CurrentSpaceId As ObjectId

        Public Sub New()
            Dim modelSpace As New BlockTableRecord With {.Name = "*Model_Space"}
            Blocks.Add(modelSpace)
            CurrentSpaceId = modelSpace.ObjectId
        End Sub
    End Class

    Public Class TransactionManager
        Public Function StartTransaction() As Transaction
            Return New Transaction
        End Function
    End Class

    ''' <summary>
    ''' Objects added to a transaction stay in the drawing only when it commits; disposing it
    ''' uncommitted takes them out again. Dispose may be called more than once.
    ''' </summary>
    Public Class Transaction
        Implements IDisposable
        Private ReadOnly created As New List(Of DBObject)
        Private ended As Boolean

        Public Function GetObject(id As ObjectId, mode As OpenMode, Optional openErased As Boolean = False) As DBObject
            ' Mode and openErased are ignored, so an object opened ForRead can still be changed,
            ' unlike AutoCAD, which throws eNotOpenForWrite on such a change.
            Return id.GetObject(mode)
        End Function

        Public Sub AddNewlyCreatedDBObject(obj As DBObject, add As Boolean)
            If add Then created.Add(obj)
        End Sub

        Public Sub Commit()
            ended = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' An uncommitted end only removes the entities that were added in it, and changes to
            ' existing objects stay; AutoCAD aborts every change made in the transaction.
            If Not ended Then
                For Each entity In created.OfType(Of Entity)()
                    entity.Owner?.Entities.Remove(entity)
                Next
            End If
            ended = True
        End Sub
    End Class

End Namespace

Namespace Autodesk.AutoCAD.EditorInput

    Public Enum PromptStatus
        OK
        Cancel
        None
    End Enum

    Public Class PromptPointOptions
        Public Sub New(message As String)
            Me.Message = message
        End Sub

        Public Property Message As String
        Public Property AllowNone As Boolean
    End Class

    Public Class PromptPointResult
        Friend Sub New(status As PromptStatus, value As Point3d)
            Me.Status = status
            Me.Value = value
        End Sub

        Public ReadOnly Property Status As PromptStatus
        Public ReadOnly Property Value As Point3d
    End Class

    ''' <summary>The command line: messages go to standard output, points come from standard input.</summary>
    Public Class Editor
        Public Sub WriteMessage(message As String)
            Console.Write(message)
        End Sub

        ''' <summary>
        ''' Reads "x,y" or "x,y,z". An empty line asks again unless AllowNone; the end of input
        ''' cancels.
        ''' </summary>
        Public Function GetPoint(options As PromptPointOptions) As PromptPointResult
            Do
                Console.Write(options.Message)
                Dim line As String = Console.ReadLine()
                If line Is Nothing Then Return New PromptPointResult(PromptStatus.Cancel, Nothing)
                If line.Trim() = "" Then
                    If options.AllowNone Then Return New PromptPointResult(PromptStatus.None, Nothing)
                    Continue Do
                End If
                Dim xyz(2) As Double
                Dim parts As String() = line.Split(","c)
                If parts.Length >= 2 AndAlso parts.Length <= 3 AndAlso
                    Enumerable.Range(0, parts.Length).All(Function(i) Double.TryParse(parts(i), NumberStyles.Float, CultureInfo.InvariantCulture, xyz(i))) Then
                    Return New PromptPointResult(PromptStatus.OK, New Point3d(xyz(0), xyz(1), xyz(2)))
                End If
                WriteMessage(vbLf & "Invalid point.")
            Loop
        End Function
    End Class

End Namespace

Namespace Autodesk.AutoCAD.Geometry

    Public Structure Point3d
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
    End Structure

End Namespace

Namespace Autodesk.AutoCAD.Runtime

    ''' <summary>Marks a method as the command typed under GlobalName.</summary>
    <AttributeUsage(AttributeTargets.Method)>
    Public Class CommandMethodAttribute
        Inherits Attribute

        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub

        Public ReadOnly Property GlobalName As String
    End Class

    Public Class Exception
        Inherits System.Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
