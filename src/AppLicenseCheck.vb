Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.Civil.ApplicationServices

''' <summary>
''' Gates a Civil 3D command behind a machine-bound license before opening the pipe-network dialog.
''' AppCode reads License.lic, decrypts it with Decrypt, and compares its request code with one
''' rebuilt by GetVolSerial from the C: volume serial. It then checks that the activation code
''' equals a fixed arithmetic function of that request code. If no file exists, it shows the
''' activation dialog instead and reads the shared authorized and devAuth flags once the dialog
''' closes. Either flag being True lets the drawing's pipe and pressure pipe networks be checked and
''' MainDialog2013 shown.
''' </summary>
Public Class AppLicenseCheck
    'Version Info
    Public Shared appPath As String = Nothing
    ''' <summary>
    ''' Set True only when the activation code matches; reset to False at the start of every AppCode
    ''' run.
    ''' </summary>
    Public Shared authorized As Boolean = False
    ''' <summary>
    ''' Allows the run without a matching license file; as its message says, it must be re-entered
    ''' on every run.
    ''' </summary>
    Public Shared devAuth As Boolean = False

    'Volume Serial Activation Parameters
    Public Shared uniqueAppNumber As Integer = Nothing
    ''' <summary>
    ''' Scales the digits of the volume serial in GetVolSerial, so the same machine gives different
    ''' request codes for apps using different multipliers.
    ''' </summary>
    Public Shared uniqueAppMultiplier As Integer = Nothing

    'Main activation sub
    <CommandMethod("MELMEVEX_NETWORKQUANTITYLBL")> _
    Public Sub AppCode()
        ' License.lic is read from this folder; the trailing backslash is needed because the file
        ' name is appended by plain concatenation.
        appPath = "C:\ProgramData\Example Engineering Co\Network Quantities Label\"
        Dim LicenseKey As String = "LICENSE_KEY_PLACEHOLDER"
        '   Finish random code N    Uniquify multiplier for each app    Boolean lock
        uniqueAppNumber = 5 : uniqueAppMultiplier = 173 : authorized = False : devAuth = False

        'Document working set
        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Dim db As Database = Application.DocumentManager.MdiActiveDocument.Database

        ' The file is never validated before being split, so its decrypted text must hold a
        ' "Request Code: " line at index 3 and an "Activation Code: " line at index 4, with lines
        ' separated by CRLF.
        If File.Exists(appPath + "License.lic") = True Then
            Dim contentInFile As String = File.ReadAllText(appPath + "License.lic")
            Dim decryptedLic As String = Decrypt(contentInFile, True, LicenseKey)
            Dim splitLic As String() = Split(decryptedLic, vbCrLf)
            'getting the request code from license
            Dim gettingRC As String = splitLic(3)
            Dim splitRC As String() = Split(gettingRC, "Request Code: ")
            ' The request code has the form "AppID-Number", so element 1 of this split is the
            ' scaled serial from GetVolSerial.
            Dim splitSpecialRC As String() = Split(splitRC(1), "-")
            Dim pcRCMatch As String = GetVolSerial(uniqueAppNumber)
            If pcRCMatch = splitRC(1) Then
                Dim gettingAC As String = splitLic(4)
                Dim splitAC As String() = Split(gettingAC, "Activation Code: ")
                ' For example, request code "5-747533" requires activation code (747533 + 442) *
                ' 69 = 51,631,305.
                If CLng((CLng(splitSpecialRC(1)) + 442) * 69) = CLng(splitAC(1)) Then
                    authorized = True
                End If
            Else
                'if license file is invalid
                ed.WriteMessage(vbLf & "License file is invalid... ")
            End If
        Else
            'if license file does not exist
            Using myActivation As New AppLicensingActivation
                ' The flags were reset to False above, so a True value after this call comes from
                ' what happened while the dialog was open.
                Application.ShowModalDialog(myActivation)
            End Using
            If authorized = True Then
                MsgBox("License activation successful!!")
            End If
            If devAuth = True Then
                ed.WriteMessage(vbLf & "Temporary developer license activated, must be entered on every app run... ")
            End If
        End If

        If authorized = True Or devAuth = True Then
            Dim civilDoc As Autodesk.Civil.ApplicationServices.CivilDocument = Autodesk.Civil.ApplicationServices.CivilApplication.ActiveDocument

            'Checks for pipe and pressure pipe networks
            Dim pipeNetworkIds As ObjectIdCollection = civilDoc.GetPipeNetworkIds
            Dim pressurePipeNetworkIds As ObjectIdCollection = civilDoc.GetPressurePipeNetworkIds

            ' The dialog runs inside this transaction, which is committed whether or not any
            ' network was found.
            Using tr As Transaction = db.TransactionManager.StartTransaction()
                If pipeNetworkIds.Count <> 0 Or pressurePipeNetworkIds.Count <> 0 Then
                    Using pipeWindow As New MainDialog2013()
                        Application.ShowModalDialog(pipeWindow)
                    End Using
                Else
                    MsgBox("Current drawing does not have any pipe or pressure pipe networks, exiting command... ")
                End If
                tr.Commit()
            End Using
        Else
            ed.WriteMessage(vbLf & "Application license has not been activated, cannot proceed... ")
        End If
    End Sub

    'Decryption cipher for licensing
    Private Shared Function Decrypt(ByVal cipherString As String, ByVal useHashing As Boolean, ByVal strKey As String) As String

        Dim keyArray() As Byte
        Dim toEncryptArray() As Byte = Convert.FromBase64String(cipherString)
        If useHashing Then
            Dim hashmd5 As New MD5CryptoServiceProvider
            ' MD5 gives a 16-byte key, which Triple DES takes as a two-key key.
            ' ASCIIEncoding.Unicode is UTF-16, so the key text and the result are both read as
            ' UTF-16.
            keyArray = hashmd5.ComputeHash(ASCIIEncoding.Unicode.GetBytes(strKey))
            hashmd5.Clear()
        Else
            keyArray = ASCIIEncoding.Unicode.GetBytes(strKey)
        End If
        Dim tdes As New TripleDESCryptoServiceProvider
        tdes.Key = keyArray
        ' ECB with PKCS7 padding must match how License.lic was encrypted, or TransformFinalBlock
        ' throws or returns garbage.
        tdes.Mode = CipherMode.ECB
        tdes.Padding = PaddingMode.PKCS7
        Dim decShift As ICryptoTransform = tdes.CreateDecryptor()
        Dim resultArray() As Byte = decShift.TransformFinalBlock(toEncryptArray, 0, (toEncryptArray.Length))
        tdes.Clear()
        Return ASCIIEncoding.Unicode.GetString(resultArray)

    End Function

    'Get Volume Serial for Activation
    Private Function GetVolSerial(ByVal AppID As Integer) As String
        Try
            Dim disk As New ManagementObject("win32_logicaldisk.deviceid=""C:""")
            disk.Get()
            Dim volString As String = disk("VolumeSerialNumber").ToString()
            Dim volTrim As String = "" 'Typcast trimmed volString to int and clip last 9 digits
            If volString = "" Then
                'If there is no hardware to read volSerial from, prevent activation process
                Return Nothing
            Else
                Dim volDigit As Integer = volString.Length 'Find length of string to remove chars from right
                Do Until volDigit = 0
                    ' Walks the serial from right to left, keeping each single character that is
                    ' numeric. For example, "A1B2C3D4" yields "4321", with the digits reversed.
                    If IsNumeric(volString.Remove(0, volDigit - 1)) = True Then
                        volTrim = volTrim + volString.Remove(0, volDigit - 1) 'Reconstruct string from right to left
                    End If
                    volString = volString.Remove(volDigit - 1)
                    volDigit = volDigit - 1
                Loop
                Do Until volTrim.IndexOf(0) <> 0
                    volTrim = volTrim.Remove(0, 1)
                Loop
                ' Keeping at most nine digits holds the value below one billion before it is
                ' scaled.
                If volTrim.Length > 9 Then 'Accommodate Type Cast Conversion
                    volTrim = volTrim.Remove(9)
                End If
            End If
            Dim sysDate As Integer = CInt(Date.UtcNow.Subtract(New DateTime(1970, 1, 1, 0, 0, 0)).TotalSeconds)
            ' Continuing the example, "4321" times 173 for app 5 gives "5-747533".
            Dim finalVS As String = CStr(AppID) & "-" & (CDbl(volTrim) * uniqueAppMultiplier)
            Return finalVS
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox(ex.ToString)
            Return Nothing
        End Try
    End Function

End Class
