Imports System.Reflection
Imports System.Runtime.InteropServices
Imports BRIVERIA

''' <summary>The help dialog, opened from the quantities dialog's Help button.</summary>
Public Class HelpTests
    ''' <summary>
    ''' The drawing has one gravity pipe network, so the quantities dialog stays open long enough to
    ''' reach its Help button; MainDialogTests shows that a drawing without one closes the dialog
    ''' with a message.
    ''' </summary>
    Private Shared ReadOnly Drawing As String() = {"layer; 0", "style; Standard; 0", "network; Storm", "pipe; 12 inch; 1; 1; 1; 1"}

    ''' <summary>The step that clicks the dialog's Help button.</summary>
    Private Shared ReadOnly ClickHelp As Action(Of Form) = Sub(f) CType(f, MainDialog2013).btnHelp.PerformClick()

    <Fact>
    Public Sub HelpShowsUsageLogoAndVersionAndOkOrCancelClosesIt()
        Dim version As String = Nothing, usage As String = Nothing, logo As Size
        Dim results As New List(Of DialogResult)
        OpenDrawing(Drawing)
        ' The steps follow the windows in the order they open: Help is opened twice, closed first
        ' with OK and then with Cancel, and the last step closes the quantities dialog.
        Answer(AddressOf ShowMainDialog,
            ClickHelp,
            Sub(f)
                Dim help As Help = CType(f, Help)
                version = help.lblVersion.Text
                usage = help.TextBox1.Text
                logo = help.PictureBox1.Image.Size
                help.OK_Button.PerformClick()
                results.Add(help.DialogResult)
            End Sub,
            ClickHelp,
            Sub(f)
                CType(f, Help).Cancel_Button.PerformClick()
                results.Add(f.DialogResult)
            End Sub,
            Sub(f) f.Close())
        ' After the prefix, the label must hold a four-part number such as 1.2.0.0.
        Assert.Matches("^App Version: [0-9]+\.[0-9]+\.[0-9]+\.[0-9]+$", version)
        Assert.Contains("Create MTEXT Label", usage)
        Assert.Equal(New Size(64, 64), logo)
        Assert.Equal("OK Cancel", String.Join(" ", results))
    End Sub

    ''' <summary>
    ''' Raw descriptor calls are needed because Console.SetOut only swaps this process's writer,
    ''' while the browser processes write to the descriptor 1 they inherit.
    ''' </summary>
    <DllImport("libc")> Private Shared Function dup(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Shared Function dup2(fd As Integer, toFd As Integer) As Integer
    End Function

    <Fact>
    Public Sub EachLinkIsMarkedVisitedAndOpenedInTheDefaultBrowser()
        ' The browser stand-in's launchers on PATH, its output (standard output, which it shares
        ' with this process) kept in a file.
        Dim expected As String() = {"http://www.contoso-engineering.example",
            "http://apps.exchange.autodesk.com/CIV3D/list/search?facet=author/Contoso+Engineering%2c+LLC",
            "https://www.facebook.com/ContosoEngineering?ref=hl", "http://www.linkedin.com/company/contoso-engineering?trk=tyah",
            "http://www.youtube.com/user/contosoengineering?feature=mhee"}
        Dim standIn As String = AppDomain.CurrentDomain.BaseDirectory.Replace(Path.Combine("tests", "bin"), Path.Combine("stubs", "Browser", "bin"))
        Dim opened As String = Path.GetTempFileName()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", standIn & ":" & oldPath)
        Dim oldOut As Integer = dup(1)
        Dim visited As New List(Of Boolean)
        Using output As New FileStream(opened, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
            dup2(output.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
            Try
                OpenDrawing(Drawing)
                Answer(AddressOf ShowMainDialog,
                    ClickHelp,
                    Sub(f)
                        Dim help As Help = CType(f, Help)
                        For Each link As LinkLabel In {help.linkMELMEVEX, help.linkExchange, help.linkFacebook, help.linkLinkedIn, help.linkYouTube}
                            ' OnLinkClicked is protected, so reflection calls it to raise
                            ' LinkClicked with the label's first link, as a click would.
                            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                            visited.Add(link.LinkVisited)
                        Next
                        f.Close()
                    End Sub,
                    Sub(f) f.Close())
            Finally
                ' Descriptor 1 and PATH are put back before the assertions, even on failure, so
                ' later output and later tests are not affected.
                dup2(oldOut, 1)
                Environment.SetEnvironmentVariable("PATH", oldPath)
            End Try
        End Using
        Dim lines As String() = {}
        ' The browser processes run on their own, so the file is read up to 100 times, 100 ms
        ' apart (about 10 seconds), until all five lines are there.
        For tries As Integer = 1 To 100
            lines = File.ReadAllLines(opened).Where(Function(line) line.StartsWith("Browser stand-in: ")).ToArray()
            If lines.Length = expected.Length Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Both sides are sorted because the processes may finish in any order.
        Assert.Equal(expected.Select(Function(url) "Browser stand-in: opening " & url).OrderBy(Function(s) s), lines.OrderBy(Function(s) s))
        Assert.All(visited, Sub(v) Assert.True(v))
    End Sub
End Class
