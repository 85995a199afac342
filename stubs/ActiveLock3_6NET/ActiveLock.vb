' Stand-in for the licence library ActiveLock3_6NET, which no registry serves. A key is the
' licence data (installation code, user and level, one per line) and the vendor's RSA signature
' over it, each in Base64, joined by a dot. Only a key signed with the private half of the key in
' SoftwareCode passes.
Imports System.Net.NetworkInformation

Friend Class ActiveLock
    Implements IActiveLock

    Private level As String

    Public Property SoftwareName As String Implements IActiveLock.SoftwareName
    Public Property SoftwareVersion As String Implements IActiveLock.SoftwareVersion
    Public Property SoftwarePassword As String Implements IActiveLock.SoftwarePassword
    Public Property LicenseKeyType As IActiveLock.ALLicenseKeyTypes Implements IActiveLock.LicenseKeyType
    Public Property TrialType As IActiveLock.ALTrialTypes Implements IActiveLock.TrialType
    Public Property TrialHideType As IActiveLock.ALTrialHideTypes Implements IActiveLock.TrialHideType
    Public Property TrialWarning As IActiveLock.ALTrialWarningTypes Implements IActiveLock.TrialWarning
    Public Property SoftwareCode As String Implements IActiveLock.SoftwareCode
    Public Property LockType As IActiveLock.ALLockTypes Implements IActiveLock.LockType
    Public Property KeyStoreType As IActiveLock.LicStoreType Implements IActiveLock.KeyStoreType
    Public Property LicenseFileType As IActiveLock.ALLicenseFileTypes Implements IActiveLock.LicenseFileType
    Public Property KeyStorePath As String Implements IActiveLock.KeyStorePath
    Public ReadOnly Property EventNotifier As New ActiveLockEventNotifier() Implements IActiveLock.EventNotifier

    Public ReadOnly Property RegisteredLevel As String Implements IActiveLock.RegisteredLevel
        Get
            Return level
        End Get
    End Property

    ''' <summary>
    ''' A hash of the software's name and version, this machine's name and its lowest MAC address.
    ''' </summary>
    Public ReadOnly Property InstallationCode As String Implements IActiveLock.InstallationCode
        Get
            Dim mac As String = NetworkInterface.GetAllNetworkInterfaces().
                Where(Function(n) n.NetworkInterfaceType <> NetworkInterfaceType.Loopback).
                Select(Function(n) n.GetPhysicalAddress().ToString()).
                Where(Function(a) a <> "").OrderBy(Function(a) a).FirstOrDefault()
            Dim data As Byte() = Encoding.UTF8.GetBytes(String.Join("|", SoftwareName, SoftwareVersion, Environment.MachineName, mac))
            Using sha As SHA256 = SHA256.Create()
                Return BitConverter.ToString(sha.ComputeHash(data)).Replace("-", "")
            End Using
        End Get
    End Property

    Public Sub Init(appPath As String, ByRef keyStorePath As String) Implements IActiveLock.Init
        keyStorePath = Me.KeyStorePath
    End Sub

    Public Sub Register(key As String) Implements IActiveLock.Register
        Verify(key)
        File.WriteAllText(KeyStorePath, key)
    End Sub

    Public Sub Acquire(ByRef msg As String, ByRef remainingTrialDays As String, ByRef remainingTrialRuns As String, ByRef trialLength As String, ByRef usedDays As String, ByRef expirationDate As String, ByRef registeredUser As String, ByRef registeredLevel As String, ByRef licenseClass As String, ByRef maxCount As String, ByRef licenseFileType As String) Implements IActiveLock.Acquire
        If Not File.Exists(KeyStorePath) Then Throw New Exception("Acquire failed: no valid license was found at " & KeyStorePath)
        Dim lines As String() = Verify(File.ReadAllText(KeyStorePath))
        registeredUser = lines(1)
        registeredLevel = lines(2)
        level = lines(2)
    End Sub

    ''' <summary>
    ''' Returns the licence's lines when the key's signature checks out against SoftwareCode and the
    ''' licence is bound to this installation; raises "License invalid" otherwise.
    ''' </summary>
    Private Function Verify(key As String) As String()
        Dim lines As String() = {}
        Dim signed As Boolean
        Try
            Dim parts As String() = key.Trim().Split("."c)
            Dim data As Byte() = Convert.FromBase64String(parts(0))
            Using rsa As New RSACryptoServiceProvider()
                rsa.FromXmlString(SoftwareCode.Substring(SoftwareCode.IndexOf("<RSAKeyValue>")))
                signed = rsa.VerifyData(data, Convert.FromBase64String(parts(1)), HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1)
            End Using
            lines = Encoding.UTF8.GetString(data).Split(ControlChars.Lf)
        Catch ex As Exception
            ' A malformed key is refused below like a badly signed one.
        End Try
        If Not signed OrElse lines.Length <> 3 OrElse lines(0) <> InstallationCode Then Throw New Exception("License invalid: the key is not signed for this installation.")
        Return lines
    End Function
End Class
