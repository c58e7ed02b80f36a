Option Explicit On

Partial Class frmAdd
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

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents txtbox_ToOrFrom As System.Windows.Forms.TextBox
    Public WithEvents txtbox_Amount As System.Windows.Forms.TextBox
    Public WithEvents dtp_Date As System.Windows.Forms.DateTimePicker
    Public WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents chkWordWrap As System.Windows.Forms.CheckBox
    Public WithEvents txtbox_Details As System.Windows.Forms.TextBox
    Public WithEvents txtbox_Particular As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents chkbox_Remind As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Heading As System.Windows.Forms.Label
    Friend WithEvents btnCal As System.Windows.Forms.Button
    Friend WithEvents numUDdaysBefore As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtbox_Amount_decimals As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAdd))
        Me.txtbox_ToOrFrom = New System.Windows.Forms.TextBox
        Me.txtbox_Details = New System.Windows.Forms.TextBox
        Me.txtbox_Amount = New System.Windows.Forms.TextBox
        Me.lblHeading = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtp_Date = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnDone = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkWordWrap = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtbox_Particular = New System.Windows.Forms.TextBox
        Me.chkbox_Remind = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lbl_Heading = New System.Windows.Forms.Label
        Me.btnCal = New System.Windows.Forms.Button
        Me.numUDdaysBefore = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtbox_Amount_decimals = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        CType(Me.numUDdaysBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtbox_ToOrFrom
        '
        Me.txtbox_ToOrFrom.Location = New System.Drawing.Point(80, 24)
        Me.txtbox_ToOrFrom.MaxLength = 255
        Me.txtbox_ToOrFrom.Name = "txtbox_ToOrFrom"
        Me.txtbox_ToOrFrom.Size = New System.Drawing.Size(280, 20)
        Me.txtbox_ToOrFrom.TabIndex = 0
        Me.txtbox_ToOrFrom.Text = ""
        '
        'txtbox_Details
        '
        Me.txtbox_Details.Location = New System.Drawing.Point(80, 80)
        Me.txtbox_Details.MaxLength = 1000
        Me.txtbox_Details.Multiline = True
        Me.txtbox_Details.Name = "txtbox_Details"
        Me.txtbox_Details.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtbox_Details.Size = New System.Drawing.Size(280, 104)
        Me.txtbox_Details.TabIndex = 2
        Me.txtbox_Details.Text = ""
        '
        'txtbox_Amount
        '
        Me.txtbox_Amount.Location = New System.Drawing.Point(80, 192)
        Me.txtbox_Amount.MaxLength = 9
        Me.txtbox_Amount.Name = "txtbox_Amount"
        Me.txtbox_Amount.Size = New System.Drawing.Size(64, 20)
        Me.txtbox_Amount.TabIndex = 3
        Me.txtbox_Amount.Text = "0"
        Me.txtbox_Amount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Silver
        Me.lblHeading.Location = New System.Drawing.Point(8, 24)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(64, 16)
        Me.lblHeading.TabIndex = 4
        Me.lblHeading.Text = "From"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Details"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(8, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Amount"
        '
        'dtp_Date
        '
        Me.dtp_Date.Location = New System.Drawing.Point(80, 216)
        Me.dtp_Date.Name = "dtp_Date"
        Me.dtp_Date.Size = New System.Drawing.Size(184, 20)
        Me.dtp_Date.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Location = New System.Drawing.Point(8, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Due Date"
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDone.ImageIndex = 0
        Me.btnDone.ImageList = Me.ImageList1
        Me.btnDone.Location = New System.Drawing.Point(200, 264)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(80, 32)
        Me.btnDone.TabIndex = 8
        Me.btnDone.Text = "Done"
        Me.btnDone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.ImageIndex = 1
        Me.btnCancel.ImageList = Me.ImageList1
        Me.btnCancel.Location = New System.Drawing.Point(280, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 32)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(68, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 18)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "$"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkWordWrap
        '
        Me.chkWordWrap.Checked = True
        Me.chkWordWrap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWordWrap.Location = New System.Drawing.Point(280, 192)
        Me.chkWordWrap.Name = "chkWordWrap"
        Me.chkWordWrap.Size = New System.Drawing.Size(80, 16)
        Me.chkWordWrap.TabIndex = 10
        Me.chkWordWrap.Text = "Word Wrap"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Subject"
        '
        'txtbox_Particular
        '
        Me.txtbox_Particular.Location = New System.Drawing.Point(80, 48)
        Me.txtbox_Particular.MaxLength = 255
        Me.txtbox_Particular.Name = "txtbox_Particular"
        Me.txtbox_Particular.Size = New System.Drawing.Size(280, 20)
        Me.txtbox_Particular.TabIndex = 1
        Me.txtbox_Particular.Text = ""
        '
        'chkbox_Remind
        '
        Me.chkbox_Remind.BackColor = System.Drawing.SystemColors.Control
        Me.chkbox_Remind.Checked = True
        Me.chkbox_Remind.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkbox_Remind.Location = New System.Drawing.Point(280, 216)
        Me.chkbox_Remind.Name = "chkbox_Remind"
        Me.chkbox_Remind.Size = New System.Drawing.Size(80, 16)
        Me.chkbox_Remind.TabIndex = 7
        Me.chkbox_Remind.Text = "Remind it!"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(0, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(376, 4)
        Me.Panel1.TabIndex = 17
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.lbl_Heading)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(376, 16)
        Me.Panel2.TabIndex = 18
        '
        'lbl_Heading
        '
        Me.lbl_Heading.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Heading.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Heading.ForeColor = System.Drawing.SystemColors.Window
        Me.lbl_Heading.Location = New System.Drawing.Point(8, 0)
        Me.lbl_Heading.Name = "lbl_Heading"
        Me.lbl_Heading.Size = New System.Drawing.Size(328, 16)
        Me.lbl_Heading.TabIndex = 0
        Me.lbl_Heading.Text = "Add New Bill"
        Me.lbl_Heading.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCal
        '
        Me.btnCal.Location = New System.Drawing.Point(192, 189)
        Me.btnCal.Name = "btnCal"
        Me.btnCal.Size = New System.Drawing.Size(72, 24)
        Me.btnCal.TabIndex = 11
        Me.btnCal.Text = "Calculator"
        '
        'numUDdaysBefore
        '
        Me.numUDdaysBefore.Location = New System.Drawing.Point(122, 240)
        Me.numUDdaysBefore.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numUDdaysBefore.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUDdaysBefore.Name = "numUDdaysBefore"
        Me.numUDdaysBefore.ReadOnly = True
        Me.numUDdaysBefore.Size = New System.Drawing.Size(35, 20)
        Me.numUDdaysBefore.TabIndex = 6
        Me.numUDdaysBefore.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(80, 241)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(280, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Remind              days before due date."
        '
        'txtbox_Amount_decimals
        '
        Me.txtbox_Amount_decimals.Location = New System.Drawing.Point(150, 192)
        Me.txtbox_Amount_decimals.MaxLength = 2
        Me.txtbox_Amount_decimals.Name = "txtbox_Amount_decimals"
        Me.txtbox_Amount_decimals.Size = New System.Drawing.Size(24, 20)
        Me.txtbox_Amount_decimals.TabIndex = 4
        Me.txtbox_Amount_decimals.Text = "00"
        Me.txtbox_Amount_decimals.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(141, 193)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 19)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAdd
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(370, 18)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtbox_Amount_decimals)
        Me.Controls.Add(Me.numUDdaysBefore)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnCal)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkbox_Remind)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtbox_Particular)
        Me.Controls.Add(Me.chkWordWrap)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtp_Date)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.txtbox_Amount)
        Me.Controls.Add(Me.txtbox_Details)
        Me.Controls.Add(Me.txtbox_ToOrFrom)
        Me.Controls.Add(Me.Label7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmAdd"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel2.ResumeLayout(False)
        CType(Me.numUDdaysBefore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
