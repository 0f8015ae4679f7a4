Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.Civil.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.Civil
Imports Autodesk.Civil.DatabaseServices
Imports Autodesk.Civil.DatabaseServices.Styles
Imports Autodesk.Civil.Settings
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports ApplicationServices = Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD

''' <summary>
''' Shared read-only helpers for the active Civil 3D / AutoCAD drawing. Each helper opens and
''' commits its own short transaction.
''' </summary>
Public Class General


    ''' <summary>
    ''' Returns "m" for metre drawings and an apostrophe (the foot mark) for feet. Any other unit
    ''' type leaves the result Nothing, so callers building text from it must allow for that.
    ''' </summary>
    Public Shared Function GetDwgUnitsLength() As String
        'find drawing units from Civil 3D Settings
        Dim civDoc As CivilDocument = CivilApplication.ActiveDocument
        Dim unitsTxt As String = Nothing
        If civDoc.Settings.DrawingSettings.UnitZoneSettings.DrawingUnits = DrawingUnitType.Meters Then
            unitsTxt = "m"
        ElseIf civDoc.Settings.DrawingSettings.UnitZoneSettings.DrawingUnits = DrawingUnitType.Feet Then
            unitsTxt = "'"
        End If
        GetDwgUnitsLength = unitsTxt
    End Function

    Public Shared Function GetTextStyles() As List(Of String)
        'All Texts Styles
        Dim AllTextStyle As New List(Of String)
        Dim adoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = adoc.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            Dim ttable As TextStyleTable
            ttable = trans.GetObject(db.TextStyleTableId, OpenMode.ForWrite, False)
            ' ObjectId.GetObject opens the record through the top transaction started above, which
            ' is why each lookup stays inside the Using block.
            For Each tsid As ObjectId In ttable
                Dim ts As TextStyleTableRecord
                ts = TryCast(tsid.GetObject(OpenMode.ForRead), TextStyleTableRecord)
                If ts.Name.Length > 0 Then
                    ' Names containing a vertical bar come from externally referenced drawings.
                    ' Skipping them, along with empty names, leaves only the drawing's own styles.
                    If ts.Name.Contains("|") Then
                    Else
                        AllTextStyle.Add(ts.Name)
                    End If
                End If
            Next
            ' Sorted with the default string comparison, so callers get alphabetical order rather
            ' than table order.
            AllTextStyle.Sort()
            trans.Commit()
        End Using
        Return AllTextStyle
    End Function

    ''' <summary>
    ''' Scans every text style for a name equal to Name. If none matches, the result is
    ''' ObjectId.Null; if several could match, the last one visited wins.
    ''' </summary>
    Public Shared Function GetTextStyleID(ByVal Name As String) As ObjectId
        Dim TextStyleID As ObjectId = ObjectId.Null
        Dim adoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = adoc.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            Dim ttable As TextStyleTable
            ttable = trans.GetObject(db.TextStyleTableId, OpenMode.ForWrite, False)
            For Each tsid As ObjectId In ttable
                Dim ts As TextStyleTableRecord
                ts = TryCast(tsid.GetObject(OpenMode.ForRead), TextStyleTableRecord)
                If ts.Name = Name Then
                    TextStyleID = ts.ObjectId
                End If
            Next
            trans.Commit()
        End Using

        Return TextStyleID
    End Function

    ''' <summary>
    ''' txtid must refer to a text style record, since the TryCast result is used without a check.
    ''' Any state other than True or NotApplicable comes back as False.
    ''' </summary>
    Public Shared Function GetTextAnnotative(ByVal txtid As ObjectId) As AnnotativeStates
        'get annotative states
        Dim annotativeState As AnnotativeStates = AnnotativeStates.False
        Dim adoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = adoc.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction()
            Dim ts As TextStyleTableRecord
            ts = TryCast(txtid.GetObject(OpenMode.ForRead), TextStyleTableRecord)
            If ts.Annotative = AnnotativeStates.True Then
                annotativeState = AnnotativeStates.True
            End If
            If ts.Annotative = AnnotativeStates.NotApplicable Then
                annotativeState = AnnotativeStates.NotApplicable
            End If
            trans.Commit()
        End Using
        Return annotativeState
    End Function

    ''' <summary>
    ''' Returns the style's fixed height. A TextSize of 0 means the style has no fixed height, and
    ''' callers receive that 0 unchanged.
    ''' </summary>
    Public Shared Function GetTextStyleTextHeight(ByVal txtid As ObjectId) As Double
        'get text style text height
        Dim TextHt As Double = 0
        Dim adoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = adoc.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction
            Dim ts As TextStyleTableRecord
            ts = TryCast(txtid.GetObject(OpenMode.ForRead), TextStyleTableRecord)
            TextHt = ts.TextSize
            trans.Commit()
        End Using
        Return TextHt
    End Function

    ''' <summary>
    ''' Follows the same pattern as GetTextStyles, applied to the layer table: empty and
    ''' vertical-bar (xref) names are skipped and the rest are returned sorted.
    ''' </summary>
    Public Shared Function GetLayers() As List(Of String)
        'find and return layers in drawing
        Dim CurrentDocLayers As New List(Of String)
        Dim adoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = adoc.Database
        Using trans As Transaction = db.TransactionManager.StartTransaction
            Dim lt As LayerTable
            ' The table is only enumerated here. Each layer record is then opened for read through
            ' the same transaction.
            lt = trans.GetObject(db.LayerTableId, OpenMode.ForWrite, False)
            For Each objId As ObjectId In lt
                Dim ltr As LayerTableRecord
                ltr = TryCast(objId.GetObject(OpenMode.ForRead), LayerTableRecord)
                If ltr.Name.Length > 0 Then
                    If ltr.Name.Contains("|") Then

                    Else
                        CurrentDocLayers.Add(ltr.Name)
                    End If
                End If
            Next
            CurrentDocLayers.Sort()
            trans.Commit()
        End Using
        Return CurrentDocLayers
    End Function

End Class
