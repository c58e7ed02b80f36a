Partial Public Class frmFilter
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

	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents dtp_Date2 As System.Windows.Forms.DateTimePicker
	Friend WithEvents dtp_Date1 As System.Windows.Forms.DateTimePicker
	Friend WithEvents rb_BR As System.Windows.Forms.RadioButton
	Friend WithEvents rb_BP As System.Windows.Forms.RadioButton
	Friend WithEvents chkFilterBWTwoDates As System.Windows.Forms.CheckBox
	Friend WithEvents cmbCreditors As System.Windows.Forms.ComboBox
	Friend WithEvents cmbDebtors As System.Windows.Forms.ComboBox
	Friend WithEvents rb_BillNotSetToRemind As System.Windows.Forms.RadioButton
	Friend WithEvents chkFilterOnReminderSettings As System.Windows.Forms.CheckBox
	Friend WithEvents rb_BillSetToRemind As System.Windows.Forms.RadioButton
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents dtp_Date As System.Windows.Forms.DateTimePicker
	Friend WithEvents cmbDateCriteria As System.Windows.Forms.ComboBox
	Friend WithEvents cmbDateCategory As System.Windows.Forms.ComboBox
	Friend WithEvents chkFilterOnDate As System.Windows.Forms.CheckBox
	Friend WithEvents chkFilterOnBillType As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox06 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox01 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox02 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox05 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox07 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox04 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox03 As System.Windows.Forms.GroupBox
	Friend WithEvents btnApplyFilter As System.Windows.Forms.Button
	Friend WithEvents btnHighLight As System.Windows.Forms.Button

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFilter))
		Me.GroupBox06 = New System.Windows.Forms.GroupBox
		Me.dtp_Date2 = New System.Windows.Forms.DateTimePicker
		Me.dtp_Date1 = New System.Windows.Forms.DateTimePicker
		Me.GroupBox03 = New System.Windows.Forms.GroupBox
		Me.rb_BR = New System.Windows.Forms.RadioButton
		Me.rb_BP = New System.Windows.Forms.RadioButton
		Me.chkFilterBWTwoDates = New System.Windows.Forms.CheckBox
		Me.GroupBox01 = New System.Windows.Forms.GroupBox
		Me.cmbCreditors = New System.Windows.Forms.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.cmbDebtors = New System.Windows.Forms.ComboBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.GroupBox02 = New System.Windows.Forms.GroupBox
		Me.GroupBox05 = New System.Windows.Forms.GroupBox
		Me.rb_BillNotSetToRemind = New System.Windows.Forms.RadioButton
		Me.rb_BillSetToRemind = New System.Windows.Forms.RadioButton
		Me.GroupBox07 = New System.Windows.Forms.GroupBox
		Me.btnApplyFilter = New System.Windows.Forms.Button
		Me.btnClose = New System.Windows.Forms.Button
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.GroupBox04 = New System.Windows.Forms.GroupBox
		Me.cmbDateCategory = New System.Windows.Forms.ComboBox
		Me.cmbDateCriteria = New System.Windows.Forms.ComboBox
		Me.dtp_Date = New System.Windows.Forms.DateTimePicker
		Me.chkFilterOnDate = New System.Windows.Forms.CheckBox
		Me.chkFilterOnBillType = New System.Windows.Forms.CheckBox
		Me.chkFilterOnReminderSettings = New System.Windows.Forms.CheckBox
		Me.btnHighLight = New System.Windows.Forms.Button
		Me.GroupBox06.SuspendLayout()
		Me.GroupBox03.SuspendLayout()
		Me.GroupBox01.SuspendLayout()
		Me.GroupBox02.SuspendLayout()
		Me.GroupBox05.SuspendLayout()
		Me.GroupBox07.SuspendLayout()
		Me.GroupBox04.SuspendLayout()
		Me.SuspendLayout()
		'
		'GroupBox06
		'
		Me.GroupBox06.BackColor = System.Drawing.Color.Gainsboro
		Me.GroupBox06.Controls.Add(Me.dtp_Date2)
		Me.GroupBox06.Controls.Add(Me.dtp_Date1)
		Me.GroupBox06.Enabled = False
		Me.GroupBox06.Location = New System.Drawing.Point(8, 232)
		Me.GroupBox06.Name = "GroupBox06"
		Me.GroupBox06.Size = New System.Drawing.Size(344, 56)
		Me.GroupBox06.TabIndex = 0
		Me.GroupBox06.TabStop = False
		'
		'dtp_Date2
		'
		Me.dtp_Date2.CustomFormat = "'Ending Date: 'MMM-dd-yyyy"
		Me.dtp_Date2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtp_Date2.Location = New System.Drawing.Point(176, 24)
		Me.dtp_Date2.Name = "dtp_Date2"
		Me.dtp_Date2.Size = New System.Drawing.Size(160, 20)
		Me.dtp_Date2.TabIndex = 1
		'
		'dtp_Date1
		'
		Me.dtp_Date1.CustomFormat = "'Starting Date: 'MMM-dd-yyyy"
		Me.dtp_Date1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtp_Date1.Location = New System.Drawing.Point(8, 24)
		Me.dtp_Date1.Name = "dtp_Date1"
		Me.dtp_Date1.Size = New System.Drawing.Size(160, 20)
		Me.dtp_Date1.TabIndex = 0
		'
		'GroupBox03
		'
		Me.GroupBox03.Controls.Add(Me.rb_BR)
		Me.GroupBox03.Controls.Add(Me.rb_BP)
		Me.GroupBox03.Enabled = False
		Me.GroupBox03.Location = New System.Drawing.Point(360, 32)
		Me.GroupBox03.Name = "GroupBox03"
		Me.GroupBox03.Size = New System.Drawing.Size(136, 80)
		Me.GroupBox03.TabIndex = 1
		Me.GroupBox03.TabStop = False
		'
		'rb_BR
		'
		Me.rb_BR.ForeColor = System.Drawing.Color.Navy
		Me.rb_BR.Location = New System.Drawing.Point(16, 48)
		Me.rb_BR.Name = "rb_BR"
		Me.rb_BR.TabIndex = 1
		Me.rb_BR.Text = "Bills Receivable"
		'
		'rb_BP
		'
		Me.rb_BP.Checked = True
		Me.rb_BP.ForeColor = System.Drawing.Color.Maroon
		Me.rb_BP.Location = New System.Drawing.Point(16, 16)
		Me.rb_BP.Name = "rb_BP"
		Me.rb_BP.TabIndex = 0
		Me.rb_BP.TabStop = True
		Me.rb_BP.Text = "Bills Payable"
		'
		'chkFilterBWTwoDates
		'
		Me.chkFilterBWTwoDates.BackColor = System.Drawing.Color.Gainsboro
		Me.chkFilterBWTwoDates.CheckAlign = System.Drawing.ContentAlignment.TopLeft
		Me.chkFilterBWTwoDates.Location = New System.Drawing.Point(40, 216)
		Me.chkFilterBWTwoDates.Name = "chkFilterBWTwoDates"
		Me.chkFilterBWTwoDates.Size = New System.Drawing.Size(320, 72)
		Me.chkFilterBWTwoDates.TabIndex = 2
		Me.chkFilterBWTwoDates.Text = "Show records between two dates"
		Me.chkFilterBWTwoDates.TextAlign = System.Drawing.ContentAlignment.TopLeft
		'
		'GroupBox01
		'
		Me.GroupBox01.Controls.Add(Me.cmbCreditors)
		Me.GroupBox01.Controls.Add(Me.Label1)
		Me.GroupBox01.ForeColor = System.Drawing.Color.DarkMagenta
		Me.GroupBox01.Location = New System.Drawing.Point(16, 8)
		Me.GroupBox01.Name = "GroupBox01"
		Me.GroupBox01.Size = New System.Drawing.Size(336, 48)
		Me.GroupBox01.TabIndex = 3
		Me.GroupBox01.TabStop = False
		Me.GroupBox01.Text = "Select specific Creditor"
		'
		'cmbCreditors
		'
		Me.cmbCreditors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbCreditors.Items.AddRange(New Object() {"ALL"})
		Me.cmbCreditors.Location = New System.Drawing.Point(72, 16)
		Me.cmbCreditors.Name = "cmbCreditors"
		Me.cmbCreditors.Size = New System.Drawing.Size(248, 21)
		Me.cmbCreditors.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(56, 16)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Creditor"
		'
		'cmbDebtors
		'
		Me.cmbDebtors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbDebtors.Items.AddRange(New Object() {"ALL"})
		Me.cmbDebtors.Location = New System.Drawing.Point(72, 16)
		Me.cmbDebtors.Name = "cmbDebtors"
		Me.cmbDebtors.Size = New System.Drawing.Size(248, 21)
		Me.cmbDebtors.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(8, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(56, 16)
		Me.Label2.TabIndex = 5
		Me.Label2.Text = "Debtor"
		'
		'GroupBox02
		'
		Me.GroupBox02.Controls.Add(Me.Label2)
		Me.GroupBox02.Controls.Add(Me.cmbDebtors)
		Me.GroupBox02.ForeColor = System.Drawing.Color.RoyalBlue
		Me.GroupBox02.Location = New System.Drawing.Point(16, 64)
		Me.GroupBox02.Name = "GroupBox02"
		Me.GroupBox02.Size = New System.Drawing.Size(336, 48)
		Me.GroupBox02.TabIndex = 6
		Me.GroupBox02.TabStop = False
		Me.GroupBox02.Text = "Select Specific Debtor"
		'
		'GroupBox05
		'
		Me.GroupBox05.Controls.Add(Me.rb_BillNotSetToRemind)
		Me.GroupBox05.Controls.Add(Me.rb_BillSetToRemind)
		Me.GroupBox05.Enabled = False
		Me.GroupBox05.Location = New System.Drawing.Point(168, 128)
		Me.GroupBox05.Name = "GroupBox05"
		Me.GroupBox05.Size = New System.Drawing.Size(184, 80)
		Me.GroupBox05.TabIndex = 7
		Me.GroupBox05.TabStop = False
		'
		'rb_BillNotSetToRemind
		'
		Me.rb_BillNotSetToRemind.ForeColor = System.Drawing.Color.MidnightBlue
		Me.rb_BillNotSetToRemind.Location = New System.Drawing.Point(8, 48)
		Me.rb_BillNotSetToRemind.Name = "rb_BillNotSetToRemind"
		Me.rb_BillNotSetToRemind.Size = New System.Drawing.Size(168, 24)
		Me.rb_BillNotSetToRemind.TabIndex = 1
		Me.rb_BillNotSetToRemind.Text = "Bills not set for reminding"
		'
		'rb_BillSetToRemind
		'
		Me.rb_BillSetToRemind.Checked = True
		Me.rb_BillSetToRemind.ForeColor = System.Drawing.Color.MidnightBlue
		Me.rb_BillSetToRemind.Location = New System.Drawing.Point(8, 24)
		Me.rb_BillSetToRemind.Name = "rb_BillSetToRemind"
		Me.rb_BillSetToRemind.Size = New System.Drawing.Size(168, 24)
		Me.rb_BillSetToRemind.TabIndex = 0
		Me.rb_BillSetToRemind.TabStop = True
		Me.rb_BillSetToRemind.Text = "Bills set to be reminded"
		'
		'GroupBox07
		'
		Me.GroupBox07.Controls.Add(Me.btnHighLight)
		Me.GroupBox07.Controls.Add(Me.btnApplyFilter)
		Me.GroupBox07.Controls.Add(Me.btnClose)
		Me.GroupBox07.Controls.Add(Me.PictureBox1)
		Me.GroupBox07.Location = New System.Drawing.Point(360, 128)
		Me.GroupBox07.Name = "GroupBox07"
		Me.GroupBox07.Size = New System.Drawing.Size(136, 160)
		Me.GroupBox07.TabIndex = 8
		Me.GroupBox07.TabStop = False
		'
		'btnApplyFilter
		'
		Me.btnApplyFilter.Location = New System.Drawing.Point(8, 104)
		Me.btnApplyFilter.Name = "btnApplyFilter"
		Me.btnApplyFilter.Size = New System.Drawing.Size(120, 23)
		Me.btnApplyFilter.TabIndex = 2
		Me.btnApplyFilter.Text = "Apply Filter"
		'
		'btnClose
		'
		Me.btnClose.Location = New System.Drawing.Point(8, 128)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(120, 23)
		Me.btnClose.TabIndex = 1
		Me.btnClose.Text = "Close"
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(48, 32)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox1.TabIndex = 9
		Me.PictureBox1.TabStop = False
		'
		'PictureBox2
		'
		Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
		Me.PictureBox2.Location = New System.Drawing.Point(8, 216)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(32, 31)
		Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox2.TabIndex = 10
		Me.PictureBox2.TabStop = False
		'
		'GroupBox04
		'
		Me.GroupBox04.Controls.Add(Me.cmbDateCategory)
		Me.GroupBox04.Controls.Add(Me.cmbDateCriteria)
		Me.GroupBox04.Controls.Add(Me.dtp_Date)
		Me.GroupBox04.Enabled = False
		Me.GroupBox04.ForeColor = System.Drawing.SystemColors.ControlText
		Me.GroupBox04.Location = New System.Drawing.Point(16, 128)
		Me.GroupBox04.Name = "GroupBox04"
		Me.GroupBox04.Size = New System.Drawing.Size(144, 80)
		Me.GroupBox04.TabIndex = 11
		Me.GroupBox04.TabStop = False
		'
		'cmbDateCategory
		'
		Me.cmbDateCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbDateCategory.Items.AddRange(New Object() {"Due Date", "Cleared Date"})
		Me.cmbDateCategory.Location = New System.Drawing.Point(8, 24)
		Me.cmbDateCategory.Name = "cmbDateCategory"
		Me.cmbDateCategory.Size = New System.Drawing.Size(80, 21)
		Me.cmbDateCategory.TabIndex = 3
		'
		'cmbDateCriteria
		'
		Me.cmbDateCriteria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbDateCriteria.Items.AddRange(New Object() {"=", ">", "<", ">=", "<="})
		Me.cmbDateCriteria.Location = New System.Drawing.Point(88, 24)
		Me.cmbDateCriteria.Name = "cmbDateCriteria"
		Me.cmbDateCriteria.Size = New System.Drawing.Size(48, 21)
		Me.cmbDateCriteria.TabIndex = 2
		'
		'dtp_Date
		'
		Me.dtp_Date.CalendarForeColor = System.Drawing.Color.Indigo
		Me.dtp_Date.CalendarTitleForeColor = System.Drawing.Color.Black
		Me.dtp_Date.CustomFormat = "'Date: 'MMM-dd-yyyy"
		Me.dtp_Date.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.dtp_Date.Location = New System.Drawing.Point(8, 48)
		Me.dtp_Date.Name = "dtp_Date"
		Me.dtp_Date.Size = New System.Drawing.Size(128, 20)
		Me.dtp_Date.TabIndex = 1
		'
		'chkFilterOnDate
		'
		Me.chkFilterOnDate.BackColor = System.Drawing.Color.Gainsboro
		Me.chkFilterOnDate.CheckAlign = System.Drawing.ContentAlignment.TopLeft
		Me.chkFilterOnDate.Location = New System.Drawing.Point(16, 112)
		Me.chkFilterOnDate.Name = "chkFilterOnDate"
		Me.chkFilterOnDate.Size = New System.Drawing.Size(144, 24)
		Me.chkFilterOnDate.TabIndex = 12
		Me.chkFilterOnDate.Text = "Filter On Date"
		Me.chkFilterOnDate.TextAlign = System.Drawing.ContentAlignment.TopLeft
		'
		'chkFilterOnBillType
		'
		Me.chkFilterOnBillType.BackColor = System.Drawing.Color.Gainsboro
		Me.chkFilterOnBillType.CheckAlign = System.Drawing.ContentAlignment.TopLeft
		Me.chkFilterOnBillType.Location = New System.Drawing.Point(360, 16)
		Me.chkFilterOnBillType.Name = "chkFilterOnBillType"
		Me.chkFilterOnBillType.Size = New System.Drawing.Size(136, 24)
		Me.chkFilterOnBillType.TabIndex = 13
		Me.chkFilterOnBillType.Text = "Filter On Bill Type"
		Me.chkFilterOnBillType.TextAlign = System.Drawing.ContentAlignment.TopLeft
		'
		'chkFilterOnReminderSettings
		'
		Me.chkFilterOnReminderSettings.BackColor = System.Drawing.Color.Gainsboro
		Me.chkFilterOnReminderSettings.CheckAlign = System.Drawing.ContentAlignment.TopLeft
		Me.chkFilterOnReminderSettings.Location = New System.Drawing.Point(168, 112)
		Me.chkFilterOnReminderSettings.Name = "chkFilterOnReminderSettings"
		Me.chkFilterOnReminderSettings.Size = New System.Drawing.Size(184, 24)
		Me.chkFilterOnReminderSettings.TabIndex = 14
		Me.chkFilterOnReminderSettings.Text = "Filter on Reminder Settings"
		Me.chkFilterOnReminderSettings.TextAlign = System.Drawing.ContentAlignment.TopLeft
		'
		'btnHighLight
		'
		Me.btnHighLight.Location = New System.Drawing.Point(8, 80)
		Me.btnHighLight.Name = "btnHighLight"
		Me.btnHighLight.Size = New System.Drawing.Size(120, 23)
		Me.btnHighLight.TabIndex = 10
		Me.btnHighLight.Text = "Highlight Records"
		'
		'frmFilter
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(498, 296)
		Me.Controls.Add(Me.GroupBox03)
		Me.Controls.Add(Me.chkFilterOnBillType)
		Me.Controls.Add(Me.GroupBox04)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.GroupBox07)
		Me.Controls.Add(Me.GroupBox01)
		Me.Controls.Add(Me.GroupBox06)
		Me.Controls.Add(Me.chkFilterBWTwoDates)
		Me.Controls.Add(Me.chkFilterOnDate)
		Me.Controls.Add(Me.GroupBox05)
		Me.Controls.Add(Me.GroupBox02)
		Me.Controls.Add(Me.chkFilterOnReminderSettings)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmFilter"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Filter - Bill Reminder"
		Me.GroupBox06.ResumeLayout(False)
		Me.GroupBox03.ResumeLayout(False)
		Me.GroupBox01.ResumeLayout(False)
		Me.GroupBox02.ResumeLayout(False)
		Me.GroupBox05.ResumeLayout(False)
		Me.GroupBox07.ResumeLayout(False)
		Me.GroupBox04.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
