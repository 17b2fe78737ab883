' Stand-in for the AutoCAD API: only the members that the MEMORIALINCRA and CONVUTMGEO plug-ins call.
' The drawing is a list of objects; points are typed at the prompt as "x,y", and an object is
' selected by the number that the stand-in printed when it was added.
Imports System.Globalization
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Namespace Autodesk.AutoCAD.Runtime
    Public Interface IExtensionApplication
        Sub Initialize()
        Sub Terminate()
    End Interface

    ''' <summary>
    ''' Names a command; the stand-in CAD reads the name from the attribute's data.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Method)>
    Public Class CommandMethodAttribute
        Inherits Attribute
        Public Sub New(globalName As String)
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.ApplicationServices
    Public Class Application
        Public Shared ReadOnly Property DocumentManager As New DocumentCollection

        Public Shared Sub ShowModalDialog(formToShow As System.Windows.Forms.Form)
            formToShow.ShowDialog()
        End Sub
    End Class

    ''' <summary>
    ''' The stand-in has one open drawing.
    ''' </summary>
    Public Class DocumentCollection
        Public ReadOnly Property MdiActiveDocument As New Document
    End Class

    Public Class Document
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property Editor As EditorInput.Editor

        Public Sub New()
            Editor = New EditorInput.Editor(Database)
        End Sub
    End Class
End Namespace

Namespace Autodesk.AutoCAD.EditorInput
    Public Enum PromptStatus
        OK
        Cancel
    End Enum

    Public Class PromptResult
        Public Property Status As PromptStatus = PromptStatus.Cancel
    End Class

    Public Class PromptPointResult
        Inherits PromptResult
        Public Property Value As Point3d
    End Class

    Public Class PromptEntityResult
        Inherits PromptResult
        Public Property ObjectId As ObjectId
    End Class

    Public Class Editor
        Private ReadOnly Drawing As Database

        Friend Sub New(drawing As Database)
            Me.Drawing = drawing
        End Sub

        ''' <summary>
        ''' Reads "x,y" typed at the prompt; anything else cancels.
        ''' </summary>
        Public Function GetPoint(message As String) As PromptPointResult
            Console.Write(message)
            Dim xy() As String = If(Console.ReadLine(), "").Split(","c)
            Dim x, y As Double
            Dim result As New PromptPointResult
            If xy.Length = 2 AndAlso Double.TryParse(xy(0), NumberStyles.Float, CultureInfo.InvariantCulture, x) AndAlso
               Double.TryParse(xy(1), NumberStyles.Float, CultureInfo.InvariantCulture, y) Then
                result.Status = PromptStatus.OK
                result.Value = New Point3d(x, y, 0)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Reads the number of one of the drawing's entities; anything else cancels.
        ''' </summary>
        Public Function GetEntity(message As String) As PromptEntityResult
            Console.Write(message)
            Dim number As Integer
            Dim result As New PromptEntityResult
            If Integer.TryParse(Console.ReadLine(), number) AndAlso number > 0 AndAlso number < Drawing.Objects.Count Then
                result.Status = PromptStatus.OK
                result.ObjectId = New ObjectId(number)
            End If
            Return result
        End Function
    End Class
End Namespace

Namespace Autodesk.AutoCAD.Geometry
    Public Structure Point3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double

        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x
            Me.Y = y
            Me.Z = z
        End Sub

        Public Overrides Function ToString() As String
            Return String.Format(CultureInfo.InvariantCulture, "({0},{1},{2})", X, Y, Z)
        End Function
    End Structure
End Namespace

Namespace Autodesk.AutoCAD.DatabaseServices
    Public Enum OpenMode
        ForRead
        ForWrite
    End Enum

    ''' <summary>
    ''' An object's number in the drawing.
    ''' </summary>
    Public Structure ObjectId
        Friend ReadOnly Number As Integer

        Friend Sub New(number As Integer)
            Me.Number = number
        End Sub
    End Structure

    Public Class DBObject
    End Class

    Public Class Entity
        Inherits DBObject
    End Class

    Public Class DBPoint
        Inherits Entity
        Public Property Position As Point3d

        Public Sub New(position As Point3d)
            Me.Position = position
        End Sub

        Public Overrides Function ToString() As String
            Return "Ponto " & Position.ToString()
        End Function
    End Class

    ''' <summary>
    ''' The drawing: its objects by number, the model space first.
    ''' </summary>
    Public Class Database
        Friend ReadOnly Objects As New List(Of DBObject)
        Public ReadOnly Property CurrentSpaceId As New ObjectId(0)
        Public ReadOnly Property TransactionManager As TransactionManager

        Public Sub New()
            Objects.Add(New BlockTableRecord(Me))
            TransactionManager = New TransactionManager(Me)
        End Sub
    End Class

    Public Class TransactionManager
        Private ReadOnly Drawing As Database

        Friend Sub New(drawing As Database)
            Me.Drawing = drawing
        End Sub

        Public Function StartTransaction() As Transaction
            Return New Transaction(Drawing)
        End Function
    End Class

    ''' <summary>
    ''' Changes go straight into the drawing, so there is nothing to commit or to undo.
    ''' </summary>
    Public Class Transaction
        Implements IDisposable
        Private ReadOnly Drawing As Database

        Friend Sub New(drawing As Database)
            Me.Drawing = drawing
        End Sub

        Public Function GetObject(id As ObjectId, mode As OpenMode) As DBObject
            Return Drawing.Objects(id.Number)
        End Function

        Public Sub AddNewlyCreatedDBObject(obj As DBObject, add As Boolean)
        End Sub

        Public Sub Commit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class BlockTableRecord
        Inherits DBObject
        Private ReadOnly Drawing As Database

        Friend Sub New(drawing As Database)
            Me.Drawing = drawing
        End Sub

        ''' <summary>
        ''' Adds the entity to the drawing and prints it with the number that selects it.
        ''' </summary>
        Public Function AppendEntity(entity As Entity) As ObjectId
            Drawing.Objects.Add(entity)
            Console.WriteLine((Drawing.Objects.Count - 1) & ": " & entity.ToString())
            Return New ObjectId(Drawing.Objects.Count - 1)
        End Function
    End Class
End Namespace
