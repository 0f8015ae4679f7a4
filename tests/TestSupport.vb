Imports Autodesk.AutoCAD.DatabaseServices

' The dialogs are modal on one UI, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the tests share: drawings, captured output and answers to the dialogs they open.</summary>
Friend Module TestSupport
    ''' <summary>Writes the lines as a drawing file and opens it as the active document.</summary>
    Function OpenDrawing(ParamArray lines As String()) As Database
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllLines(file, lines)
        Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.Open(file).Database
    End Function

    ''' <summary>Shows the quantities dialog as the command does, over the active drawing.</summary>
    Sub ShowMainDialog()
        Using dialog As New BRIVERIA.MainDialog2013
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(dialog)
        End Using
    End Sub

    ''' <summary>The MText entities of the active drawing's current space.</summary>
    Function MTexts() As List(Of MText)
        Dim db As Database = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
        Dim space As BlockTableRecord = CType(db.CurrentSpaceId.GetObject(OpenMode.ForRead), BlockTableRecord)
        Return space.Select(Function(id) id.GetObject(OpenMode.ForRead)).OfType(Of MText)().ToList()
    End Function

    ''' <summary>Runs body with standard input given and returns what it wrote to standard output.</summary>
    Function CaptureConsole(input As String, body As Action) As String
        Dim output As New StringWriter
        Dim oldIn As TextReader = System.Console.In, oldOut As TextWriter = System.Console.Out
        System.Console.SetIn(New StringReader(input))
        System.Console.SetOut(output)
        Try
            body()
        Finally
            System.Console.SetIn(oldIn)
            System.Console.SetOut(oldOut)
        End Try
        Return output.ToString()
    End Function

    ''' <summary>
    ''' Runs body, which opens modal dialogs, and answers them: each step in turn acts on the next
    ''' window that comes to the top. The text of each message box met is added to messages. A
    ''' step that fails, or windows still open after 20 seconds, close every window and fail.
    ''' </summary>
    Function Answer(body As Action, ParamArray steps As Action(Of Form)()) As List(Of String)
        Dim messages As New List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(steps)
        Dim failure As Exception = Nothing
        Dim seen As Form = Nothing
        Dim started As Date = Date.Now
        Dim closeAll As Action = Sub() Application.OpenForms.Cast(Of Form)().ToList().ForEach(Sub(f) f.Close())
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    If Application.OpenForms.Count = 0 Then Return
                    Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                    If (Date.Now - started).TotalSeconds > 20 Then
                        failure = If(failure, New TimeoutException("Still open: " & top.Text))
                        closeAll()
                    ElseIf top IsNot seen AndAlso top.Visible Then
                        seen = top
                        Dim act As Action(Of Form) = If(pending.Count > 0, pending.Dequeue(), Sub(f) Throw New InvalidOperationException("Unexpected window: " & f.Text))
                        top.BeginInvoke(New Action(
                            Sub()
                                Try
                                    Dim text As Object = top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(top)
                                    If text IsNot Nothing Then messages.Add(CStr(text))
                                    act(top)
                                Catch ex As Exception
                                    failure = ex
                                    closeAll()
                                End Try
                            End Sub))
                    End If
                End Sub
            timer.Start()
            body()
        End Using
        If failure IsNot Nothing Then Throw New Exception("A dialog step failed", failure)
        If pending.Count > 0 Then Throw New Exception(pending.Count & " dialog step(s) not reached")
        Return messages
    End Function

    ''' <summary>The step for a message box: close it (its text is already kept).</summary>
    Friend ReadOnly CloseIt As Action(Of Form) = Sub(f) f.Close()
End Module
