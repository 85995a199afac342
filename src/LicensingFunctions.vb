Imports System.Reflection

''' <summary>
''' Licence state shared by the main window and the licence dialog, and the helpers they call.
''' </summary>
Module LicensingFunctions
    Public MyActiveLock As ActiveLock3_6NET.IActiveLock
    Public InstallationCode As String

    ' Outputs of Acquire.
    Public strMsg, strRemainingTrialDays, strRemainingTrialRuns, strTrialLength, strUsedDays, strExpirationDate As String
    Public strRegisteredUser, strRegisteredLevel, strLicenseClass, strMaxCount, strLicenseFileType As String

    Public Unregistered As Boolean

    Public Function Instring(text As String, find As String) As Boolean
        Return InStr(text, find) > 0
    End Function

    ''' <summary>
    ''' Stands where the program's hidden strings are revealed. No decoder is written here: the
    ''' argument is returned unchanged.
    ''' </summary>
    Public Function Dec(text As String) As String
        Return text
    End Function

    ''' <summary>
    ''' Ends the program when the ActiveLock3_6NET assembly loaded is not the one it was built against.
    ''' </summary>
    Public Sub VerifyActiveLockNETdll()
        Dim loaded As AssemblyName = GetType(ActiveLock3_6NET.IActiveLock).Assembly.GetName()
        For Each built As AssemblyName In Assembly.GetExecutingAssembly().GetReferencedAssemblies()
            If built.Name = loaded.Name AndAlso built.Version = loaded.Version Then Exit Sub
        Next
        MsgBox("The licence library " & loaded.FullName & " is not the one this program was built with.", MsgBoxStyle.Critical, My.Application.Info.ProductName)
        End
    End Sub
End Module
