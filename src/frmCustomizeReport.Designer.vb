Partial Public Class frmCustomizeReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblColorSample As System.Windows.Forms.Label
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialogRpt As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents btnDefaultColor As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkGTColor As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCustomizeReport))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblColorSample = New System.Windows.Forms.Label
        Me.btnColor = New System.Windows.Forms.Button
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.ColorDialogRpt = New System.Windows.Forms.ColorDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.btnDefaultColor = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkGTColor = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(5, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(227, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Customize your Report"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(40, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Report Title"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(40, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Report Highlight Color"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblColorSample
        '
        Me.lblColorSample.BackColor = System.Drawing.Color.Gainsboro
        Me.lblColorSample.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblColorSample.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblColorSample.Location = New System.Drawing.Point(184, 88)
        Me.lblColorSample.Name = "lblColorSample"
        Me.lblColorSample.Size = New System.Drawing.Size(128, 88)
        Me.lblColorSample.TabIndex = 3
        Me.lblColorSample.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnColor
        '
        Me.btnColor.Location = New System.Drawing.Point(328, 152)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(128, 23)
        Me.btnColor.TabIndex = 4
        Me.btnColor.Text = "Change Color"
        Me.btnColor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'txtTitle
        '
        Me.txtTitle.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.Location = New System.Drawing.Point(120, 56)
        Me.txtTitle.MaxLength = 100
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(336, 20)
        Me.txtTitle.TabIndex = 5
        Me.txtTitle.Text = ""
        '
        'ColorDialogRpt
        '
        Me.ColorDialogRpt.AnyColor = True
        Me.ColorDialogRpt.FullOpen = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(8, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(456, 4)
        Me.Panel1.TabIndex = 6
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(328, 208)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(128, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnApply
        '
        Me.btnApply.Location = New System.Drawing.Point(160, 208)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(160, 23)
        Me.btnApply.TabIndex = 8
        Me.btnApply.Text = "Apply Customization"
        Me.btnApply.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnDefaultColor
        '
        Me.btnDefaultColor.Location = New System.Drawing.Point(328, 128)
        Me.btnDefaultColor.Name = "btnDefaultColor"
        Me.btnDefaultColor.Size = New System.Drawing.Size(128, 23)
        Me.btnDefaultColor.TabIndex = 9
        Me.btnDefaultColor.Text = "Default Color"
        Me.btnDefaultColor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(179, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(136, 96)
        Me.Panel2.TabIndex = 10
        '
        'chkGTColor
        '
        Me.chkGTColor.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkGTColor.Checked = True
        Me.chkGTColor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGTColor.Location = New System.Drawing.Point(328, 88)
        Me.chkGTColor.Name = "chkGTColor"
        Me.chkGTColor.Size = New System.Drawing.Size(128, 32)
        Me.chkGTColor.TabIndex = 11
        Me.chkGTColor.Text = "Effect Grand Total Color"
        Me.chkGTColor.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkGTColor.Visible = False
        '
        'frmCustomizeReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 12)
        Me.ClientSize = New System.Drawing.Size(470, 236)
        Me.Controls.Add(Me.chkGTColor)
        Me.Controls.Add(Me.btnDefaultColor)
        Me.Controls.Add(Me.btnApply)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.btnColor)
        Me.Controls.Add(Me.lblColorSample)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomizeReport"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customize Report"
        Me.ResumeLayout(False)

    End Sub

End Class
