' Provides the licence form: it shows this machine's installation code, copies it to the clipboard
' (alone or inside a request URL), and registers a typed licence key. Load reads the code from
' MyActiveLock, so that instance must exist before the form opens. Register is called on that
' existing instance, which is then replaced by a fresh one from NewActiveLock. The fresh instance
' is bound to a licence file in the common application data folder, initialized, and asked to
' Acquire the licence. The result sets Form1's caption and the Unregistered flag. Errors are shown
' by number and description, and two description texts switch the caption to evaluation.
Imports ActiveLock3_6NET
Imports System.Runtime.InteropServices
Imports System.IO

Public Class frmApplyLicense
    ''' <summary>
    ''' Assigned the EventNotifier of each newly built instance in btnRegister_Click, so handlers
    ''' tied to this field follow the current instance.
    ''' </summary>
    Private WithEvents ActiveLockEventSink As ActiveLock3_6NET.ActiveLockEventNotifier

    Dim strKeyStorePath As String

    ''' <summary>
    ''' Serves both as SoftwareName and as the folder name under common application data, so
    ''' changing it changes the licence identity and the licence file location together.
    ''' </summary>
    Friend Const LICENSE_ROOT As String = "AdvancedRunAs"

    Private Appdirectory As String = My.Application.Info.DirectoryPath

    Private Sub frmApplyLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.ProductName & " " & String.Format("( {0}", My.Application.Info.Version) & " )"
        txtReqCodeGen.Text = MyActiveLock.InstallationCode
    End Sub

    Private Sub btn_Requestcode_Click(sender As Object, e As EventArgs) Handles btn_Requestcode.Click

        Dim request_code = txtReqCodeGen.Text
        ' The installation code is appended as the requestCode query value of the request page.
        Dim request_url = "https://www.vendor.example/pingmonitor/licenserequest.php?requestCode=" + request_code
        Dim MyObject As New DataObject()
        ' Add the string as text
        MyObject.SetData(DataFormats.Text, request_url)
        ' Place the object on the clipboard.
        Clipboard.SetDataObject(MyObject)

        MsgBox("URL with the request code copied to clipboard. Paste it in the browser to open the license request form.", MsgBoxStyle.Information, "Ping Monitor - Server")

    End Sub

    ''' <summary>
    ''' A new licence instance with this program's settings, as the main window also starts with.
    ''' </summary>
    Friend Shared Function NewActiveLock() As IActiveLock
        ' Each call returns a new instance that is not yet initialized; the caller must still set
        ' KeyStorePath and call Init, as btnRegister_Click does.
        Dim activeLock As IActiveLock = New ActiveLock3_6NET.Globals().NewInstance
        With activeLock
            .SoftwareName = LICENSE_ROOT
            .SoftwareVersion = "1.0"
            .SoftwarePassword = "cool"
            ' RSA keys are checked against the public key XML assigned to SoftwareCode below.
            .LicenseKeyType = IActiveLock.ALLicenseKeyTypes.alsRSA
            .TrialType = IActiveLock.ALTrialTypes.trialNone
            .TrialHideType = IActiveLock.ALTrialHideTypes.trialSteganography
            .TrialWarning = IActiveLock.ALTrialWarningTypes.trialWarningPersistent
            .SoftwareCode = "RSA1024<RSAKeyValue><Modulus>7NQVb4c7rI5hiYiotHuzpjv8VwqimUnR8oaO7WexIw/D7546jkR8KvGLpBQfwqqYr2TskSe/cZUg9Mq7VSdwpqt0W/bSHmuEuIEVAz1rofTGnJK4EGqxj48BvStXZyyeDNye2V/VHSf9H5qvWiBU66l/zcq49wgnki9mxmsh+BE=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"
            .LockType = IActiveLock.ALLockTypes.lockWindows ' Defines how this software will be locked.
            .KeyStoreType = IActiveLock.LicStoreType.alsFile
            .LicenseFileType = IActiveLock.ALLicenseFileTypes.alsLicenseFileEncrypted
        End With
        Return activeLock
    End Function

    Private Sub btnRegister_Click(sender As Object, e As EventArgs) Handles btnRegister.Click
        Dim sdata As String
        sdata = txtLibKeyIn.Text
        Cursor.Current = Cursors.WaitCursor

        Try

            ' Common application data is shared by all users of the machine, so one licence file
            ' serves every account.
            Dim keyStoreDirectory As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), LICENSE_ROOT) ' "CommonApplicationData" folder
            ' Create the directory if it doesn't exist
            If Not Directory.Exists(keyStoreDirectory) Then
                Directory.CreateDirectory(keyStoreDirectory)
            End If

            ' Access a file within that folder
            Dim filePath As String = Path.Combine(keyStoreDirectory, "license.lic")

            ' Registers on the instance the installation code came from, before that instance is
            ' replaced below.
            Call MyActiveLock.Register(sdata)

            MsgBox(Dec("386.457.46D.483.4F1.4FC.4E6.42B.4FC.483.4C5.4BA.160.391.507.441.441.457.4F1.4F1.462.507.4A4.1FA.160.39C.478.457.160.4D0.4E6.4C5.46D.4E6.42B.4AF.160.51D.483.4A4.4A4.160.457.528.483.4FC.160.4BA.4C5.51D.160.42B.4BA.44C.160.4E6.457.4F1.4FC.42B.4E6.4FC.160.51D.483.4FC.478.160.4BA.457.51D.160.4A4.483.441.457.4BA.4F1.457.160.499.457.533.1FA.160.370.4A4.457.42B.4F1.457.160.51D.42B.483.4FC.1FA"), vbInformation, "Ping Monitor - Server")

            ' Initialize the licensing parameters.
            MyActiveLock = NewActiveLock()

            With MyActiveLock
                VerifyActiveLockNETdll()

                ' Sets the key store path before Init so the new instance reads the licence file
                ' under the shared folder.
                .KeyStorePath = filePath

                ActiveLockEventSink = .EventNotifier ' Set up call back from ActiveLock

                .Init(Application.StartupPath, strKeyStorePath)

                ' Keeps the shared installation code in step with the instance that replaced the
                ' old one.
                InstallationCode = .InstallationCode
            End With


            'Local Unlocking
            Call MyActiveLock.Acquire(strMsg, strRemainingTrialDays, strRemainingTrialRuns, strTrialLength, strUsedDays, strExpirationDate, strRegisteredUser, strRegisteredLevel, strLicenseClass, strMaxCount, strLicenseFileType)
            ' A "Demo" level appends an evaluation marker to Form1's existing caption, while any
            ' other level rebuilds the caption from scratch.
            If MyActiveLock.RegisteredLevel = "Demo" Then
                Form1.Text = Form1.Text & " [ Evauation ]"
                Unregistered = False
            Else
                Dim version As Version = My.Application.Info.Version
                Dim displayVer As String
                If (version.Revision > 0) Then
                    displayVer = String.Format("({0}.{1}.{2})", version.Major, version.Minor, version.Revision)
                Else
                    displayVer = String.Format("({0}.{1})", version.Major, version.Minor)
                End If
                Form1.Text = "Advanced RunAs " & displayVer & " [ Licensed ]"
                Unregistered = False
            End If
            ' Reached only when Register, Init and Acquire all return without throwing; any
            ' exception keeps the application running.
            Application.Exit()

        Catch ex As Exception
            ' Inside a Catch block, Visual Basic fills Err from the caught exception, so this
            ' shows that exception's number and message.
            MsgBox(Err.Number & ": >> " & Err.Description)
            ' These two text checks are independent, and a description containing both phrases
            ' runs both blocks with the same result.
            If LicensingFunctions.Instring(Err.Description, "no valid license") Then
                Dim version As Version = My.Application.Info.Version
                Dim displayVer As String
                If (version.Revision > 0) Then
                    displayVer = String.Format("({0}.{1}.{2})", version.Major, version.Minor, version.Revision)
                Else
                    displayVer = String.Format("({0}.{1})", version.Major, version.Minor)
                End If
                Form1.Text = "Advanced RunAs " & displayVer & " [ Evauation ]"
                Unregistered = True
            End If
            If LicensingFunctions.Instring(Err.Description, "License invalid") Then
                Dim version As Version = My.Application.Info.Version
                Dim displayVer As String
                If (version.Revision > 0) Then
                    displayVer = String.Format("({0}.{1}.{2})", version.Major, version.Minor, version.Revision)
                Else
                    displayVer = String.Format("({0}.{1})", version.Major, version.Minor)
                End If
                Form1.Text = "Advanced RunAs " & displayVer & " [ Evauation ]"
                Unregistered = True
            End If
            Cursor.Current = Cursors.Default
        End Try
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub btnCopyRequestCode_Click(sender As Object, e As EventArgs) Handles btnCopyRequestCode.Click
        ' Get the request code from the textbox
        Dim request_code As String = txtReqCodeGen.Text

        ' Create a DataObject and set the request code to the clipboard
        Dim MyObject As New DataObject()
        ' Copies only the bare installation code, without the URL that btn_Requestcode_Click
        ' builds.
        MyObject.SetData(DataFormats.Text, request_code)

        ' Set the DataObject to the clipboard
        Clipboard.SetDataObject(MyObject)

        ' Display a message informing the user that the request code has been copied to the clipboard and can be sent along with their purchase email to request a license
        MsgBox("Request code is copied. Send it to sales@vendor.example along with your email id used while making the purchase to obtain the serial key.", MsgBoxStyle.Information, "Advanced RunAs")

    End Sub


End Class
