Imports System.IO

''' <summary>
''' Main window. At start it acquires the licence from the licence dialog's key store and shows
''' the licence state in the title, as the licence dialog does after registering.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Builds the key store path under the common application data folder, creates the licence
    ''' object through frmApplyLicense.NewActiveLock and stores it in the module's shared
    ''' MyActiveLock, then asks it for a licence; the window title and the shared Unregistered flag
    ''' are set from whether that request succeeds.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim keyStorePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), frmApplyLicense.LICENSE_ROOT, "license.lic")
        MyActiveLock = frmApplyLicense.NewActiveLock()
        MyActiveLock.KeyStorePath = keyStorePath
        ' KeyStorePath is set before Init, and the local path is passed ByRef, so Init may replace
        ' the value held in keyStorePath.
        MyActiveLock.Init(Application.StartupPath, keyStorePath)
        InstallationCode = MyActiveLock.InstallationCode

        Dim version As Version = My.Application.Info.Version
        Dim displayVer As String = If(version.Revision > 0, String.Format("({0}.{1}.{2})", version.Major, version.Minor, version.Revision), String.Format("({0}.{1})", version.Major, version.Minor))
        Try
            ' Acquire fills the module's string globals through ByRef arguments and reports a
            ' missing or refused licence by throwing.
            MyActiveLock.Acquire(strMsg, strRemainingTrialDays, strRemainingTrialRuns, strTrialLength, strUsedDays, strExpirationDate, strRegisteredUser, strRegisteredLevel, strLicenseClass, strMaxCount, strLicenseFileType)
            ' A Demo level appends to the designer title instead of replacing it.
            If MyActiveLock.RegisteredLevel = "Demo" Then
                Me.Text = Me.Text & " [ Evauation ]"
            Else
                Me.Text = "Advanced RunAs " & displayVer & " [ Licensed ]"
            End If
            Unregistered = False
        Catch ex As Exception When Instring(ex.Message, "no valid license") OrElse Instring(ex.Message, "License invalid")
            Me.Text = "Advanced RunAs " & displayVer & " [ Evauation ]"
            Unregistered = True
        End Try
    End Sub

    Private Sub btnApplyLicense_Click(sender As Object, e As EventArgs) Handles btnApplyLicense.Click
        ' Using disposes the dialog once the modal ShowDialog returns.
        Using dialog As New frmApplyLicense()
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnProgress_Click(sender As Object, e As EventArgs) Handles btnProgress.Click
        Using dialog As New frm_progress()
            dialog.ShowDialog(Me)
        End Using
    End Sub

End Class
