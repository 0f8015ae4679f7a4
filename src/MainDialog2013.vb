' Builds a text summary of the pipe networks in the active Civil 3D drawing and lets the user
' place it as MTEXT. Loading the form fills the layer and text style lists. If the drawing has no
' pipe networks, it closes the form. Choosing one of four length-type radio buttons runs
' GatherPipeNetworkData, which writes the shared reportTxt and shows it in tbxReport. The caps and
' structure-type check boxes change the shown text, starting from reportTxt, so a report must be
' gathered first. btnCreate passes tbxReport's text and the chosen style, layer and height to
' ReportMTEXT, which asks for a point and adds the MTEXT to the current space.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.Civil.ApplicationServices
Imports Autodesk.Civil.DatabaseServices
Imports Autodesk.Civil

Public Class MainDialog2013
    ''' <summary>
    ''' Holds the last report built by GatherPipeNetworkData in its original case; the display
    ''' handlers derive tbxReport's text from it. Because it is Shared it is not tied to one dialog
    ''' instance, so Load clears it to keep a report from an earlier dialog from showing in a new
    ''' one.
    ''' </summary>
    Private Shared reportTxt As String = Nothing

    ''' <summary>
    ''' Fills the layer and text style lists with the drawing's current layer and style preselected,
    ''' then checks that at least one pipe network exists; with none, the user is told and the form
    ''' closes, so no report can be gathered.
    ''' </summary>
    Private Sub MainDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Cleared so the handlers that test reportTxt against Nothing do nothing until a length
        ' type is picked.
        reportTxt = Nothing

        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database
        Dim doc As CivilDocument = Autodesk.Civil.ApplicationServices.CivilApplication.ActiveDocument

        Using tr As Autodesk.AutoCAD.DatabaseServices.Transaction = db.TransactionManager.StartTransaction

            'Gather layers selected text styles
            Dim currentLayer As Autodesk.AutoCAD.DatabaseServices.LayerTableRecord = TryCast(db.Clayer.GetObject(OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.LayerTableRecord)
            Me.cbxLayer.DataSource = General.GetLayers()
            ' Setting Text after DataSource selects the drawing's current layer in the list.
            Me.cbxLayer.Text = currentLayer.Name

            Dim currentStyle As Autodesk.AutoCAD.DatabaseServices.TextStyleTableRecord = TryCast(db.Textstyle.GetObject(OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.TextStyleTableRecord)
            Me.cbxStyle.DataSource = General.GetTextStyles()
            ' Assigning the style list and text can raise cbxStyle_SelectedIndexChanged, which
            ' fills the height box from the chosen style.
            Me.cbxStyle.Text = currentStyle.Name


            'Gather information on networks
            '----------------------------------------------
            'Gather pipe network information
            Dim networkIds As ObjectIdCollection = doc.GetPipeNetworkIds
            ' An empty collection means no report is possible; the transaction is dropped and the
            ' form closed before any radio button can be used.
            If networkIds.Count = 0 Then
                MsgBox("Current drawing does not have any pipe networks, exiting command... ")
                tr.Dispose()
                Close()
                Exit Sub
            End If
            tr.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' The four radio-button handlers share one pattern: on the button that became checked, clear
    ''' the other three, rebuild the report with that button's length type (1 here, 2D center to
    ''' center) and, when all caps is on, replace the shown text with the upper-cased report.
    ''' Unchecking also raises the event, but the Checked test makes that call do nothing.
    ''' </summary>
    Private Sub rb2DCenCen_CheckedChanged(sender As Object, e As EventArgs) Handles rb2DCenCen.CheckedChanged
        If rb2DCenCen.Checked Then
            rb2DEdEd.Checked = False
            rb3DCenCen.Checked = False
            rb3DEdEd.Checked = False

            GatherPipeNetworkData(1)

            ' In VB, comparing a String with Nothing is also true for an empty string, so this
            ' test skips both an unset and an empty report.
            If Not reportTxt = Nothing Then
                If cbxAllCaps.Checked Then
                    tbxReport.Text = reportTxt.ToUpper
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the 2D center handler but with length type 2, 3D center to center.
    ''' </summary>
    Private Sub rb3DCenCen_CheckedChanged(sender As Object, e As EventArgs) Handles rb3DCenCen.CheckedChanged
        If rb3DCenCen.Checked Then
            rb2DEdEd.Checked = False
            rb2DCenCen.Checked = False
            rb3DEdEd.Checked = False

            GatherPipeNetworkData(2)

            If Not reportTxt = Nothing Then
                If cbxAllCaps.Checked Then
                    tbxReport.Text = reportTxt.ToUpper
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern with length type 3, 2D inside edge to inside edge.
    ''' </summary>
    Private Sub rb2DEdEd_CheckedChanged(sender As Object, e As EventArgs) Handles rb2DEdEd.CheckedChanged
        If rb2DEdEd.Checked Then
            rb3DCenCen.Checked = False
            rb2DCenCen.Checked = False
            rb3DEdEd.Checked = False

            GatherPipeNetworkData(3)

            If Not reportTxt = Nothing Then
                If cbxAllCaps.Checked Then
                    tbxReport.Text = reportTxt.ToUpper
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern with length type 4, 3D inside edge to inside edge.
    ''' </summary>
    Private Sub rb3DEdEd_CheckedChanged(sender As Object, e As EventArgs) Handles rb3DEdEd.CheckedChanged
        If rb3DEdEd.Checked Then
            rb3DCenCen.Checked = False
            rb2DCenCen.Checked = False
            rb2DEdEd.Checked = False

            GatherPipeNetworkData(4)

            If Not reportTxt = Nothing Then
                If cbxAllCaps.Checked Then
                    tbxReport.Text = reportTxt.ToUpper
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the report for whichever length type is checked so the per-size structure counts
    ''' appear or disappear; both branches make the same calls because GatherPipeNetworkData reads
    ''' cbxStructureType itself. Nothing happens before a first report exists, so ticking the box
    ''' early only takes effect on the next length choice.
    ''' </summary>
    Private Sub cbxStructureType_CheckedChanged(sender As Object, e As EventArgs) Handles cbxStructureType.CheckedChanged
        If Not reportTxt = Nothing Then
            If cbxStructureType.Checked Then
                If rb2DCenCen.Checked = True Then
                    GatherPipeNetworkData(1)
                End If
                If rb3DCenCen.Checked = True Then
                    GatherPipeNetworkData(2)
                End If
                If rb2DEdEd.Checked = True Then
                    GatherPipeNetworkData(3)
                End If
                If rb3DEdEd.Checked = True Then
                    GatherPipeNetworkData(4)
                End If
            Else
                If rb2DCenCen.Checked = True Then
                    GatherPipeNetworkData(1)
                End If
                If rb3DCenCen.Checked = True Then
                    GatherPipeNetworkData(2)
                End If
                If rb2DEdEd.Checked = True Then
                    GatherPipeNetworkData(3)
                End If
                If rb3DEdEd.Checked = True Then
                    GatherPipeNetworkData(4)
                End If
            End If
            ' GatherPipeNetworkData shows reportTxt in its gathered case, so upper case is applied
            ' again here.
            If cbxAllCaps.Checked Then
                tbxReport.Text = reportTxt.ToUpper
            End If
        End If
    End Sub


    ''' <summary>
    ''' Switches between the report as gathered and its upper-case form; reportTxt itself is never
    ''' changed, so unticking restores the original case.
    ''' </summary>
    Private Sub cbxAllCaps_CheckedChanged(sender As Object, e As EventArgs) Handles cbxAllCaps.CheckedChanged
        If Not reportTxt = Nothing Then
            If cbxAllCaps.Checked Then
                tbxReport.Text = reportTxt.ToUpper
            Else
                tbxReport.Text = reportTxt
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any edit of the report box is replaced by reportTxt in the case chosen by cbxAllCaps, so the
    ''' box cannot be changed by hand once a report exists. Setting Text to the value it already
    ''' holds raises no further TextChanged, which ends the chain after one reassignment.
    ''' </summary>
    Private Sub tbxReport_TextChanged(sender As Object, e As EventArgs) Handles tbxReport.TextChanged
        If Not reportTxt = Nothing Then
            If cbxAllCaps.Checked Then
                tbxReport.Text = reportTxt.ToUpper
            Else
                tbxReport.Text = reportTxt
            End If
        End If
    End Sub

    ''' <summary>
    ''' A lone decimal point becomes "0." so the box holds a number from the first keystroke;
    ''' selecting from MaxLength, past the end of the text, puts the caret after the new text.
    ''' </summary>
    Private Sub tbxTxtHt_TextChanged(sender As Object, e As EventArgs) Handles tbxTxtHt.TextChanged
        If tbxTxtHt.Text = "." Then
            tbxTxtHt.Text = "0."
            tbxTxtHt.Select(tbxTxtHt.MaxLength, 0)
        End If
    End Sub

    ''' <summary>
    ''' Only letters are blocked; digits, signs, separators and other symbols still reach the box,
    ''' which is why ReportMTEXT checks IsNumeric before converting.
    ''' </summary>
    Private Sub tbxTxtHt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbxTxtHt.KeyPress
        e.Handled = Char.IsLetter(e.KeyChar)
    End Sub
    Private Sub cbxStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxStyle.SelectedIndexChanged
        ' For an annotative style the height box is locked and holds the word Annotative, which
        ' ReportMTEXT tests for.
        If General.GetTextAnnotative(General.GetTextStyleID(Me.cbxStyle.Text)) = AnnotativeStates.True Then
            tbxTxtHt.Enabled = False
            tbxTxtHt.Text = "Annotative"
        Else
            tbxTxtHt.Enabled = True
            tbxTxtHt.Text = CStr(General.GetTextStyleTextHeight(General.GetTextStyleID(Me.cbxStyle.Text)))
            ' A style stored with height 0 is shown as 1.0, so the MTEXT gets a nonzero height
            ' unless the user types another value.
            If CDbl(Me.tbxTxtHt.Text) = 0 Then
                Me.tbxTxtHt.Text = "1.0"
            End If
        End If
    End Sub

    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        ' Close runs after ReportMTEXT whatever it did, so a cancelled point pick or a refused
        ' height still ends the dialog without MTEXT.
        ReportMTEXT()
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Using myHelp As New Help
            ' ShowModalDialog shows the Help form modally over AutoCAD; Using disposes it once it
            ' closes.
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(myHelp)
        End Using
    End Sub
#Region "Gather Pipe Network Data"
    ''' <summary>
    ''' Builds the whole report into reportTxt and shows it in tbxReport. For each network it lists
    ''' the structure count, the count of each structure size when cbxStructureType is ticked, and
    ''' the summed length of each pipe size. After the networks it adds the total structure count,
    ''' optional totals per structure size, totals per pipe size over all networks, and a note
    ''' naming the length type. PipeLengthType 1 and 2 are 2D and 3D center to center, 3 and 4 are
    ''' 2D and 3D inside edge; any other value leaves every length at 0 and adds no note.
    ''' </summary>
    Private Sub GatherPipeNetworkData(ByVal PipeLengthType As Integer)
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database
        Dim doc As CivilDocument = Autodesk.Civil.ApplicationServices.CivilApplication.ActiveDocument

        Dim totalStructures As Integer = 0
        ' Distinct pipe and structure sizes over all networks, filled during the network loop and
        ' walked again for the grand totals.
        Dim pipeSizesDone As New Collections.Generic.List(Of String)
        Dim structSizesDone As New Collections.Generic.List(Of String)

        Using tr As Autodesk.AutoCAD.DatabaseServices.Transaction = db.TransactionManager.StartTransaction

            'Gather layers selected text styles
            Dim currentLayer As Autodesk.AutoCAD.DatabaseServices.LayerTableRecord = TryCast(db.Clayer.GetObject(OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.LayerTableRecord)
            ' Each run reloads both lists and resets them to the drawing's current layer and
            ' style, so a choice made there before switching length type is replaced.
            Me.cbxLayer.DataSource = General.GetLayers()
            Me.cbxLayer.Text = currentLayer.Name

            Dim currentStyle As Autodesk.AutoCAD.DatabaseServices.TextStyleTableRecord = TryCast(db.Textstyle.GetObject(OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.TextStyleTableRecord)
            Me.cbxStyle.DataSource = General.GetTextStyles()
            Me.cbxStyle.Text = currentStyle.Name

            'Gather information on networks
            '----------------------------------------------
            'Gather pipe network information
            Dim networkIds As ObjectIdCollection = doc.GetPipeNetworkIds
            ' Assigning rather than appending starts each run from a fresh report, so changing
            ' options never stacks one report on another.
            reportTxt = "Number of Pipe Networks: " & networkIds.Count
            For Each netw As ObjectId In networkIds
                Dim curNetwork As Network
                Dim message As String = Nothing
                curNetwork = TryCast(netw.GetObject(OpenMode.ForRead), Network)
                message = vbCrLf & vbCrLf & "Network: " & curNetwork.Name & vbCrLf
                'Gather counts of structures
                Dim structIds As ObjectIdCollection = curNetwork.GetStructureIds
                message = message & "Number of structures: " & structIds.Count
                ' Structures from all networks are added up for the total number of structures.
                totalStructures += structIds.Count
                'Gather counts of structure types
                If cbxStructureType.Checked Then
                    Dim structTyp As New Collections.Generic.List(Of String)
                    For Each iStructId As ObjectId In structIds
                        Dim iStructure As [Structure]
                        iStructure = TryCast(iStructId.GetObject(OpenMode.ForRead), [Structure])
                        'Part is not a InvertPoint; do not try to find information on the part.
                        If Not iStructure.PartType = 101 Then
                            ' Only structures that pass the PartType 101 test reach here; the ones
                            ' left out still count in structIds.Count and so in the network and
                            ' grand totals.
                            Dim structSize As String = iStructure.PartSizeName
                            ' sDone counts how often structSize is already in structTyp, and the
                            ' size is added only at zero, so each size appears once per network;
                            ' the empty-list branch adds the first size directly.
                            Dim sDone As Integer = 0
                            If Not structTyp.Count = 0 Then
                                For Each sizeName In structTyp
                                    If sizeName = structSize Then
                                        sDone = sDone + 1
                                    End If
                                Next
                                If sDone = 0 Then
                                    structTyp.Add(structSize)
                                End If
                            Else
                                structTyp.Add(structSize)
                            End If
                            Dim secDone As Integer = 0
                            ' structSizesDone collects the distinct structure sizes across all
                            ' networks. The totals after the network loop use it.
                            If Not structSizesDone.Count = 0 Then
                                For Each sizeName In structSizesDone
                                    If sizeName = structSize Then
                                        secDone = secDone + 1
                                    End If
                                Next
                                If secDone = 0 Then
                                    structSizesDone.Add(structSize)
                                End If
                            Else
                                structSizesDone.Add(structSize)
                            End If
                        End If
                    Next
                    ' List.Sort compares the names as text, not as numbers, so a size name
                    ' starting with "12" sorts before one starting with "8".
                    structTyp.Sort()
                    'Gather count of each structure type
                    For Each sizeName In structTyp
                        ' Each size is counted by a fresh pass over all of the network's
                        ' structures, using the same PartType test so the counts match the size
                        ' list.
                        Dim structCount As Integer = 0
                        For Each iStructId As ObjectId In structIds
                            Dim iStructure As [Structure]
                            iStructure = TryCast(iStructId.GetObject(OpenMode.ForRead), [Structure])
                            'Part is not a InvertPoint; do not try to find information on the part.
                            If Not iStructure.PartType = 101 Then
                                Dim structSize As String = iStructure.PartSizeName
                                If sizeName = structSize Then
                                    structCount = structCount + 1
                                End If
                            End If
                        Next
                        'add structure count to message string
                        message = message & vbCrLf & "Structure Count for " & sizeName & ": " & structCount
                    Next
                End If
                'Gather counts of pipes
                Dim pipeIds As ObjectIdCollection = curNetwork.GetPipeIds
                ' Distinct pipe sizes for this network, built with the same count-then-add pattern
                ' as structTyp; every pipe is included, with no type filter.
                Dim pipeTyp As New Collections.Generic.List(Of String)
                For Each pipeId As ObjectId In pipeIds
                    Dim ipipe As Pipe
                    ipipe = TryCast(pipeId.GetObject(OpenMode.ForRead), Pipe)
                    Dim pipeSize As String = ipipe.PartSizeName
                    Dim pDone As Integer = 0
                    If Not pipeTyp.Count = 0 Then
                        For Each item In pipeTyp
                            If item = pipeSize Then
                                pDone = pDone + 1
                            End If
                        Next
                        If pDone = 0 Then
                            pipeTyp.Add(pipeSize)
                        End If
                    Else
                        pipeTyp.Add(pipeSize)
                    End If
                    Dim secondPipeDone As Integer = 0
                    ' pipeSizesDone collects the distinct pipe sizes across all networks. The totals
                    ' after the network loop use it.
                    If Not pipeSizesDone.Count = 0 Then
                        For Each item In pipeSizesDone
                            If item = pipeSize Then
                                secondPipeDone = secondPipeDone + 1
                            End If
                        Next
                        If secondPipeDone = 0 Then
                            pipeSizesDone.Add(pipeSize)
                        End If
                    Else
                        pipeSizesDone.Add(pipeSize)
                    End If
                Next
                pipeTyp.Sort()
                'Gather count of each pipe type
                For Each item In pipeTyp
                    ' Each pipe's length is rounded to two places before it is added, so the sum
                    ' is of rounded values: two pipes of 10.004 give 10 + 10 = 20, while rounding
                    ' their raw sum of 20.008 would give 20.01.
                    Dim length As Double = 0.0
                    For Each pipeId As ObjectId In pipeIds
                        Dim ipipe As Pipe
                        ipipe = TryCast(pipeId.GetObject(OpenMode.ForRead), Pipe)
                        Dim pipeSize As String = ipipe.PartSizeName
                        If item = pipeSize Then
                            If PipeLengthType = 1 Then 'Key note 1 is 2D Center of center
                                length = length + Math.Round(ipipe.Length2DCenterToCenter, 2)
                            ElseIf PipeLengthType = 2 Then 'Key note 2 is 3D Center of center
                                length = length + Math.Round(ipipe.Length3DCenterToCenter, 2)
                            ElseIf PipeLengthType = 3 Then 'Key note 3 is 2D Inside edge of structure
                                length = length + Math.Round(ipipe.Length2DToInsideEdge, 2)
                            ElseIf PipeLengthType = 4 Then 'Key note 4 is 3D Inside edge of structure
                                length = length + Math.Round(ipipe.Length3DToInsideEdge, 2)
                            End If
                        End If
                    Next
                    ' The Double is joined with &, so it uses default formatting for the current
                    ' culture, followed by the text General.GetDwgUnitsLength returns.
                    message = message & vbCrLf & "Pipe Length for " & item & ": " & length & General.GetDwgUnitsLength()
                Next
                ' The network's block is appended only after all its lines are complete.
                reportTxt = reportTxt & message
            Next
            'Compile final results and update form
            reportTxt = reportTxt & vbCrLf & vbCrLf & "Total Number of Structures: " & totalStructures

            ' The grand structure totals reopen every network and count each size again, rather
            ' than adding up the per-network lines, using the same PartType 101 exclusion.
            If cbxStructureType.Checked Then
                structSizesDone.Sort()
                'Gather count of each structure type
                For Each sizeName In structSizesDone
                    Dim structCount As Integer = 0
                    For Each net As ObjectId In networkIds
                        Dim curNetwork As Network
                        curNetwork = TryCast(net.GetObject(OpenMode.ForRead), Network)
                        Dim structIds As ObjectIdCollection = curNetwork.GetStructureIds
                        For Each iStructId As ObjectId In structIds
                            Dim iStructure As [Structure]
                            iStructure = TryCast(iStructId.GetObject(OpenMode.ForRead), [Structure])
                            If Not iStructure.PartType = 101 Then
                                Dim structSize As String = iStructure.PartSizeName
                                If sizeName = structSize Then
                                    structCount = structCount + 1
                                End If
                            End If
                        Next
                    Next
                    reportTxt = reportTxt & vbCrLf & "Total Structure Count for " & sizeName & ": " & structCount
                Next
            End If

            ' Pipe totals are always included; they add the same two-place rounded per-pipe
            ' lengths as the per-network lines, but over all networks for each size.
            pipeSizesDone.Sort()
            For Each item In pipeSizesDone
                Dim length As Double = 0.0
                For Each net As ObjectId In networkIds
                    Dim iNetwork As Network
                    iNetwork = TryCast(net.GetObject(OpenMode.ForRead), Network)
                    Dim pipeIds As ObjectIdCollection = iNetwork.GetPipeIds
                    For Each pipeId As ObjectId In pipeIds
                        Dim ipipe As Pipe
                        ipipe = TryCast(pipeId.GetObject(OpenMode.ForRead), Pipe)
                        Dim pipeSize As String = ipipe.PartSizeName
                        If item = pipeSize Then
                            If PipeLengthType = 1 Then 'Key note 1 is 2D Center of center
                                length = length + Math.Round(ipipe.Length2DCenterToCenter, 2)
                            ElseIf PipeLengthType = 2 Then 'Key note 2 is 3D Center of center
                                length = length + Math.Round(ipipe.Length3DCenterToCenter, 2)
                            ElseIf PipeLengthType = 3 Then 'Key note 3 is 2D Inside edge of structure
                                length = length + Math.Round(ipipe.Length2DToInsideEdge, 2)
                            ElseIf PipeLengthType = 4 Then 'Key note 4 is 3D Inside edge of structure
                                length = length + Math.Round(ipipe.Length3DToInsideEdge, 2)
                            End If
                        End If
                    Next
                Next
                reportTxt = reportTxt & vbCrLf & "Total Pipe Length for " & item & ": " & length & General.GetDwgUnitsLength()
            Next
            ' The note names the length type once for the whole report, since the per-size lines
            ' do not say which length they sum.
            If PipeLengthType = 1 Then 'Key note 1 is 2D Center of center
                reportTxt = reportTxt & vbCrLf & vbCrLf & "Note: Pipe length totals represent 2D Center of Structure to Center of Structure."
            ElseIf PipeLengthType = 2 Then 'Key note 2 is 3D Center of center
                reportTxt = reportTxt & vbCrLf & vbCrLf & "Note: Pipe length totals represent 3D Center of Structure to Center of Structure."
            ElseIf PipeLengthType = 3 Then 'Key note 3 is 2D Inside edge of structure
                reportTxt = reportTxt & vbCrLf & vbCrLf & "Note: Pipe length totals represent 2D Inside Edge of Structure to Inside Edge of Structure."
            ElseIf PipeLengthType = 4 Then 'Key note 4 is 3D Inside edge of structure
                reportTxt = reportTxt & vbCrLf & vbCrLf & "Note: Pipe length totals represent 3D Inside Edge of Structure to Inside Edge of Structure."
            End If
            ' Setting the text raises tbxReport_TextChanged, which reapplies the caps choice from
            ' reportTxt.
            tbxReport.Text = reportTxt
            tr.Commit()
        End Using
    End Sub
#End Region

#Region "Create MTEXT"
    ''' <summary>
    ''' Places the report as one MTEXT in the current space at a point the user picks, using the
    ''' style, layer and height from the form. Every exit before Commit leaves the transaction
    ''' uncommitted, so a cancelled pick or a refused height adds nothing to the drawing.
    ''' </summary>
    Private Sub ReportMTEXT()
        'Method for creating MTEXT from the Report
        If Not Me.tbxReport.Text = Nothing Then
            'Grab current active document and database
            Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
            Dim db As Autodesk.AutoCAD.DatabaseServices.Database = doc.Database
            Dim ed As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor

            'Start a transaction to create report
            Using trans As Autodesk.AutoCAD.DatabaseServices.Transaction _
                = db.TransactionManager.StartTransaction

                ' open bt for read
                Dim bt As Autodesk.AutoCAD.DatabaseServices.BlockTable = CType(trans.GetObject(db.BlockTableId, _
                 OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.BlockTable)

                ' open btr for write
                Dim btr As Autodesk.AutoCAD.DatabaseServices.BlockTableRecord = _
                  TryCast(db.CurrentSpaceId.GetObject(OpenMode.ForWrite), _
                   Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)

                ' Create a mtext object.
                Dim pTxt As New Autodesk.AutoCAD.DatabaseServices.MText

                ' Initialize to the defaults.
                pTxt.SetDatabaseDefaults()

                ' The style is looked up by the name shown in cbxStyle, the same name the height
                ' box was filled from.
                pTxt.TextStyleId = General.GetTextStyleID(Me.cbxStyle.Text)

                'Request point for MTEXT location
                Dim ptoTxtloc As New Autodesk.AutoCAD.EditorInput.PromptPointOptions(vbLf & "Pick text insertion point: ")
                ' With AllowNone False a bare Enter is not accepted as an answer; any status other
                ' than OK, such as a cancel, ends the method with nothing drawn.
                ptoTxtloc.AllowNone = False
                Dim prTxtloc As Autodesk.AutoCAD.EditorInput.PromptPointResult = ed.GetPoint(ptoTxtloc)
                If Not prTxtloc.Status = Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then
                    Exit Sub
                End If
                pTxt.Location = prTxtloc.Value

                ' Set the Text for the mtext
                pTxt.Contents = Me.tbxReport.Text
                ' The layer is set by name, taken from the list General.GetLayers filled.
                pTxt.Layer = Me.cbxLayer.Text

                'Set the text height based on the selected style of the MTEXT
                If Me.tbxTxtHt.Text = "Annotative" Then
                    ' Annotative mode is set and no height is assigned; the height box holds this
                    ' word when the chosen style is annotative.
                    pTxt.Annotative = AnnotativeStates.True
                Else
                    ' CDbl follows the current culture. Text that is not a number is refused, and
                    ' the uncommitted transaction adds nothing.
                    If Not IsNumeric(Me.tbxTxtHt.Text) Then
                        MsgBox("Text height is not a number, cannot create MTEXT... ")
                        Exit Sub
                    End If
                    ' Reached only after IsNumeric accepts the text, so CDbl reads it with the
                    ' same culture rules.
                    pTxt.TextHeight = CDbl(Me.tbxTxtHt.Text)
                End If

                ' Add the created mtext object to the Block Table Record and to the Transaction.
                btr.AppendEntity(pTxt)
                ' The entity is appended to the space record before AddNewlyCreatedDBObject
                ' registers it with the transaction, and only Commit makes both permanent.
                trans.AddNewlyCreatedDBObject(pTxt, True)

                'Commit the transaction
                trans.Commit()
            End Using
        Else : MsgBox("Cannot create MTEXT; no report has been generated. Please select a surface to begin... ")

        End If
    End Sub
#End Region


End Class
