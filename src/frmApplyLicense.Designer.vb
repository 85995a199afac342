<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmApplyLicense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApplyLicense))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnRegister = New System.Windows.Forms.Button()
        Me.txtLibKeyIn = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_Requestcode = New System.Windows.Forms.Button()
        Me.btnCopyRequestCode = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtReqCodeGen = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(642, 298)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "or"
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(11, 182)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(454, 1)
        Me.Label4.TabIndex = 53
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(388, 326)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(87, 27)
        Me.btnRegister.TabIndex = 52
        Me.btnRegister.Text = "Register"
        Me.btnRegister.UseVisualStyleBackColor = True
        '
        'txtLibKeyIn
        '
        Me.txtLibKeyIn.Location = New System.Drawing.Point(9, 237)
        Me.txtLibKeyIn.Multiline = True
        Me.txtLibKeyIn.Name = "txtLibKeyIn"
        Me.txtLibKeyIn.Size = New System.Drawing.Size(466, 81)
        Me.txtLibKeyIn.TabIndex = 51
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(306, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Paste the Serial key here ( received from Soltenia sales team)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(724, 182)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 13)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Or"
        '
        'btn_Requestcode
        '
        Me.btn_Requestcode.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Requestcode.Location = New System.Drawing.Point(528, 282)
        Me.btn_Requestcode.Name = "btn_Requestcode"
        Me.btn_Requestcode.Size = New System.Drawing.Size(102, 45)
        Me.btn_Requestcode.TabIndex = 48
        Me.btn_Requestcode.Text = "Copy Request code URL"
        Me.btn_Requestcode.UseVisualStyleBackColor = True
        '
        'btnCopyRequestCode
        '
        Me.btnCopyRequestCode.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyRequestCode.Location = New System.Drawing.Point(11, 123)
        Me.btnCopyRequestCode.Name = "btnCopyRequestCode"
        Me.btnCopyRequestCode.Size = New System.Drawing.Size(464, 45)
        Me.btnCopyRequestCode.TabIndex = 47
        Me.btnCopyRequestCode.Text = "Copy and send this request code to sales@vendor.example"
        Me.btnCopyRequestCode.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(313, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "License request code ( this code is unique to your MAC address )"
        '
        'txtReqCodeGen
        '
        Me.txtReqCodeGen.Location = New System.Drawing.Point(9, 40)
        Me.txtReqCodeGen.Multiline = True
        Me.txtReqCodeGen.Name = "txtReqCodeGen"
        Me.txtReqCodeGen.ReadOnly = True
        Me.txtReqCodeGen.Size = New System.Drawing.Size(466, 77)
        Me.txtReqCodeGen.TabIndex = 45
        '
        'frmApplyLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 363)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.txtLibKeyIn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_Requestcode)
        Me.Controls.Add(Me.btnCopyRequestCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtReqCodeGen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmApplyLicense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Apply License"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnRegister As Button
    Friend WithEvents txtLibKeyIn As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btn_Requestcode As Button
    Friend WithEvents btnCopyRequestCode As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtReqCodeGen As TextBox
End Class
