Option Explicit On 
Option Strict On
Imports System.Resources
Partial Class frmReminder
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReminder))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblHeading = New System.Windows.Forms.Label
        Me.txtboxDetail = New System.Windows.Forms.TextBox
        Me.btnPaidIt = New System.Windows.Forms.Button
        Me.btnReceivedIt = New System.Windows.Forms.Button
        Me.btnRemindAgain = New System.Windows.Forms.Button
        Me.btnDeleteBill = New System.Windows.Forms.Button
        Me.dtpNewDate = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtboxToFrom = New System.Windows.Forms.TextBox
        Me.txtboxParticular = New System.Windows.Forms.TextBox
        Me.txtboxDueDate = New System.Windows.Forms.TextBox
        Me.txtboxAmount = New System.Windows.Forms.TextBox
        Me.btnKeepIt = New System.Windows.Forms.Button
        Me.lblFormTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.numUDdaysBefore = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.numUDdaysBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Location = New System.Drawing.Point(7, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Particular"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(256, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 18)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "$"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Location = New System.Drawing.Point(8, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Due Date"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(196, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Amount"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Location = New System.Drawing.Point(7, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Details"
        '
        'lblHeading
        '
        Me.lblHeading.BackColor = System.Drawing.Color.Silver
        Me.lblHeading.Location = New System.Drawing.Point(7, 25)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(64, 16)
        Me.lblHeading.TabIndex = 21
        Me.lblHeading.Text = "From"
        '
        'txtboxDetail
        '
        Me.txtboxDetail.Location = New System.Drawing.Point(79, 72)
        Me.txtboxDetail.MaxLength = 1000
        Me.txtboxDetail.Multiline = True
        Me.txtboxDetail.Name = "txtboxDetail"
        Me.txtboxDetail.ReadOnly = True
        Me.txtboxDetail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtboxDetail.Size = New System.Drawing.Size(280, 96)
        Me.txtboxDetail.TabIndex = 18
        Me.txtboxDetail.Text = ""
        '
        'btnPaidIt
        '
        Me.btnPaidIt.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnPaidIt.ImageIndex = 4
        Me.btnPaidIt.ImageList = Me.ImageList1
        Me.btnPaidIt.Location = New System.Drawing.Point(256, 244)
        Me.btnPaidIt.Name = "btnPaidIt"
        Me.btnPaidIt.Size = New System.Drawing.Size(104, 32)
        Me.btnPaidIt.TabIndex = 30
        Me.btnPaidIt.Text = "  Paid it!"
        Me.btnPaidIt.Visible = False
        '
        'btnReceivedIt
        '
        Me.btnReceivedIt.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnReceivedIt.ImageIndex = 4
        Me.btnReceivedIt.ImageList = Me.ImageList1
        Me.btnReceivedIt.Location = New System.Drawing.Point(256, 244)
        Me.btnReceivedIt.Name = "btnReceivedIt"
        Me.btnReceivedIt.Size = New System.Drawing.Size(104, 32)
        Me.btnReceivedIt.TabIndex = 31
        Me.btnReceivedIt.Text = "Received it!"
        Me.btnReceivedIt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnReceivedIt.Visible = False
        '
        'btnRemindAgain
        '
        Me.btnRemindAgain.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btnRemindAgain.ImageIndex = 2
        Me.btnRemindAgain.ImageList = Me.ImageList1
        Me.btnRemindAgain.Location = New System.Drawing.Point(88, 72)
        Me.btnRemindAgain.Name = "btnRemindAgain"
        Me.btnRemindAgain.Size = New System.Drawing.Size(144, 36)
        Me.btnRemindAgain.TabIndex = 32
        Me.btnRemindAgain.Text = "     Remind Again"
        '
        'btnDeleteBill
        '
        Me.btnDeleteBill.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteBill.ImageIndex = 0
        Me.btnDeleteBill.ImageList = Me.ImageList1
        Me.btnDeleteBill.Location = New System.Drawing.Point(256, 276)
        Me.btnDeleteBill.Name = "btnDeleteBill"
        Me.btnDeleteBill.Size = New System.Drawing.Size(104, 32)
        Me.btnDeleteBill.TabIndex = 33
        Me.btnDeleteBill.Text = "     Delete Bill"
        '
        'dtpNewDate
        '
        Me.dtpNewDate.Location = New System.Drawing.Point(8, 30)
        Me.dtpNewDate.Name = "dtpNewDate"
        Me.dtpNewDate.Size = New System.Drawing.Size(224, 20)
        Me.dtpNewDate.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(8, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(224, 16)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "New Date"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.numUDdaysBefore)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtpNewDate)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.btnRemindAgain)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 200)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 112)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Remind Again"
        '
        'txtboxToFrom
        '
        Me.txtboxToFrom.Location = New System.Drawing.Point(80, 25)
        Me.txtboxToFrom.Name = "txtboxToFrom"
        Me.txtboxToFrom.ReadOnly = True
        Me.txtboxToFrom.Size = New System.Drawing.Size(280, 20)
        Me.txtboxToFrom.TabIndex = 37
        Me.txtboxToFrom.Text = ""
        '
        'txtboxParticular
        '
        Me.txtboxParticular.Location = New System.Drawing.Point(80, 48)
        Me.txtboxParticular.Name = "txtboxParticular"
        Me.txtboxParticular.ReadOnly = True
        Me.txtboxParticular.Size = New System.Drawing.Size(280, 20)
        Me.txtboxParticular.TabIndex = 38
        Me.txtboxParticular.Text = ""
        '
        'txtboxDueDate
        '
        Me.txtboxDueDate.Location = New System.Drawing.Point(80, 173)
        Me.txtboxDueDate.Name = "txtboxDueDate"
        Me.txtboxDueDate.ReadOnly = True
        Me.txtboxDueDate.Size = New System.Drawing.Size(80, 20)
        Me.txtboxDueDate.TabIndex = 39
        Me.txtboxDueDate.Text = ""
        '
        'txtboxAmount
        '
        Me.txtboxAmount.Location = New System.Drawing.Point(268, 173)
        Me.txtboxAmount.Name = "txtboxAmount"
        Me.txtboxAmount.ReadOnly = True
        Me.txtboxAmount.Size = New System.Drawing.Size(80, 20)
        Me.txtboxAmount.TabIndex = 40
        Me.txtboxAmount.Text = ""
        '
        'btnKeepIt
        '
        Me.btnKeepIt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnKeepIt.ImageIndex = 1
        Me.btnKeepIt.ImageList = Me.ImageList1
        Me.btnKeepIt.Location = New System.Drawing.Point(256, 212)
        Me.btnKeepIt.Name = "btnKeepIt"
        Me.btnKeepIt.Size = New System.Drawing.Size(104, 32)
        Me.btnKeepIt.TabIndex = 41
        Me.btnKeepIt.Text = "Keep It!"
        '
        'lblFormTitle
        '
        Me.lblFormTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblFormTitle.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormTitle.ForeColor = System.Drawing.Color.White
        Me.lblFormTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblFormTitle.Name = "lblFormTitle"
        Me.lblFormTitle.Size = New System.Drawing.Size(368, 20)
        Me.lblFormTitle.TabIndex = 42
        Me.lblFormTitle.Text = "You Have a Bill to Pay / Receive"
        Me.lblFormTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.lblFormTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(368, 20)
        Me.Panel1.TabIndex = 43
        '
        'numUDdaysBefore
        '
        Me.numUDdaysBefore.Location = New System.Drawing.Point(51, 55)
        Me.numUDdaysBefore.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numUDdaysBefore.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUDdaysBefore.Name = "numUDdaysBefore"
        Me.numUDdaysBefore.ReadOnly = True
        Me.numUDdaysBefore.Size = New System.Drawing.Size(35, 20)
        Me.numUDdaysBefore.TabIndex = 44
        Me.numUDdaysBefore.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Silver
        Me.Label7.Location = New System.Drawing.Point(8, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(224, 16)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Remind              days before due date."
        '
        'frmReminder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(368, 14)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnKeepIt)
        Me.Controls.Add(Me.txtboxAmount)
        Me.Controls.Add(Me.txtboxDueDate)
        Me.Controls.Add(Me.txtboxParticular)
        Me.Controls.Add(Me.txtboxToFrom)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnDeleteBill)
        Me.Controls.Add(Me.btnReceivedIt)
        Me.Controls.Add(Me.btnPaidIt)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.txtboxDetail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmReminder"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.numUDdaysBefore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents btnPaidIt As System.Windows.Forms.Button
    Friend WithEvents btnReceivedIt As System.Windows.Forms.Button
    Friend WithEvents btnRemindAgain As System.Windows.Forms.Button
    Friend WithEvents btnDeleteBill As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents txtboxDetail As System.Windows.Forms.TextBox
    Friend WithEvents dtpNewDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtboxToFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtboxParticular As System.Windows.Forms.TextBox
    Friend WithEvents txtboxDueDate As System.Windows.Forms.TextBox
    Friend WithEvents txtboxAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnKeepIt As System.Windows.Forms.Button
    Friend WithEvents lblFormTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents numUDdaysBefore As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
