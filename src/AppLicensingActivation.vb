Imports System.IO

Public Class AppLicensingActivation

    ''' <summary>
    ''' Shows the request code as soon as the form opens: the app id, a dash and a number derived
    ''' from this machine, or empty if GetVolSerial failed.
    ''' </summary>
    Private Sub AppLicensingActivation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tbxReqCode.Text = GetVolSerial(AppLicenseCheck.uniqueAppNumber)
    End Sub

    ''' <summary>
    ''' Checks the typed activation code and records the result in AppLicenseCheck flags. On success
    ''' it appends an encrypted license record. The form closes on every path except a blank
    ''' activation code.
    ''' </summary>
    Private Sub btnCreateLicense_Click(sender As Object, e As EventArgs) Handles btnCreateLicense.Click
        ' Visual Basic treats Nothing as an empty string when comparing strings, so these tests
        ' reject blank boxes.
        If tbxReqCode.Text <> Nothing Then
            If tbxActivation.Text <> Nothing Then
                If tbxActivation.Text <> "<DEV_ACTIVATION_CODE>" Then
                    ' The request code is regenerated here rather than read from the text box, so
                    ' editing the box cannot change the expected answer.
                    Dim reqCode As String = GetVolSerial(AppLicenseCheck.uniqueAppNumber)
                    Dim TempAry() As String = Split(reqCode, "-")
                    Dim partTwo As Long = TempAry(1)
                    ' The expected code uses only the number after the dash. For example, part two
                    ' 1000 gives (1000 + 442) * 69 = 99498, which must equal the typed text as a
                    ' string.
                    Dim lVal As Long = (((partTwo + 442) * 69))
                    If lVal.ToString = tbxActivation.Text Then
                        AppLicenseCheck.authorized = True
                        Dim strFile As String = "Sample Vendor - License File" & vbNewLine & "App Name: Enter App Name Here" & vbNewLine & vbNewLine & _
                                       "Request Code: " & reqCode & vbNewLine & "Activation Code: " & tbxActivation.Text
                        If Directory.Exists(AppLicenseCheck.appPath) = False Then
                            Directory.CreateDirectory(AppLicenseCheck.appPath)
                        End If
                        Dim TextFilePath As String = AppLicenseCheck.appPath & "License.lic"
                        Dim strEncoded As String = Encrypt(strFile, True, "<LICENSE_FILE_KEY>")
                        ' Append mode, so each successful activation adds another line to the same
                        ' file.
                        Dim sWrite As New IO.StreamWriter(TextFilePath, True)
                        sWrite.WriteLine(strEncoded)
                        sWrite.Close()
                    Else
                        MsgBox("Bad activation code entered - product will not run." & vbNewLine & _
                       "If you feel you are receiving this message in error, please do not hesitate to contact support@licensing.example")
                        AppLicenseCheck.authorized = False
                    End If
                Else
                    ' Only devAuth is set on this path: no license file is written and authorized
                    ' is left as it was.
                    AppLicenseCheck.devAuth = True
                End If
                Me.Close()
            Else
                MsgBox("No activation code entered, product must have an activation code to run... ")
            End If
        Else
            MsgBox("There is an issue with the request code. App will close, please restart app and try again. If problem persists, please contact us.")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds the request code from the C: volume serial read through WMI. Any exception is shown
    ''' in a message box and Nothing is returned.
    ''' </summary>
    Private Function GetVolSerial(ByVal AppID As Integer) As String
        Try
            Dim WmiObj As New Management.ManagementObject("win32_logicaldisk.deviceid=""C:""")
            WmiObj.Get()
            Dim VolSer As String = WmiObj("VolumeSerialNumber").ToString
            Dim theNumbers As String = ""
            If VolSer = "" Then Return Nothing
            Dim StringLength As Integer = VolSer.Length
            While StringLength <> 0
                ' Remove(0, StringLength - 1) isolates the last remaining character, and the next
                ' line drops it. Digits are therefore gathered right to left, so a serial of
                ' 1A2B3C4D yields 4321.
                If IsNumeric(VolSer.Remove(0, StringLength - 1)) Then theNumbers = theNumbers & VolSer.Remove(0, StringLength - 1)
                VolSer = VolSer.Remove(StringLength - 1)
                StringLength = StringLength - 1
            End While
            While theNumbers.IndexOf(0) = 0
                theNumbers = theNumbers.Remove(0, 1)
            End While
            If theNumbers.Length > 9 Then theNumbers = theNumbers.Remove(9)


            'Added more security by multiplication with AppLicenseCheck.uniqueAppMultiplier
            Dim origin As Date = New Date(1970, 1, 1, 0, 0, 0)
            Dim diff As TimeSpan = (Date.UtcNow - origin)
            Dim secondsSinceEpoch As Integer = diff.TotalSeconds
            ' theNumbers is a string, so this multiplication relies on implicit numeric
            ' conversion. The dash is what the activation check splits on.
            Dim userValue As String = (AppID) & "-" & theNumbers * AppLicenseCheck.uniqueAppMultiplier

            Return userValue
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns Base64 TripleDES ciphertext (ECB mode, PKCS7 padding), with text and key both taken
    ''' as UTF-16 bytes.
    ''' </summary>
    Private Function Encrypt(ByVal toEncrypt As String, ByVal useHashing As Boolean, ByVal strKey As String) As String
        Dim keyArray() As Byte
        Dim toEncryptArray() As Byte
        toEncryptArray = System.Text.Encoding.Unicode.GetBytes(toEncrypt)

        If useHashing Then
            Dim hashmd5 = New System.Security.Cryptography.MD5CryptoServiceProvider()
            ' MD5 always yields 16 bytes, a valid TripleDES key length. Without hashing, the raw
            ' key bytes must already be a valid length or assigning Key throws.
            keyArray = hashmd5.ComputeHash(System.Text.Encoding.Unicode.GetBytes(strKey))
            hashmd5.Clear()
        Else
            keyArray = System.Text.Encoding.Unicode.GetBytes(strKey)
        End If

        Dim tdes = New System.Security.Cryptography.TripleDESCryptoServiceProvider()
        tdes.Key = keyArray
        tdes.Mode = System.Security.Cryptography.CipherMode.ECB
        tdes.Padding = System.Security.Cryptography.PaddingMode.PKCS7
        Dim cTransform As System.Security.Cryptography.ICryptoTransform = tdes.CreateEncryptor()
        Dim resultArray() As Byte = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)
        tdes.Clear()
        Return Convert.ToBase64String(resultArray, 0, resultArray.Length)
    End Function
End Class
