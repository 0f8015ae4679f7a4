Imports System.Reflection
Imports Autodesk.AutoCAD.DatabaseServices
Imports BRIVERIA

''' <summary>The quantities dialog behind the licence, created and shown as the command does.</summary>
Public Class MainDialogTests
    ''' <summary>
    ''' North has three structures (one of them PartType 101) and two 300 mm pipes of 2D length
    ''' 10.004, which show the rounding; South has two structures and one pipe. The layer XREF|Walls
    ''' and the styles with heights 0.25, 0 and annotative each serve one of the tests below.
    ''' </summary>
    Private Shared ReadOnly TwoNetworks As String() = {
        "units; Meters", "layer; 0", "layer; Text; current", "layer; XREF|Walls",
        "style; Standard; 0.25; current", "style; Notes; 0", "style; Anno; 0.2; annotative",
        "network; North", "structure; MH 1200; 0", "structure; MH 1200; 0", "structure; Null; 101",
        "pipe; 300 mm; 10.004; 10.5; 9.1; 9.6", "pipe; 300 mm; 10.004; 10.5; 9.1; 9.6", "pipe; 150 mm; 5.25; 5.9; 4.4; 4.8",
        "network; South", "structure; MH 1500; 0", "structure; MH 1200; 0", "pipe; 300 mm; 7.5; 7.75; 6.25; 6.5"}

    ''' <summary>
    ''' North and South add up per size: 300 mm is 20 from North plus 7.5 from South, which is 27.5.
    ''' The 150 mm lines come before the 300 mm ones, and North's count of 3 includes its PartType
    ''' 101 structure, giving 3 + 2 = 5.
    ''' </summary>
    Private Shared ReadOnly Report2DCenter As String = Join({
        "Number of Pipe Networks: 2", "",
        "Network: North", "Number of structures: 3", "Pipe Length for 150 mm: 5.25m", "Pipe Length for 300 mm: 20m", "",
        "Network: South", "Number of structures: 2", "Pipe Length for 300 mm: 7.5m", "",
        "Total Number of Structures: 5", "Total Pipe Length for 150 mm: 5.25m", "Total Pipe Length for 300 mm: 27.5m", "",
        "Note: Pipe length totals represent 2D Center of Structure to Center of Structure."}, vbCrLf)

    ''' <summary>Shows the dialog over the drawing; the first step acts on it.</summary>
    Private Shared Function Show(drawing As String(), act As Action(Of MainDialog2013), ParamArray more As Action(Of Form)()) As List(Of String)
        OpenDrawing(drawing)
        ' The typed first step is wrapped so that it runs on the first window, the quantities
        ' dialog; the further steps answer whatever opens after it, such as message boxes.
        Return Answer(AddressOf ShowMainDialog, New Action(Of Form)() {Sub(f) act(CType(f, MainDialog2013))}.Concat(more).ToArray())
    End Function

    Private Shared Function Items(box As ComboBox) As String()
        ' The combo boxes must hold plain strings; any other item makes the cast throw.
        Return box.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub OpensWithTheDrawingsLayersAndStyles()
        Show(TwoNetworks, Sub(d)
                              ' XREF|Walls is left out of the list although the drawing has it,
                              ' and the layer marked current is preselected.
                              Assert.Equal({"0", "Text"}, Items(d.cbxLayer))
                              Assert.Equal("Text", d.cbxLayer.Text)
                              ' Styles come sorted by name, although the drawing lists them as
                              ' Standard, Notes, Anno; the height box shows the current style's
                              ' 0.25.
                              Assert.Equal({"Anno", "Notes", "Standard"}, Items(d.cbxStyle))
                              Assert.Equal("Standard", d.cbxStyle.Text)
                              Assert.Equal("0.25", d.tbxTxtHt.Text)
                              Assert.True(d.tbxTxtHt.Enabled)
                              ' There is no report until a length type is chosen.
                              Assert.Equal("", d.tbxReport.Text)
                              d.Close()
                          End Sub)
    End Sub

    <Fact>
    Public Sub DrawingWithoutPipeNetworksClosesWithMessage()
        ' The drawing has only a pressure network, which does not count as a pipe network here.
        OpenDrawing("layer; 0", "style; Standard; 0", "pressurenetwork; Water")
        ' Only the message box shows; the dialog closes behind it.
        Dim messages As List(Of String) = Answer(AddressOf ShowMainDialog, CloseIt)
        Assert.Equal("Current drawing does not have any pipe networks, exiting command... ", messages.Single())
    End Sub

    <Fact>
    Public Sub LengthTypeGivesReportPerNetworkAndTotals()
        Dim report As String = Nothing
        Show(TwoNetworks, Sub(d)
                              d.rb2DCenCen.PerformClick()
                              report = d.tbxReport.Text
                              d.Close()
                          End Sub)
        ' 10.004 + 10.004 is 20: each pipe is rounded before it is added.
        Assert.Equal(Report2DCenter, report)
    End Sub

    <Fact>
    Public Sub EachLengthTypeSumsItsOwnLengthAndNotesIt()
        Dim reports As New List(Of String)
        ' With Feet units, lengths end in ' instead of m, and the four lengths differ so that each
        ' report shows which one was summed.
        Show({"units; Feet", "layer; 0", "style; Standard; 1", "network; Storm", "pipe; 12 inch; 1.111; 2.222; 3.333; 4.444"},
             Sub(d)
                 For Each button As RadioButton In {d.rb2DCenCen, d.rb3DCenCen, d.rb2DEdEd, d.rb3DEdEd}
                     button.PerformClick()
                     Assert.True(button.Checked)
                     reports.Add(d.tbxReport.Text)
                 Next
                 ' The four buttons act as one group: after all four clicks, only the last one is
                 ' checked.
                 Assert.Equal(1, {d.rb2DCenCen, d.rb3DCenCen, d.rb2DEdEd, d.rb3DEdEd}.Count(Function(b) b.Checked))
                 d.Close()
             End Sub)
        ' Each value is rounded to two places: 1.111 gives 1.11 and 4.444 gives 4.44.
        Dim expected = {("1.11", "2D Center of Structure to Center of Structure."), ("2.22", "3D Center of Structure to Center of Structure."),
                        ("3.33", "2D Inside Edge of Structure to Inside Edge of Structure."), ("4.44", "3D Inside Edge of Structure to Inside Edge of Structure.")}
        For i As Integer = 0 To 3
            Assert.Contains(vbCrLf & "Total Pipe Length for 12 inch: " & expected(i).Item1 & "'" & vbCrLf, reports(i))
            Assert.EndsWith(vbCrLf & vbCrLf & "Note: Pipe length totals represent " & expected(i).Item2, reports(i))
        Next
    End Sub

    <Fact>
    Public Sub StructureTypesAreCountedPerSizeLeavingOutPartType101()
        Dim beforeReport As String = Nothing, counted As String = Nothing, uncounted As String = Nothing
        Show(TwoNetworks, Sub(d)
                              ' Ticking the box before any length type is chosen must not produce
                              ' a report.
                              d.cbxStructureType.Checked = True
                              beforeReport = d.tbxReport.Text
                              d.rb2DCenCen.PerformClick()
                              counted = d.tbxReport.Text
                              d.cbxStructureType.Checked = False
                              uncounted = d.tbxReport.Text
                              d.Close()
                          End Sub)
        Assert.Equal("", beforeReport)
        ' North counts 3 structures but lists only its two MH 1200; the PartType 101 structure,
        ' sized Null, is left out of the per-size lines only.
        Assert.Contains("Network: North" & vbCrLf & "Number of structures: 3" & vbCrLf & "Structure Count for MH 1200: 2" & vbCrLf & "Pipe Length", counted)
        Assert.Contains("Number of structures: 2" & vbCrLf & "Structure Count for MH 1200: 1" & vbCrLf & "Structure Count for MH 1500: 1" & vbCrLf, counted)
        ' Per-size totals add the networks: MH 1200 is 2 + 1 = 3.
        Assert.Contains("Total Number of Structures: 5" & vbCrLf & "Total Structure Count for MH 1200: 3" & vbCrLf & "Total Structure Count for MH 1500: 1" & vbCrLf, counted)
        Assert.DoesNotContain("Null", counted)
        ' Unticking gives back exactly the report made without the box.
        Assert.Equal(Report2DCenter, uncounted)
    End Sub

    <Fact>
    Public Sub AllCapsShowsCapitalsAndUntickingRestoresTheWording()
        Dim caps As String = Nothing, restored As String = Nothing
        Show(TwoNetworks, Sub(d)
                              d.rb2DCenCen.PerformClick()
                              d.cbxAllCaps.Checked = True
                              caps = d.tbxReport.Text
                              d.cbxAllCaps.Checked = False
                              restored = d.tbxReport.Text
                              d.Close()
                          End Sub)
        Assert.Equal(Report2DCenter.ToUpper(), caps)
        ' Unticking restores the mixed case exactly, with "mm" and "Network" as before, which
        ' lower-casing the capitals would not give.
        Assert.Equal(Report2DCenter, restored)
    End Sub

    <Fact>
    Public Sub HeightBoxRefusesLettersAndCompletesALonePoint()
        Dim handled As New List(Of Boolean)
        Dim afterPoint As String = Nothing
        Show(TwoNetworks, Sub(d)
                              For Each key As Char In {"a"c, "5"c, "."c}
                                  Dim e As New KeyPressEventArgs(key)
                                  ' OnKeyPress is protected, so reflection raises KeyPress on the
                                  ' box; a Handled of True means the key is refused, which happens
                                  ' for 'a' but not for '5' or '.'.
                                  GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.tbxTxtHt, {e})
                                  handled.Add(e.Handled)
                              Next
                              d.tbxTxtHt.Text = "."
                              afterPoint = d.tbxTxtHt.Text
                              d.Close()
                          End Sub)
        Assert.Equal({True, False, False}, handled)
        ' A lone point in the box is turned into 0.
        Assert.Equal("0.", afterPoint)
    End Sub

    <Fact>
    Public Sub StyleHeightOfZeroShowsOneAndAnnotativeStyleLocksTheBox()
        Dim zero As String = Nothing, annotative As String = Nothing, locked As Boolean
        Show(TwoNetworks, Sub(d)
                              ' Notes has height 0, which the box shows as 1.0; Anno is
                              ' annotative, so the box shows the word Annotative and is disabled.
                              d.cbxStyle.Text = "Notes"
                              zero = d.tbxTxtHt.Text
                              d.cbxStyle.Text = "Anno"
                              annotative = d.tbxTxtHt.Text
                              locked = Not d.tbxTxtHt.Enabled
                              d.Close()
                          End Sub)
        Assert.Equal("1.0", zero)
        Assert.Equal("Annotative", annotative)
        Assert.True(locked)
    End Sub

    <Fact>
    Public Sub CreateMtextAsksForPointAndAddsTheShownReport()
        Dim shown As String = Nothing, open As Boolean = True
        ' The input 5,6 answers the point prompt on standard input; with no z given, the point
        ' lies at z 0.
        Dim output As String = CaptureConsole("5,6" & vbLf, Sub() Show(TwoNetworks, Sub(d)
                                                                                d.rb2DCenCen.PerformClick()
                                                                                d.cbxAllCaps.Checked = True
                                                                                d.cbxLayer.Text = "0"
                                                                                d.cbxStyle.Text = "Notes"
                                                                                d.tbxTxtHt.Text = "2.5"
                                                                                shown = d.tbxReport.Text
                                                                                d.btnCreate.PerformClick()
                                                                                ' After Create, the dialog is no longer visible.
                                                                                open = d.Visible
                                                                            End Sub))
        Assert.Contains(vbLf & "Pick text insertion point: ", output)
        Assert.False(open)
        Dim text As MText = MTexts().Single()
        Assert.Equal(Report2DCenter.ToUpper(), shown)
        ' The MText takes the report as shown, capitals included, and the layer, style and height
        ' chosen in the dialog rather than the drawing's current ones.
        Assert.Equal(shown, text.Contents)
        Assert.Equal("0", text.Layer)
        Assert.Equal("Notes", CType(text.TextStyleId.GetObject(OpenMode.ForRead), TextStyleTableRecord).Name)
        Assert.Equal(2.5, text.TextHeight)
        Assert.Equal((5.0, 6.0, 0.0), (text.Location.X, text.Location.Y, text.Location.Z))
    End Sub

    <Fact>
    Public Sub AnnotativeStyleGivesAnnotativeMtextWithoutHeight()
        CaptureConsole("1,2,3" & vbLf, Sub() Show(TwoNetworks, Sub(d)
                                                            d.rb3DEdEd.PerformClick()
                                                            d.cbxStyle.Text = "Anno"
                                                            d.btnCreate.PerformClick()
                                                        End Sub))
        Dim text As MText = MTexts().Single()
        Assert.Equal(AnnotativeStates.True, text.Annotative)
        ' An annotative style keeps the MText's own height at 0, and the z of 1,2,3 is kept.
        Assert.Equal(0.0, text.TextHeight)
        Assert.Equal(3.0, text.Location.Z)
    End Sub

    <Fact>
    Public Sub NoMtextWithoutReportOrHeightOrWhenThePointPromptIsCancelled()
        ' Create with no report only shows a message and adds nothing.
        Dim messages As List(Of String) = Show(TwoNetworks, Sub(d) d.btnCreate.PerformClick(), CloseIt)
        Assert.StartsWith("Cannot create MTEXT; no report has been generated.", messages.Single())
        Assert.Empty(MTexts())
        ' An empty line asks again; the end of input cancels.
        Dim output As String = CaptureConsole(vbLf, Sub() Show(TwoNetworks, Sub(d)
                                                                         d.rb2DCenCen.PerformClick()
                                                                         d.btnCreate.PerformClick()
                                                                     End Sub))
        ' Standard input holds a single empty line, so GetPoint asks again, then reaches the end
        ' of input and cancels; the prompt therefore appears twice.
        Assert.Equal(2, output.Split({"Pick text insertion point: "}, StringSplitOptions.None).Length - 1)
        Assert.Empty(MTexts())
        ' An empty height box is refused with a message once the point is picked.
        Dim refused As List(Of String) = Nothing
        CaptureConsole("5,6" & vbLf, Sub() refused = Show(TwoNetworks, Sub(d)
                                                                          d.rb2DCenCen.PerformClick()
                                                                          d.tbxTxtHt.Text = ""
                                                                          d.btnCreate.PerformClick()
                                                                      End Sub, CloseIt))
        Assert.Equal("Text height is not a number, cannot create MTEXT... ", refused.Single())
        Assert.Empty(MTexts())
    End Sub

    <Fact>
    Public Sub CancelClosesAndLeavesTheDrawingUnchanged()
        Dim open As Boolean = True
        Show(TwoNetworks, Sub(d)
                              d.rb2DCenCen.PerformClick()
                              ' Cancel hides the dialog, and no MText is added even though a
                              ' report was made.
                              d.btnCancel.PerformClick()
                              open = d.Visible
                          End Sub)
        Assert.False(open)
        Assert.Empty(MTexts())
    End Sub
End Class
