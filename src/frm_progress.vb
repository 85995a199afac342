''' <summary>
''' Shows a timed progress window that steps through a fixed list of task captions, one per second,
''' then closes itself; it only updates the label, the bar and the picture.
''' </summary>
Public Class frm_progress
    Private tasks As String() = {"Validating Command", "Performing grouping", "Encrypting stage #1", "Performing binary edit", "Encrypting hash stage #2", "Finalizing export", "Performing compression", "Compiling executable", "Cleaning up residues", "Completing process"}
    Private taskCount As Integer = tasks.Length
    Private currentTask As Integer = 0
    Private WithEvents timer1 As New Timer()

    Private Sub frm_progress_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        timer1.Interval = 1000 ' Change as per your speed of user response
        timer1.Start()
        pbar1.Minimum = 0
        pbar1.Maximum = taskCount
        ' The bar starts at 1 so the first caption already shows one step. Each tick sets it to
        ' currentTask + 1, reaching Maximum on the last caption.
        pbar1.Value = 1
        lbl_details.Text = tasks(0)
    End Sub

    Private Sub timer1_Tick(sender As Object, e As EventArgs) Handles timer1.Tick
        currentTask += 1
        ' With ten captions, ticks 1 to 9 show captions 2 to 10, and tick 10 stops the timer and
        ' closes the form.
        If currentTask < taskCount Then
            lbl_details.Text = tasks(currentTask)
            pbar1.Value = currentTask + 1
            ' The picture appears only while the last caption is showing.
            If currentTask >= taskCount - 1 Then
                PictureBox1.Visible = True
            End If
        Else
            timer1.Stop()
            Me.Close()
        End If
    End Sub

End Class
