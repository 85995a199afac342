' Stand-in for the licence library ActiveLock3_6NET, which no registry serves: the licence
' interface, with only the members and enum values that the program uses.
Public Interface IActiveLock
    Enum ALLicenseKeyTypes
        alsRSA
    End Enum
    Enum ALTrialTypes
        trialNone
    End Enum
    Enum ALTrialHideTypes
        trialSteganography
    End Enum
    Enum ALTrialWarningTypes
        trialWarningPersistent
    End Enum
    Enum ALLockTypes
        lockWindows
    End Enum
    Enum LicStoreType
        alsFile
    End Enum
    Enum ALLicenseFileTypes
        alsLicenseFileEncrypted
    End Enum

    Property SoftwareName As String
    Property SoftwareVersion As String
    Property SoftwarePassword As String
    Property LicenseKeyType As ALLicenseKeyTypes
    Property TrialType As ALTrialTypes
    Property TrialHideType As ALTrialHideTypes
    Property TrialWarning As ALTrialWarningTypes
    Property SoftwareCode As String
    Property LockType As ALLockTypes
    Property KeyStoreType As LicStoreType
    Property LicenseFileType As ALLicenseFileTypes
    Property KeyStorePath As String
    ReadOnly Property EventNotifier As ActiveLockEventNotifier
    ReadOnly Property InstallationCode As String
    ReadOnly Property RegisteredLevel As String

    Sub Init(appPath As String, ByRef keyStorePath As String)
    Sub Register(key As String)
    Sub Acquire(ByRef msg As String, ByRef remainingTrialDays As String, ByRef remainingTrialRuns As String, ByRef trialLength As String, ByRef usedDays As String, ByRef expirationDate As String, ByRef registeredUser As String, ByRef registeredLevel As String, ByRef licenseClass As String, ByRef maxCount As String, ByRef licenseFileType As String)
End Interface
