Partial Public Class frmAbout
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

    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents lblCopyRight As System.Windows.Forms.Label
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblProduct = New System.Windows.Forms.Label
        Me.lblCopyRight = New System.Windows.Forms.Label
        Me.lblContact = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblProduct
        '
        Me.lblProduct.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduct.Location = New System.Drawing.Point(16, 16)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(296, 24)
        Me.lblProduct.TabIndex = 0
        Me.lblProduct.Text = "Bill Reminder Ver 1.0"
        '
        'lblCopyRight
        '
        Me.lblCopyRight.Location = New System.Drawing.Point(16, 48)
        Me.lblCopyRight.Name = "lblCopyRight"
        Me.lblCopyRight.Size = New System.Drawing.Size(296, 16)
        Me.lblCopyRight.TabIndex = 1
        Me.lblCopyRight.Text = "(C) Copyright 2005, Northwind Softworks, Ltd"
        '
        'lblContact
        '
        Me.lblContact.Location = New System.Drawing.Point(16, 72)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(296, 32)
        Me.lblContact.TabIndex = 2
        Me.lblContact.Text = "Email software@northwindsoftworks.example" & vbCrLf & "Web http:\\www.northwindsoftworks.example"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(240, 112)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(72, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(328, 148)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblContact)
        Me.Controls.Add(Me.lblCopyRight)
        Me.Controls.Add(Me.lblProduct)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Us"
        Me.ResumeLayout(False)

    End Sub

End Class
