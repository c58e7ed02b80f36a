Partial Public Class frmRegisteration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblPID As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbox_UnlockCode As System.Windows.Forms.TextBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblPID = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtbox_UnlockCode = New System.Windows.Forms.TextBox
        Me.btnRegister = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPID
        '
        Me.lblPID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPID.Location = New System.Drawing.Point(16, 16)
        Me.lblPID.Name = "lblPID"
        Me.lblPID.Size = New System.Drawing.Size(296, 23)
        Me.lblPID.TabIndex = 0
        Me.lblPID.Text = "Product ID:"
        Me.lblPID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Unlock key"
        '
        'txtbox_UnlockCode
        '
        Me.txtbox_UnlockCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtbox_UnlockCode.Location = New System.Drawing.Point(88, 48)
        Me.txtbox_UnlockCode.MaxLength = 29
        Me.txtbox_UnlockCode.Name = "txtbox_UnlockCode"
        Me.txtbox_UnlockCode.Size = New System.Drawing.Size(224, 20)
        Me.txtbox_UnlockCode.TabIndex = 2
        Me.txtbox_UnlockCode.Text = ""
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(160, 80)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(72, 23)
        Me.btnRegister.TabIndex = 3
        Me.btnRegister.Text = "Register"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(240, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'frmRegisteration
        '
        Me.AcceptButton = Me.btnRegister
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 116)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.txtbox_UnlockCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegisteration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register Bill Reminder"
        Me.ResumeLayout(False)

    End Sub

End Class
