Imports BRIVERIA

''' <summary>The command as the host runs it, and the activation dialog that it opens.</summary>
Public Class LicenceTests
    Private Shared Sub RunCommand()
        OpenDrawing("layer; 0", "style; Standard; 0", "network; Storm", "pipe; 12 inch; 1; 1; 1; 1")
        ' The command name is matched case-insensitively against the plug-in's CommandMethod
        ' names, and any MText the command adds is printed to the console.
        Host.RunCommand(GetType(AppLicenseCheck).Assembly, "MELMEVEX_NETWORKQUANTITYLBL")
    End Sub

    <Fact>
    Public Sub CommandWithoutLicenceFileShowsActivationAndIsRefused()
        Dim shown As Boolean = False
        ' The only window expected is the activation dialog; once it is closed, the command must
        ' print its refusal and add no MText.
        Dim output As String = CaptureConsole("", Sub() Answer(AddressOf RunCommand,
            Sub(f)
                shown = TypeOf f Is AppLicensingActivation
                f.Close()
            End Sub))
        Assert.True(shown)
        Assert.Contains(vbLf & "Application license has not been activated, cannot proceed... ", output)
        Assert.DoesNotContain("MText added", output)
    End Sub

    <Fact>
    Public Sub ActivationShowsRequestCodeAndRefusesEmptyThenWrongCode()
        Dim requestCode As String = Nothing
        Dim messages As List(Of String) = Nothing
        Dim output As String = CaptureConsole("", Sub() messages = Answer(AddressOf RunCommand,
            Sub(f)
                Dim dialog As AppLicensingActivation = CType(f, AppLicensingActivation)
                requestCode = dialog.tbxReqCode.Text
                ' The click is made with the activation box still empty, which gives the first
                ' message; CloseIt dismisses that message box, and the dialog is still there for
                ' the second try.
                dialog.btnCreateLicense.PerformClick()
            End Sub,
            CloseIt,
            Sub(f)
                ' Still open after an empty code.
                Dim dialog As AppLicensingActivation = CType(f, AppLicensingActivation)
                dialog.tbxActivation.Text = "1"
                dialog.btnCreateLicense.PerformClick()
            End Sub,
            CloseIt))
        ' The request code is shown as 5- followed only by digits.
        Assert.Matches("^5-[0-9]+$", requestCode)
        Assert.StartsWith("No activation code entered, product must have an activation code to run...", messages(0))
        Assert.StartsWith("Bad activation code entered - product will not run.", messages(1))
        ' The shared flag stays False after both refusals.
        Assert.False(AppLicenseCheck.authorized)
        Assert.Contains("Application license has not been activated", output)
    End Sub

    <Fact>
    Public Sub ActivationWithoutRequestCodeTellsOfItAndCloses()
        Dim messages As List(Of String) = Nothing
        CaptureConsole("", Sub() messages = Answer(AddressOf RunCommand,
            Sub(f)
                Dim dialog As AppLicensingActivation = CType(f, AppLicensingActivation)
                ' With the request code emptied, the click fails on the request code even though
                ' an activation code is given, and exactly one message follows.
                dialog.tbxReqCode.Text = ""
                dialog.tbxActivation.Text = "1"
                dialog.btnCreateLicense.PerformClick()
            End Sub,
            CloseIt))
        Assert.StartsWith("There is an issue with the request code.", messages.Single())
        Assert.False(AppLicenseCheck.authorized)
    End Sub
End Class
