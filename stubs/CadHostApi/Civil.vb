' Stand-in for the CAD host's .NET API (the Civil 3D part), not the host itself: the pipe network
' data of the in-memory drawing that the AutoCAD part reads, with only the members BRIVERIA calls.
Imports Autodesk.AutoCAD.DatabaseServices

Namespace Autodesk.Civil
    Public Enum DrawingUnitType
        Feet
        Meters
    End Enum
End Namespace

Namespace Autodesk.Civil.Settings
    Public Class SettingsRoot
        Public ReadOnly Property DrawingSettings As New SettingsDrawing
    End Class

    Public Class SettingsDrawing
        Public ReadOnly Property UnitZoneSettings As New SettingsUnitZone
    End Class

    Public Class SettingsUnitZone
        Public Property DrawingUnits As DrawingUnitType
    End Class
End Namespace

Namespace Autodesk.Civil.ApplicationServices
    Public Class CivilApplication
        Public Shared ReadOnly Property ActiveDocument As CivilDocument
            Get
                Return Global.Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Civil
            End Get
        End Property
    End Class

    Public Class CivilDocument
        Public ReadOnly Property Settings As New Settings.SettingsRoot
        Friend ReadOnly PipeNetworks As New ObjectIdCollection
        Friend ReadOnly PressurePipeNetworks As New ObjectIdCollection

        Public Function GetPipeNetworkIds() As ObjectIdCollection
            Return PipeNetworks
        End Function

        Public Function GetPressurePipeNetworkIds() As ObjectIdCollection
            Return PressurePipeNetworks
        End Function
    End Class
End Namespace

Namespace Autodesk.Civil.DatabaseServices
    Public Class Network
        Inherits DBObject
        Public Property Name As String
        Friend ReadOnly Structures As New ObjectIdCollection
        Friend ReadOnly Pipes As New ObjectIdCollection

        Public Function GetStructureIds() As ObjectIdCollection
            Return Structures
        End Function

        Public Function GetPipeIds() As ObjectIdCollection
            Return Pipes
        End Function
    End Class

    Public MustInherit Class Part
        Inherits DBObject
        Public Property PartSizeName As String
    End Class

    Public Class [Structure]
        Inherits Part
        Public Property PartType As Integer
    End Class

    Public Class Pipe
        Inherits Part
        ''' <summary>
        ''' In this stub the four lengths are plain settable values that the drawing reader fills
        ''' in. In Civil 3D they are read-only and derived from the pipe's geometry.
        ''' </summary>
        Public Property Length2DCenterToCenter As Double
        Public Property Length3DCenterToCenter As Double
        Public Property Length2DToInsideEdge As Double
        Public Property Length3DToInsideEdge As Double
    End Class
End Namespace
