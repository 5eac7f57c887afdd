' Stand-in for AutoCAD's type library (namespace AutoCAD): the types and members that F_Base calls.
' Below the interfaces, a plain stand-in for one running AutoCAD (ProgId AutoCAD.Application), which
' isn't rebuilt here: it draws nothing. It keeps the drawing that the calls make, for as long as the
' program runs, and writes one line to standard output for each call it gets, with the values it was
' given; on Regen, one line for each entity the drawing then holds.
Imports System.Runtime.InteropServices

Namespace AutoCAD

    Public Enum AcRegenType
        acActiveViewport = 0
        acAllViewports = 1
    End Enum

    Public Interface AcadApplication
        ReadOnly Property ActiveDocument As AcadDocument
    End Interface

    Public Interface AcadDocument
        ReadOnly Property ModelSpace As AcadModelSpace
        Property ActiveViewport As AcadViewport
        Sub Regen(ByVal WhichViewports As AcRegenType)
    End Interface

    Public Interface AcadModelSpace
        Inherits IEnumerable
        Function AddLightWeightPolyline(ByVal VerticesList As Object) As AcadEntity
        Function AddRegion(ByVal ObjectList As Object) As Object
        Function AddRevolvedSolid(ByVal Profile As Object, ByVal AxisPoint As Object, ByVal AxisDir As Object, ByVal Angle As Double) As Acad3DSolid
        Function AddCylinder(ByVal Center As Object, ByVal Radius As Double, ByVal Height As Double) As Acad3DSolid
    End Interface

    Public Interface AcadEntity
        Sub Delete()
    End Interface

    Public Interface AcadRegion
        Inherits AcadEntity
    End Interface

    Public Interface Acad3DSolid
        Inherits AcadEntity
        Sub Rotate3D(ByVal Point1 As Object, ByVal Point2 As Object, ByVal RotationAngle As Double)
    End Interface

    Public Interface AcadViewport
        Property Direction As Object
    End Interface

    <ProgId("AutoCAD.Application")>
    Public Class Application
        Implements AcadApplication
        ' One running AutoCAD: every CreateObject reaches the same drawing.
        Private Shared ReadOnly drawing As New Document()

        Public ReadOnly Property ActiveDocument As AcadDocument Implements AcadApplication.ActiveDocument
            Get
                Return drawing
            End Get
        End Property

        ''' <summary>Writes one line of what the stand-in was asked to do.</summary>
        Friend Shared Sub Log(ByVal line As String)
            Console.WriteLine("AutoCAD: " & line)
        End Sub

        ''' <summary>A point or a list of coordinates as it was given, e.g. "-1;-1;1".</summary>
        Friend Shared Function Values(ByVal list As Object) As String
            Return String.Join(";", CType(list, IEnumerable).Cast(Of Object))
        End Function
    End Class

    Public Class Document
        Implements AcadDocument
        Private ReadOnly space As New ModelSpace()
        Private view As AcadViewport = New Viewport()

        Public ReadOnly Property ModelSpace As AcadModelSpace Implements AcadDocument.ModelSpace
            Get
                Return space
            End Get
        End Property

        Public Property ActiveViewport As AcadViewport Implements AcadDocument.ActiveViewport
            Get
                Return view
            End Get
            Set(value As AcadViewport)
                view = value
                Application.Log("ActiveViewport, direction " & Application.Values(value.Direction))
            End Set
        End Property

        Public Sub Regen(ByVal WhichViewports As AcRegenType) Implements AcadDocument.Regen
            Application.Log("Regen " & WhichViewports.ToString())
            For Each item As Entity In space
                Application.Log("  " & item.Text)
            Next
        End Sub
    End Class

    Public Class ModelSpace
        Implements AcadModelSpace
        Private ReadOnly items As New List(Of Entity)
        Private made As Integer

        ''' <summary>Puts an entity into the drawing, numbered in the order it was made.</summary>
        Private Function Add(Of T As Entity)(ByVal item As T, ByVal request As String, ByVal kind As String, ByVal given As String) As T
            made += 1
            item.Owner = Me
            item.Text = kind & " #" & made & " " & given
            items.Add(item)
            Application.Log(request & " " & given & " -> " & item.Text)
            Return item
        End Function

        Friend Sub Remove(ByVal item As Entity)
            items.Remove(item)
        End Sub

        Public Function AddLightWeightPolyline(ByVal VerticesList As Object) As AcadEntity Implements AcadModelSpace.AddLightWeightPolyline
            Return Add(New Entity, "AddLightWeightPolyline", "Polyline", Application.Values(VerticesList))
        End Function

        ''' <summary>One region bounded by the given curves, returned in an array as AutoCAD does.</summary>
        Public Function AddRegion(ByVal ObjectList As Object) As Object Implements AcadModelSpace.AddRegion
            Dim curves = String.Join(", ", CType(ObjectList, IEnumerable).Cast(Of Entity).Select(Function(c) "(" & c.Text & ")"))
            Return New AcadRegion() {Add(New Region, "AddRegion", "Region", "of " & curves)}
        End Function

        Public Function AddRevolvedSolid(ByVal Profile As Object, ByVal AxisPoint As Object, ByVal AxisDir As Object, ByVal Angle As Double) As Acad3DSolid Implements AcadModelSpace.AddRevolvedSolid
            Dim given = "(" & CType(Profile, Entity).Text & ") about " & Application.Values(AxisPoint) & " direction " & Application.Values(AxisDir) & " by " & Angle
            Return Add(New Solid, "AddRevolvedSolid", "3DSolid", "revolved " & given)
        End Function

        Public Function AddCylinder(ByVal Center As Object, ByVal Radius As Double, ByVal Height As Double) As Acad3DSolid Implements AcadModelSpace.AddCylinder
            Return Add(New Solid, "AddCylinder", "3DSolid", "cylinder centre " & Application.Values(Center) & " radius " & Radius & " height " & Height)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class Entity
        Implements AcadEntity
        Friend Owner As ModelSpace
        ''' <summary>What the entity is and how it was made, e.g. "Polyline #1 0;0;10;0".</summary>
        Friend Text As String

        Public Sub Delete() Implements AcadEntity.Delete
            Owner.Remove(Me)
            Application.Log("Delete " & Text)
        End Sub
    End Class

    Public Class Region
        Inherits Entity
        Implements AcadRegion
    End Class

    Public Class Solid
        Inherits Entity
        Implements Acad3DSolid

        Public Sub Rotate3D(ByVal Point1 As Object, ByVal Point2 As Object, ByVal RotationAngle As Double) Implements Acad3DSolid.Rotate3D
            Dim given = " rotated about " & Application.Values(Point1) & " - " & Application.Values(Point2) & " by " & RotationAngle
            Application.Log("Rotate3D " & Text & given)
            Text &= given
        End Sub
    End Class

    Public Class Viewport
        Implements AcadViewport
        Private towards As Object = New Double() {0, 0, 1}

        Public Property Direction As Object Implements AcadViewport.Direction
            Get
                Return towards
            End Get
            Set(value As Object)
                towards = value
                Application.Log("Direction " & Application.Values(value))
            End Set
        End Property
    End Class

End Namespace
