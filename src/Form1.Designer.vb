<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btnApplyLicense = New System.Windows.Forms.Button()
        Me.btnProgress = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnApplyLicense
        '
        Me.btnApplyLicense.Location = New System.Drawing.Point(12, 12)
        Me.btnApplyLicense.Name = "btnApplyLicense"
        Me.btnApplyLicense.Size = New System.Drawing.Size(120, 27)
        Me.btnApplyLicense.TabIndex = 0
        Me.btnApplyLicense.Text = "Apply License"
        Me.btnApplyLicense.UseVisualStyleBackColor = True
        '
        'btnProgress
        '
        Me.btnProgress.Location = New System.Drawing.Point(138, 12)
        Me.btnProgress.Name = "btnProgress"
        Me.btnProgress.Size = New System.Drawing.Size(120, 27)
        Me.btnProgress.TabIndex = 1
        Me.btnProgress.Text = "Progress"
        Me.btnProgress.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 51)
        Me.Controls.Add(Me.btnProgress)
        Me.Controls.Add(Me.btnApplyLicense)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Advanced RunAs"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnApplyLicense As Button
    Friend WithEvents btnProgress As Button
End Class
