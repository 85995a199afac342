Imports System.Reflection

''' <summary>
''' Each thing a user does, through the program's own forms as it joins them, then the rules they rest on.
''' Message boxes and dialogs are modal: a timer looks at the open forms and closes them.
''' </summary>
Public Class ProgramTests
    ''' <summary>
    ''' Matches the suffix Form1 and the licence dialog write, spelled as they spell it.
    ''' </summary>
    Private Const Evaluation As String = "[ Evauation ]"

    ' Starts the main window afresh, as the program's start does, from unset licence globals.
    Private Function Start() As Form1
        ' Clearing the My.Forms default instance makes the next read create a new Form1, whose
        ' Load runs again on Show, so each test starts a fresh licence request.
        GarriRa.My.MyProject.Forms.Form1 = Nothing
        ' The globals are reset so each assertion sees what Load wrote, not what an earlier test
        ' left behind.
        MyActiveLock = Nothing
        Unregistered = False
        Dim main As Form1 = GarriRa.My.MyProject.Forms.Form1
        main.Show()
        Return main
    End Function

    ' Runs action while a timer hands each open form to look, which closes the ones it is done with.
    Private Sub WhileOpen(action As Action, look As Action(Of Form))
        ' A Forms timer ticks only while a message loop runs, and a modal ShowDialog or message
        ' box runs one, so look is called while action is still blocked inside that modal call.
        Using timer As New Timer() With {.Interval = 100}
            ' ToList takes a snapshot because look may close forms, which changes OpenForms during
            ' the loop.
            AddHandler timer.Tick, Sub() Application.OpenForms.Cast(Of Form)().ToList().ForEach(look)
            timer.Start()
            action()
        End Using
    End Sub

    ' Runs action and returns the texts of the message boxes it showed, closing each.
    Private Function Messages(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        WhileOpen(action, Sub(f)
                              ' The message box is found by a non-public type name, and its text
                              ' is read from a private field by reflection, so this depends on the
                              ' internals of the message box class in use.
                              If f.GetType().Name <> "MessageBoxForm" Then Return
                              texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                              f.Close()
                          End Sub)
        Return texts
    End Function

    <Fact>
    Public Sub Start_AcquiresNoLicence_ShowsEvaluation()
        ' This expects that no licence file exists at the key store path, so Acquire fails and
        ' Load takes the evaluation branch.
        Dim main As Form1 = Start()
        Assert.NotNull(MyActiveLock)
        Assert.EndsWith(Evaluation, main.Text)
        Assert.True(Unregistered)
    End Sub

    <Fact>
    Public Sub LicenceDialog_ShowsTitleAndInstallationCode()
        Dim main As Form1 = Start()
        Dim title As String = Nothing, code As String = Nothing
        ' PerformClick opens the dialog modally; look records the title and code, then closes the
        ' dialog, which lets PerformClick return.
        WhileOpen(AddressOf main.btnApplyLicense.PerformClick,
                  Sub(f)
                      If Not TypeOf f Is frmApplyLicense Then Return
                      title = f.Text
                      code = DirectCast(f, frmApplyLicense).txtReqCodeGen.Text
                      f.Close()
                  End Sub)
        Assert.Equal("Advanced RunAs ( 1.0.0.0 )", title)
        Assert.Equal(MyActiveLock.InstallationCode, code)
        Assert.NotEmpty(code)
    End Sub

    <Fact>
    Public Sub CopyRequestCodeUrl_PutsUrlEndingInCodeOnClipboard()
        Start()
        Using dialog As New frmApplyLicense()
            dialog.Show()
            ' Exactly one confirmation box is expected before the clipboard is checked.
            Assert.Single(Messages(AddressOf dialog.btn_Requestcode.PerformClick))
            Assert.StartsWith("https://", Clipboard.GetText())
            Assert.EndsWith("=" & dialog.txtReqCodeGen.Text, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub CopyRequestCode_PutsBareCodeOnClipboard()
        Start()
        Using dialog As New frmApplyLicense()
            dialog.Show()
            Assert.Single(Messages(AddressOf dialog.btnCopyRequestCode.PerformClick))
            Assert.Equal(dialog.txtReqCodeGen.Text, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub Register_WrongKey_ShowsErrorAndSetsEvaluation()
        Dim main As Form1 = Start()
        ' Licensed-looking values are set first, so the assertions show that the failed Register
        ' is what switched the title and flag to evaluation.
        main.Text = "Advanced RunAs"
        Unregistered = False
        Using dialog As New frmApplyLicense()
            dialog.Show()
            dialog.txtLibKeyIn.Text = "not a serial key"
            Dim texts As List(Of String) = Messages(AddressOf dialog.btnRegister.PerformClick)
            Assert.Contains("License invalid", Assert.Single(texts))
        End Using
        Assert.EndsWith(Evaluation, main.Text)
        Assert.True(Unregistered)
    End Sub

    <Fact>
    Public Sub Progress_StepsThroughTasksShowsImageOnLastAndCloses()
        Dim main As Form1 = Start()
        Dim steps As New List(Of String), imageShown As New List(Of Boolean), barAtLast As Integer
        WhileOpen(AddressOf main.btnProgress.PerformClick,
                  Sub(f)
                      Dim progress = TryCast(f, frm_progress)
                      ' Several ticks can see the same step, so a label text is recorded only when
                      ' it differs from the last one; this holds only if consecutive steps have
                      ' different texts.
                      If progress Is Nothing OrElse steps.LastOrDefault() = progress.lbl_details.Text Then Return
                      steps.Add(progress.lbl_details.Text)
                      imageShown.Add(progress.PictureBox1.Visible)
                      barAtLast = progress.pbar1.Value
                  End Sub)
        Assert.Equal(10, steps.Count)
        Assert.Equal("Validating Command", steps.First())
        Assert.Equal("Completing process", steps.Last())
        ' The picture becomes visible only on the tenth and final step.
        Assert.Equal({False, False, False, False, False, False, False, False, False, True}, imageShown)
        Assert.Equal(10, barAtLast)
    End Sub

    <Fact>
    Public Sub Instring_MatchesTheErrorTextTheCatchBranchesLookFor()
        Assert.True(Instring("5: >> Acquire failed: no valid license was found", "no valid license"))
        ' A message that contains only "License invalid" does not match the first phrase, which is
        ' why Form1's filter tests both phrases.
        Assert.False(Instring("5: >> License invalid", "no valid license"))
    End Sub
End Class
