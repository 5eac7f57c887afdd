' Stand-in for AutoCAD's type library (namespace AutoCAD): the types and members that F_Base calls.
' AutoCAD hands these objects in and isn't rebuilt here, so they are interfaces only.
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

End Namespace
