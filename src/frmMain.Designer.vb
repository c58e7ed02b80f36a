Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Sample Tech Shop", "Bill of system repair", "$ 999999999.00", "16-Jan-2006", "Bill Payable", "Details", "Yes", "7"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Lavender, Nothing)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Mr.John Doe", "Network Installation Charges", "$ 500.00", "03-Jan-2006", "Bill Receivable", "Bill Details", "No", "7"}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Bluefield Traders", "Computer Repair Charges", "$ 300.00", "06-Jan-2006", "Bill Receivable", "Bill Details", "Yes", "7"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Lavender, Nothing)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"03-May-2005", "Mr. Jim Example", "Maintenance Agreement", "$ 500.00", "Bill Receivable", "Details", "Yes", "7"}, -1, System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte)), System.Drawing.Color.Empty, Nothing)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"15-Jun-2005", "Oakline Lettings", "House Rent", "$ 350.00", "Bill Payable", "Details", "No", "7"}, -1, System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte)), System.Drawing.Color.Empty, Nothing)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New System.Windows.Forms.ListViewItem.ListViewSubItem() {New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "10-Nov-2005", System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte)), System.Drawing.Color.WhiteSmoke, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "11-Nov-2005"), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Payment to Mr. Bob Sample"), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "$ 500.00", System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte)), System.Drawing.SystemColors.Window, New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ""), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Details"), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Bill Payable"), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "7"), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "subject"), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "ToFrom")}, -1)
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"25-Nov-2005", "24-Nov-2005", "Collection from Bluefield Traders", "", "$ 1500.00", "Details", "Bill Receivable", "7", "subject", "tofrom"}, -1, System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte)), System.Drawing.Color.Empty, Nothing)
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"28-Nov-2005", "29-Nov-2005", "System Installation Charges", "", "$ 350.00", "Details", "Bill Receivable", "7", "subject", "tofrom"}, -1, System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte)), System.Drawing.Color.Empty, Nothing)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"03-Dec-2005", "02-Dec-2005", "Payment of Utility Bills", "$ 650.00", "", "Details", "Bill Payable", "7", "subject", "tofrom"}, -1, System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte)), System.Drawing.Color.Empty, Nothing)
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.tabControl_Main = New System.Windows.Forms.TabControl
        Me.tbpg_BillsPayable = New System.Windows.Forms.TabPage
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbl_BP_TBP = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstv_BP = New System.Windows.Forms.ListView
        Me.ColHdr_PaPayTo = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_PaParticular = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_PaAmnt = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_PaDueDate = New System.Windows.Forms.ColumnHeader
        Me.tbpg_BillsReceivable = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbl_BR_TBR = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstv_BR = New System.Windows.Forms.ListView
        Me.ColHdr_RcvrFrm = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_RcvrParticular = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_RcvrAmnt = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_RcvrDueDate = New System.Windows.Forms.ColumnHeader
        Me.tbpg_Schedulling = New System.Windows.Forms.TabPage
        Me.lbl_Headding = New System.Windows.Forms.Label
        Me.lstv_Schedulling = New System.Windows.Forms.ListView
        Me.ColHdr_SchDueDate = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_SchFrmTo = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_SchParticular = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_SchAmnt = New System.Windows.Forms.ColumnHeader
        Me.tbpg_History = New System.Windows.Forms.TabPage
        Me.lbl_History_TBR = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lbl_History_TBP = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lstv_History = New System.Windows.Forms.ListView
        Me.ColHdr_HDueDate = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_HActualDate = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_HParticular = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_HPayment = New System.Windows.Forms.ColumnHeader
        Me.ColHdr_HRecovery = New System.Windows.Forms.ColumnHeader
        Me.tbpg_Settings = New System.Windows.Forms.TabPage
        Me.Panel_RegInfo = New System.Windows.Forms.Panel
        Me.PanelUnRegistered = New System.Windows.Forms.Panel
        Me.txtbox_UnlockCode = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btn_Register = New System.Windows.Forms.Button
        Me.lbl_PID = New System.Windows.Forms.Label
        Me.lbl_CopyRight = New System.Windows.Forms.Label
        Me.textbox_Message = New System.Windows.Forms.TextBox
        Me.pb_Logo = New System.Windows.Forms.PictureBox
        Me.PanelRegistered = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.lbl_UnlockCode = New System.Windows.Forms.Label
        Me.gb_Settings = New System.Windows.Forms.GroupBox
        Me.chk_PlayAppSoundEffects = New System.Windows.Forms.CheckBox
        Me.chkbox_AlwaysOnTop = New System.Windows.Forms.CheckBox
        Me.chkbox_MinOnStart = New System.Windows.Forms.CheckBox
        Me.chk_LoadOnStart = New System.Windows.Forms.CheckBox
        Me.gb_Reminder = New System.Windows.Forms.GroupBox
        Me.chkbox_PlayWave = New System.Windows.Forms.CheckBox
        Me.gb_PlayWave = New System.Windows.Forms.GroupBox
        Me.btnPlayWave = New System.Windows.Forms.Button
        Me.btnBrowseWave = New System.Windows.Forms.Button
        Me.txtbox_Play = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkbox_popup = New System.Windows.Forms.CheckBox
        Me.numUpDwn_Days = New System.Windows.Forms.NumericUpDown
        Me.chkbox_Remind = New System.Windows.Forms.CheckBox
        Me.ImageList_Tab = New System.Windows.Forms.ImageList(Me.components)
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.miMainHelp = New System.Windows.Forms.MenuItem
        Me.miMainAboutUs = New System.Windows.Forms.MenuItem
        Me.miMainSupport = New System.Windows.Forms.MenuItem
        Me.miMainCalculator = New System.Windows.Forms.MenuItem
        Me.tbar_Commands = New System.Windows.Forms.ToolBar
        Me.Seperator1 = New System.Windows.Forms.ToolBarButton
        Me.Seperator2 = New System.Windows.Forms.ToolBarButton
        Me.tbbtnADD = New System.Windows.Forms.ToolBarButton
        Me.tbbtnEdit = New System.Windows.Forms.ToolBarButton
        Me.tbbtnDetails = New System.Windows.Forms.ToolBarButton
        Me.tbbtnDelete = New System.Windows.Forms.ToolBarButton
        Me.tbbtnFilter = New System.Windows.Forms.ToolBarButton
        Me.Seperator5 = New System.Windows.Forms.ToolBarButton
        Me.tbbtnReport = New System.Windows.Forms.ToolBarButton
        Me.Seperator3 = New System.Windows.Forms.ToolBarButton
        Me.tbbtnReceived = New System.Windows.Forms.ToolBarButton
        Me.tbbtnPaid = New System.Windows.Forms.ToolBarButton
        Me.tbbtnUndo = New System.Windows.Forms.ToolBarButton
        Me.tbbtnRefresh = New System.Windows.Forms.ToolBarButton
        Me.Seperator4 = New System.Windows.Forms.ToolBarButton
        Me.tbbtnCall = New System.Windows.Forms.ToolBarButton
        Me.tbbtnEmail = New System.Windows.Forms.ToolBarButton
        Me.tbbtnWeb = New System.Windows.Forms.ToolBarButton
        Me.ImageList_Buttons = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.sbpanel_Info = New System.Windows.Forms.StatusBarPanel
        Me.sbpanel_Logo = New System.Windows.Forms.StatusBarPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.NotifyIconApp = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuNotifyIcon = New System.Windows.Forms.ContextMenu
        Me.miCMenuDHeading = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.miNormal = New System.Windows.Forms.MenuItem
        Me.miMinimize = New System.Windows.Forms.MenuItem
        Me.miMaximize = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.miHelp = New System.Windows.Forms.MenuItem
        Me.miAboutUs = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.miHideShow = New System.Windows.Forms.MenuItem
        Me.miClose = New System.Windows.Forms.MenuItem
        Me.Timer_Reminder = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Loading = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Schedule = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialogWav = New System.Windows.Forms.OpenFileDialog
        Me.tabControl_Main.SuspendLayout()
        Me.tbpg_BillsPayable.SuspendLayout()
        Me.tbpg_BillsReceivable.SuspendLayout()
        Me.tbpg_Schedulling.SuspendLayout()
        Me.tbpg_History.SuspendLayout()
        Me.tbpg_Settings.SuspendLayout()
        Me.Panel_RegInfo.SuspendLayout()
        Me.PanelUnRegistered.SuspendLayout()
        Me.PanelRegistered.SuspendLayout()
        Me.gb_Settings.SuspendLayout()
        Me.gb_Reminder.SuspendLayout()
        Me.gb_PlayWave.SuspendLayout()
        CType(Me.numUpDwn_Days, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpanel_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpanel_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabControl_Main
        '
        Me.tabControl_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl_Main.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabControl_Main.Controls.Add(Me.tbpg_BillsPayable)
        Me.tabControl_Main.Controls.Add(Me.tbpg_BillsReceivable)
        Me.tabControl_Main.Controls.Add(Me.tbpg_Schedulling)
        Me.tabControl_Main.Controls.Add(Me.tbpg_History)
        Me.tabControl_Main.Controls.Add(Me.tbpg_Settings)
        Me.tabControl_Main.HotTrack = True
        Me.tabControl_Main.ImageList = Me.ImageList_Tab
        Me.tabControl_Main.ItemSize = New System.Drawing.Size(120, 38)
        Me.tabControl_Main.Location = New System.Drawing.Point(0, 0)
        Me.tabControl_Main.Name = "tabControl_Main"
        Me.tabControl_Main.SelectedIndex = 0
        Me.tabControl_Main.Size = New System.Drawing.Size(696, 334)
        Me.tabControl_Main.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tabControl_Main.TabIndex = 0
        Me.tabControl_Main.TabStop = False
        '
        'tbpg_BillsPayable
        '
        Me.tbpg_BillsPayable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tbpg_BillsPayable.Controls.Add(Me.Label2)
        Me.tbpg_BillsPayable.Controls.Add(Me.Label3)
        Me.tbpg_BillsPayable.Controls.Add(Me.lbl_BP_TBP)
        Me.tbpg_BillsPayable.Controls.Add(Me.Label1)
        Me.tbpg_BillsPayable.Controls.Add(Me.lstv_BP)
        Me.tbpg_BillsPayable.ImageIndex = 0
        Me.tbpg_BillsPayable.Location = New System.Drawing.Point(4, 42)
        Me.tbpg_BillsPayable.Name = "tbpg_BillsPayable"
        Me.tbpg_BillsPayable.Size = New System.Drawing.Size(688, 288)
        Me.tbpg_BillsPayable.TabIndex = 0
        Me.tbpg_BillsPayable.Text = "Bills Payable"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Lavender
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(16, 262)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 16)
        Me.Label2.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(32, 262)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "This color indicates, Reminder is set."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_BP_TBP
        '
        Me.lbl_BP_TBP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_BP_TBP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_BP_TBP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BP_TBP.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.lbl_BP_TBP.Location = New System.Drawing.Point(512, 261)
        Me.lbl_BP_TBP.Name = "lbl_BP_TBP"
        Me.lbl_BP_TBP.Size = New System.Drawing.Size(168, 23)
        Me.lbl_BP_TBP.TabIndex = 4
        Me.lbl_BP_TBP.Text = "$ 999,999,999,999,999.00"
        Me.lbl_BP_TBP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(384, 261)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 23)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Total Payable Bills"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstv_BP
        '
        Me.lstv_BP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstv_BP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstv_BP.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColHdr_PaPayTo, Me.ColHdr_PaParticular, Me.ColHdr_PaAmnt, Me.ColHdr_PaDueDate})
        Me.lstv_BP.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.lstv_BP.FullRowSelect = True
        Me.lstv_BP.GridLines = True
        Me.lstv_BP.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.lstv_BP.Location = New System.Drawing.Point(8, 8)
        Me.lstv_BP.MultiSelect = False
        Me.lstv_BP.Name = "lstv_BP"
        Me.lstv_BP.Size = New System.Drawing.Size(672, 246)
        Me.lstv_BP.TabIndex = 2
        Me.lstv_BP.Tag = "0"
        Me.lstv_BP.View = System.Windows.Forms.View.Details
        '
        'ColHdr_PaPayTo
        '
        Me.ColHdr_PaPayTo.Text = "Payable to"
        Me.ColHdr_PaPayTo.Width = 150
        '
        'ColHdr_PaParticular
        '
        Me.ColHdr_PaParticular.Text = "Subject"
        Me.ColHdr_PaParticular.Width = 300
        '
        'ColHdr_PaAmnt
        '
        Me.ColHdr_PaAmnt.Text = "Amount"
        Me.ColHdr_PaAmnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHdr_PaAmnt.Width = 100
        '
        'ColHdr_PaDueDate
        '
        Me.ColHdr_PaDueDate.Text = "Due Date"
        Me.ColHdr_PaDueDate.Width = 117
        '
        'tbpg_BillsReceivable
        '
        Me.tbpg_BillsReceivable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tbpg_BillsReceivable.Controls.Add(Me.Label5)
        Me.tbpg_BillsReceivable.Controls.Add(Me.Label7)
        Me.tbpg_BillsReceivable.Controls.Add(Me.lbl_BR_TBR)
        Me.tbpg_BillsReceivable.Controls.Add(Me.Label4)
        Me.tbpg_BillsReceivable.Controls.Add(Me.lstv_BR)
        Me.tbpg_BillsReceivable.ImageIndex = 1
        Me.tbpg_BillsReceivable.Location = New System.Drawing.Point(4, 42)
        Me.tbpg_BillsReceivable.Name = "tbpg_BillsReceivable"
        Me.tbpg_BillsReceivable.Size = New System.Drawing.Size(688, 288)
        Me.tbpg_BillsReceivable.TabIndex = 1
        Me.tbpg_BillsReceivable.Text = "Bills Receivable"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Lavender
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(16, 262)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(32, 262)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "This color indicates, Reminder is set."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_BR_TBR
        '
        Me.lbl_BR_TBR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_BR_TBR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_BR_TBR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BR_TBR.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.lbl_BR_TBR.Location = New System.Drawing.Point(512, 261)
        Me.lbl_BR_TBR.Name = "lbl_BR_TBR"
        Me.lbl_BR_TBR.Size = New System.Drawing.Size(168, 23)
        Me.lbl_BR_TBR.TabIndex = 6
        Me.lbl_BR_TBR.Text = "$ 999,999,999,999,999.00"
        Me.lbl_BR_TBR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label4.Location = New System.Drawing.Point(368, 261)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 23)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Total Receivable Bills"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstv_BR
        '
        Me.lstv_BR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstv_BR.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstv_BR.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColHdr_RcvrFrm, Me.ColHdr_RcvrParticular, Me.ColHdr_RcvrAmnt, Me.ColHdr_RcvrDueDate})
        Me.lstv_BR.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.lstv_BR.FullRowSelect = True
        Me.lstv_BR.GridLines = True
        Me.lstv_BR.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2, ListViewItem3})
        Me.lstv_BR.Location = New System.Drawing.Point(8, 8)
        Me.lstv_BR.MultiSelect = False
        Me.lstv_BR.Name = "lstv_BR"
        Me.lstv_BR.Size = New System.Drawing.Size(672, 246)
        Me.lstv_BR.TabIndex = 3
        Me.lstv_BR.Tag = "0"
        Me.lstv_BR.View = System.Windows.Forms.View.Details
        '
        'ColHdr_RcvrFrm
        '
        Me.ColHdr_RcvrFrm.Text = "Recover From"
        Me.ColHdr_RcvrFrm.Width = 150
        '
        'ColHdr_RcvrParticular
        '
        Me.ColHdr_RcvrParticular.Text = "Subject"
        Me.ColHdr_RcvrParticular.Width = 300
        '
        'ColHdr_RcvrAmnt
        '
        Me.ColHdr_RcvrAmnt.Text = "Amount"
        Me.ColHdr_RcvrAmnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHdr_RcvrAmnt.Width = 100
        '
        'ColHdr_RcvrDueDate
        '
        Me.ColHdr_RcvrDueDate.Text = "Due Date"
        Me.ColHdr_RcvrDueDate.Width = 117
        '
        'tbpg_Schedulling
        '
        Me.tbpg_Schedulling.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tbpg_Schedulling.Controls.Add(Me.lbl_Headding)
        Me.tbpg_Schedulling.Controls.Add(Me.lstv_Schedulling)
        Me.tbpg_Schedulling.ImageIndex = 2
        Me.tbpg_Schedulling.Location = New System.Drawing.Point(4, 42)
        Me.tbpg_Schedulling.Name = "tbpg_Schedulling"
        Me.tbpg_Schedulling.Size = New System.Drawing.Size(688, 288)
        Me.tbpg_Schedulling.TabIndex = 3
        Me.tbpg_Schedulling.Text = "Scheduling"
        '
        'lbl_Headding
        '
        Me.lbl_Headding.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Headding.BackColor = System.Drawing.Color.Silver
        Me.lbl_Headding.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Headding.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(64, Byte))
        Me.lbl_Headding.Location = New System.Drawing.Point(8, 8)
        Me.lbl_Headding.Name = "lbl_Headding"
        Me.lbl_Headding.Size = New System.Drawing.Size(672, 16)
        Me.lbl_Headding.TabIndex = 2
        Me.lbl_Headding.Text = "Remind these Bills every Month"
        Me.lbl_Headding.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstv_Schedulling
        '
        Me.lstv_Schedulling.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstv_Schedulling.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstv_Schedulling.CheckBoxes = True
        Me.lstv_Schedulling.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColHdr_SchDueDate, Me.ColHdr_SchFrmTo, Me.ColHdr_SchParticular, Me.ColHdr_SchAmnt})
        Me.lstv_Schedulling.FullRowSelect = True
        Me.lstv_Schedulling.GridLines = True
        ListViewItem4.Checked = True
        ListViewItem4.StateImageIndex = 1
        ListViewItem5.StateImageIndex = 0
        Me.lstv_Schedulling.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem4, ListViewItem5})
        Me.lstv_Schedulling.Location = New System.Drawing.Point(8, 24)
        Me.lstv_Schedulling.MultiSelect = False
        Me.lstv_Schedulling.Name = "lstv_Schedulling"
        Me.lstv_Schedulling.Size = New System.Drawing.Size(672, 254)
        Me.lstv_Schedulling.TabIndex = 1
        Me.lstv_Schedulling.Tag = "0"
        Me.lstv_Schedulling.View = System.Windows.Forms.View.Details
        '
        'ColHdr_SchDueDate
        '
        Me.ColHdr_SchDueDate.Text = "Due Day"
        Me.ColHdr_SchDueDate.Width = 117
        '
        'ColHdr_SchFrmTo
        '
        Me.ColHdr_SchFrmTo.Text = "Receive From or Pay To"
        Me.ColHdr_SchFrmTo.Width = 150
        '
        'ColHdr_SchParticular
        '
        Me.ColHdr_SchParticular.Text = "Subject"
        Me.ColHdr_SchParticular.Width = 300
        '
        'ColHdr_SchAmnt
        '
        Me.ColHdr_SchAmnt.Text = "Amount"
        Me.ColHdr_SchAmnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHdr_SchAmnt.Width = 100
        '
        'tbpg_History
        '
        Me.tbpg_History.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tbpg_History.Controls.Add(Me.lbl_History_TBR)
        Me.tbpg_History.Controls.Add(Me.Label8)
        Me.tbpg_History.Controls.Add(Me.lbl_History_TBP)
        Me.tbpg_History.Controls.Add(Me.Label6)
        Me.tbpg_History.Controls.Add(Me.lstv_History)
        Me.tbpg_History.ImageIndex = 3
        Me.tbpg_History.Location = New System.Drawing.Point(4, 42)
        Me.tbpg_History.Name = "tbpg_History"
        Me.tbpg_History.Size = New System.Drawing.Size(688, 288)
        Me.tbpg_History.TabIndex = 2
        Me.tbpg_History.Text = "History"
        '
        'lbl_History_TBR
        '
        Me.lbl_History_TBR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_History_TBR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_History_TBR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_History_TBR.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.lbl_History_TBR.Location = New System.Drawing.Point(512, 261)
        Me.lbl_History_TBR.Name = "lbl_History_TBR"
        Me.lbl_History_TBR.Size = New System.Drawing.Size(168, 23)
        Me.lbl_History_TBR.TabIndex = 8
        Me.lbl_History_TBR.Text = "$ 999,999,999,999,999.00"
        Me.lbl_History_TBR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label8.Location = New System.Drawing.Point(376, 261)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 23)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Total Bills Received"
        '
        'lbl_History_TBP
        '
        Me.lbl_History_TBP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_History_TBP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_History_TBP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_History_TBP.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.lbl_History_TBP.Location = New System.Drawing.Point(200, 261)
        Me.lbl_History_TBP.Name = "lbl_History_TBP"
        Me.lbl_History_TBP.Size = New System.Drawing.Size(168, 23)
        Me.lbl_History_TBP.TabIndex = 6
        Me.lbl_History_TBP.Text = "$ 999,999,999,999,999.00"
        Me.lbl_History_TBP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(96, 261)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 23)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Total Bills Paid"
        '
        'lstv_History
        '
        Me.lstv_History.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstv_History.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lstv_History.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColHdr_HDueDate, Me.ColHdr_HActualDate, Me.ColHdr_HParticular, Me.ColHdr_HPayment, Me.ColHdr_HRecovery})
        Me.lstv_History.FullRowSelect = True
        Me.lstv_History.GridLines = True
        Me.lstv_History.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9})
        Me.lstv_History.Location = New System.Drawing.Point(8, 8)
        Me.lstv_History.MultiSelect = False
        Me.lstv_History.Name = "lstv_History"
        Me.lstv_History.Size = New System.Drawing.Size(672, 246)
        Me.lstv_History.TabIndex = 4
        Me.lstv_History.Tag = "0"
        Me.lstv_History.View = System.Windows.Forms.View.Details
        '
        'ColHdr_HDueDate
        '
        Me.ColHdr_HDueDate.Text = "Due Date"
        Me.ColHdr_HDueDate.Width = 100
        '
        'ColHdr_HActualDate
        '
        Me.ColHdr_HActualDate.Text = "Clearance Date"
        Me.ColHdr_HActualDate.Width = 100
        '
        'ColHdr_HParticular
        '
        Me.ColHdr_HParticular.Text = "Subject"
        Me.ColHdr_HParticular.Width = 251
        '
        'ColHdr_HPayment
        '
        Me.ColHdr_HPayment.Text = "Payment"
        Me.ColHdr_HPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHdr_HPayment.Width = 100
        '
        'ColHdr_HRecovery
        '
        Me.ColHdr_HRecovery.Text = "Received"
        Me.ColHdr_HRecovery.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColHdr_HRecovery.Width = 100
        '
        'tbpg_Settings
        '
        Me.tbpg_Settings.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tbpg_Settings.Controls.Add(Me.Panel_RegInfo)
        Me.tbpg_Settings.Controls.Add(Me.gb_Settings)
        Me.tbpg_Settings.Controls.Add(Me.gb_Reminder)
        Me.tbpg_Settings.ImageIndex = 4
        Me.tbpg_Settings.Location = New System.Drawing.Point(4, 42)
        Me.tbpg_Settings.Name = "tbpg_Settings"
        Me.tbpg_Settings.Size = New System.Drawing.Size(688, 288)
        Me.tbpg_Settings.TabIndex = 4
        Me.tbpg_Settings.Text = "Settings"
        '
        'Panel_RegInfo
        '
        Me.Panel_RegInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_RegInfo.Controls.Add(Me.PanelUnRegistered)
        Me.Panel_RegInfo.Controls.Add(Me.lbl_PID)
        Me.Panel_RegInfo.Controls.Add(Me.lbl_CopyRight)
        Me.Panel_RegInfo.Controls.Add(Me.textbox_Message)
        Me.Panel_RegInfo.Controls.Add(Me.pb_Logo)
        Me.Panel_RegInfo.Controls.Add(Me.PanelRegistered)
        Me.Panel_RegInfo.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.Panel_RegInfo.Location = New System.Drawing.Point(352, 6)
        Me.Panel_RegInfo.Name = "Panel_RegInfo"
        Me.Panel_RegInfo.Size = New System.Drawing.Size(328, 272)
        Me.Panel_RegInfo.TabIndex = 17
        '
        'PanelUnRegistered
        '
        Me.PanelUnRegistered.Controls.Add(Me.txtbox_UnlockCode)
        Me.PanelUnRegistered.Controls.Add(Me.Label14)
        Me.PanelUnRegistered.Controls.Add(Me.btn_Register)
        Me.PanelUnRegistered.Location = New System.Drawing.Point(8, 32)
        Me.PanelUnRegistered.Name = "PanelUnRegistered"
        Me.PanelUnRegistered.Size = New System.Drawing.Size(312, 64)
        Me.PanelUnRegistered.TabIndex = 7
        '
        'txtbox_UnlockCode
        '
        Me.txtbox_UnlockCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtbox_UnlockCode.Location = New System.Drawing.Point(80, 8)
        Me.txtbox_UnlockCode.Name = "txtbox_UnlockCode"
        Me.txtbox_UnlockCode.Size = New System.Drawing.Size(224, 20)
        Me.txtbox_UnlockCode.TabIndex = 15
        Me.txtbox_UnlockCode.Text = ""
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(0, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 23)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Unlock key"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Register
        '
        Me.btn_Register.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Register.Location = New System.Drawing.Point(200, 32)
        Me.btn_Register.Name = "btn_Register"
        Me.btn_Register.Size = New System.Drawing.Size(104, 23)
        Me.btn_Register.TabIndex = 13
        Me.btn_Register.Text = "Register"
        '
        'lbl_PID
        '
        Me.lbl_PID.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.lbl_PID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_PID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PID.Location = New System.Drawing.Point(8, 8)
        Me.lbl_PID.Name = "lbl_PID"
        Me.lbl_PID.Size = New System.Drawing.Size(312, 23)
        Me.lbl_PID.TabIndex = 14
        Me.lbl_PID.Text = "Product ID: 78659-78924-96542-63214-96321"
        Me.lbl_PID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lbl_PID, "Click to copy Product ID to Clipboard")
        '
        'lbl_CopyRight
        '
        Me.lbl_CopyRight.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_CopyRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CopyRight.Location = New System.Drawing.Point(64, 256)
        Me.lbl_CopyRight.Name = "lbl_CopyRight"
        Me.lbl_CopyRight.Size = New System.Drawing.Size(208, 16)
        Me.lbl_CopyRight.TabIndex = 17
        Me.lbl_CopyRight.Text = "(c) 2005. Example Software, Ltd"
        Me.lbl_CopyRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'textbox_Message
        '
        Me.textbox_Message.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textbox_Message.Location = New System.Drawing.Point(8, 96)
        Me.textbox_Message.MaxLength = 5000
        Me.textbox_Message.Multiline = True
        Me.textbox_Message.Name = "textbox_Message"
        Me.textbox_Message.ReadOnly = True
        Me.textbox_Message.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textbox_Message.Size = New System.Drawing.Size(312, 80)
        Me.textbox_Message.TabIndex = 18
        Me.textbox_Message.Text = ""
        '
        'pb_Logo
        '
        Me.pb_Logo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb_Logo.Image = CType(resources.GetObject("pb_Logo.Image"), System.Drawing.Image)
        Me.pb_Logo.Location = New System.Drawing.Point(64, 160)
        Me.pb_Logo.Name = "pb_Logo"
        Me.pb_Logo.Size = New System.Drawing.Size(208, 104)
        Me.pb_Logo.TabIndex = 9
        Me.pb_Logo.TabStop = False
        '
        'PanelRegistered
        '
        Me.PanelRegistered.Controls.Add(Me.Label10)
        Me.PanelRegistered.Controls.Add(Me.lbl_UnlockCode)
        Me.PanelRegistered.Location = New System.Drawing.Point(8, 32)
        Me.PanelRegistered.Name = "PanelRegistered"
        Me.PanelRegistered.Size = New System.Drawing.Size(312, 56)
        Me.PanelRegistered.TabIndex = 19
        Me.PanelRegistered.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(4, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(296, 16)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Note: Thank you for registering your copy."
        '
        'lbl_UnlockCode
        '
        Me.lbl_UnlockCode.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.lbl_UnlockCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_UnlockCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_UnlockCode.Location = New System.Drawing.Point(0, 8)
        Me.lbl_UnlockCode.Name = "lbl_UnlockCode"
        Me.lbl_UnlockCode.Size = New System.Drawing.Size(312, 23)
        Me.lbl_UnlockCode.TabIndex = 15
        Me.lbl_UnlockCode.Text = "Unlock Code: 78659-78924-96542-63214-96321"
        Me.lbl_UnlockCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gb_Settings
        '
        Me.gb_Settings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_Settings.Controls.Add(Me.chk_PlayAppSoundEffects)
        Me.gb_Settings.Controls.Add(Me.chkbox_AlwaysOnTop)
        Me.gb_Settings.Controls.Add(Me.chkbox_MinOnStart)
        Me.gb_Settings.Controls.Add(Me.chk_LoadOnStart)
        Me.gb_Settings.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.gb_Settings.Location = New System.Drawing.Point(8, 160)
        Me.gb_Settings.Name = "gb_Settings"
        Me.gb_Settings.Size = New System.Drawing.Size(344, 112)
        Me.gb_Settings.TabIndex = 8
        Me.gb_Settings.TabStop = False
        Me.gb_Settings.Text = "General Settings"
        '
        'chk_PlayAppSoundEffects
        '
        Me.chk_PlayAppSoundEffects.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.chk_PlayAppSoundEffects.Location = New System.Drawing.Point(19, 87)
        Me.chk_PlayAppSoundEffects.Name = "chk_PlayAppSoundEffects"
        Me.chk_PlayAppSoundEffects.Size = New System.Drawing.Size(184, 16)
        Me.chk_PlayAppSoundEffects.TabIndex = 6
        Me.chk_PlayAppSoundEffects.Text = "Play application Sound Effects"
        '
        'chkbox_AlwaysOnTop
        '
        Me.chkbox_AlwaysOnTop.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.chkbox_AlwaysOnTop.Location = New System.Drawing.Point(19, 66)
        Me.chkbox_AlwaysOnTop.Name = "chkbox_AlwaysOnTop"
        Me.chkbox_AlwaysOnTop.Size = New System.Drawing.Size(184, 16)
        Me.chkbox_AlwaysOnTop.TabIndex = 5
        Me.chkbox_AlwaysOnTop.Text = "Always on Top"
        '
        'chkbox_MinOnStart
        '
        Me.chkbox_MinOnStart.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.chkbox_MinOnStart.Location = New System.Drawing.Point(19, 45)
        Me.chkbox_MinOnStart.Name = "chkbox_MinOnStart"
        Me.chkbox_MinOnStart.Size = New System.Drawing.Size(184, 16)
        Me.chkbox_MinOnStart.TabIndex = 4
        Me.chkbox_MinOnStart.Text = "Minimize on Windows startup"
        '
        'chk_LoadOnStart
        '
        Me.chk_LoadOnStart.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.chk_LoadOnStart.Location = New System.Drawing.Point(19, 24)
        Me.chk_LoadOnStart.Name = "chk_LoadOnStart"
        Me.chk_LoadOnStart.Size = New System.Drawing.Size(176, 16)
        Me.chk_LoadOnStart.TabIndex = 3
        Me.chk_LoadOnStart.Text = "Load on Windows startup"
        '
        'gb_Reminder
        '
        Me.gb_Reminder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_Reminder.Controls.Add(Me.chkbox_PlayWave)
        Me.gb_Reminder.Controls.Add(Me.gb_PlayWave)
        Me.gb_Reminder.Controls.Add(Me.chkbox_popup)
        Me.gb_Reminder.Controls.Add(Me.numUpDwn_Days)
        Me.gb_Reminder.Controls.Add(Me.chkbox_Remind)
        Me.gb_Reminder.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.gb_Reminder.Location = New System.Drawing.Point(8, 8)
        Me.gb_Reminder.Name = "gb_Reminder"
        Me.gb_Reminder.Size = New System.Drawing.Size(344, 138)
        Me.gb_Reminder.TabIndex = 7
        Me.gb_Reminder.TabStop = False
        Me.gb_Reminder.Text = "Reminder Settings"
        '
        'chkbox_PlayWave
        '
        Me.chkbox_PlayWave.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.chkbox_PlayWave.Location = New System.Drawing.Point(19, 71)
        Me.chkbox_PlayWave.Name = "chkbox_PlayWave"
        Me.chkbox_PlayWave.Size = New System.Drawing.Size(21, 16)
        Me.chkbox_PlayWave.TabIndex = 3
        '
        'gb_PlayWave
        '
        Me.gb_PlayWave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gb_PlayWave.Controls.Add(Me.btnPlayWave)
        Me.gb_PlayWave.Controls.Add(Me.btnBrowseWave)
        Me.gb_PlayWave.Controls.Add(Me.txtbox_Play)
        Me.gb_PlayWave.Controls.Add(Me.Label13)
        Me.gb_PlayWave.Enabled = False
        Me.gb_PlayWave.Location = New System.Drawing.Point(30, 73)
        Me.gb_PlayWave.Name = "gb_PlayWave"
        Me.gb_PlayWave.Size = New System.Drawing.Size(306, 56)
        Me.gb_PlayWave.TabIndex = 4
        Me.gb_PlayWave.TabStop = False
        Me.gb_PlayWave.Text = "Play background sound"
        '
        'btnPlayWave
        '
        Me.btnPlayWave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPlayWave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlayWave.Location = New System.Drawing.Point(272, 24)
        Me.btnPlayWave.Name = "btnPlayWave"
        Me.btnPlayWave.Size = New System.Drawing.Size(24, 23)
        Me.btnPlayWave.TabIndex = 3
        Me.btnPlayWave.Text = ">"
        Me.ToolTip1.SetToolTip(Me.btnPlayWave, "Play sound")
        '
        'btnBrowseWave
        '
        Me.btnBrowseWave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseWave.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseWave.Location = New System.Drawing.Point(240, 24)
        Me.btnBrowseWave.Name = "btnBrowseWave"
        Me.btnBrowseWave.Size = New System.Drawing.Size(32, 23)
        Me.btnBrowseWave.TabIndex = 2
        Me.btnBrowseWave.Text = "..."
        Me.btnBrowseWave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnBrowseWave, "Browse wave file")
        '
        'txtbox_Play
        '
        Me.txtbox_Play.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtbox_Play.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtbox_Play.Location = New System.Drawing.Point(48, 24)
        Me.txtbox_Play.Name = "txtbox_Play"
        Me.txtbox_Play.ReadOnly = True
        Me.txtbox_Play.Size = New System.Drawing.Size(184, 20)
        Me.txtbox_Play.TabIndex = 1
        Me.txtbox_Play.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 24)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Play"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkbox_popup
        '
        Me.chkbox_popup.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.chkbox_popup.Location = New System.Drawing.Point(19, 49)
        Me.chkbox_popup.Name = "chkbox_popup"
        Me.chkbox_popup.Size = New System.Drawing.Size(165, 16)
        Me.chkbox_popup.TabIndex = 2
        Me.chkbox_popup.Text = "Show Pop-Up windows"
        '
        'numUpDwn_Days
        '
        Me.numUpDwn_Days.BackColor = System.Drawing.SystemColors.Control
        Me.numUpDwn_Days.Enabled = False
        Me.numUpDwn_Days.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numUpDwn_Days.ForeColor = System.Drawing.Color.Navy
        Me.numUpDwn_Days.Location = New System.Drawing.Point(95, 16)
        Me.numUpDwn_Days.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.numUpDwn_Days.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUpDwn_Days.Name = "numUpDwn_Days"
        Me.numUpDwn_Days.ReadOnly = True
        Me.numUpDwn_Days.Size = New System.Drawing.Size(40, 22)
        Me.numUpDwn_Days.TabIndex = 0
        ' TextAlign stays Left: Mono draws no text in a NumericUpDown this narrow that aligns it Right.
        Me.numUpDwn_Days.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkbox_Remind
        '
        Me.chkbox_Remind.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.chkbox_Remind.Location = New System.Drawing.Point(19, 24)
        Me.chkbox_Remind.Name = "chkbox_Remind"
        Me.chkbox_Remind.Size = New System.Drawing.Size(253, 16)
        Me.chkbox_Remind.TabIndex = 0
        Me.chkbox_Remind.Text = "Remind me                Days Before Due Date"
        '
        'ImageList_Tab
        '
        Me.ImageList_Tab.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList_Tab.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList_Tab.ImageStream = CType(resources.GetObject("ImageList_Tab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Tab.TransparentColor = System.Drawing.Color.Transparent
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miMainHelp, Me.miMainAboutUs, Me.miMainSupport, Me.miMainCalculator})
        Me.MainMenu.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'miMainHelp
        '
        Me.miMainHelp.Index = 0
        Me.miMainHelp.Text = "&Help"
        '
        'miMainAboutUs
        '
        Me.miMainAboutUs.Index = 1
        Me.miMainAboutUs.Text = "&About Us"
        '
        'miMainSupport
        '
        Me.miMainSupport.Index = 2
        Me.miMainSupport.Text = "&Support"
        '
        'miMainCalculator
        '
        Me.miMainCalculator.Index = 3
        Me.miMainCalculator.Text = "&Calculator"
        '
        'tbar_Commands
        '
        Me.tbar_Commands.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbar_Commands.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbar_Commands.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.Seperator1, Me.Seperator2, Me.tbbtnADD, Me.tbbtnEdit, Me.tbbtnDetails, Me.tbbtnDelete, Me.tbbtnFilter, Me.Seperator5, Me.tbbtnReport, Me.Seperator3, Me.tbbtnReceived, Me.tbbtnPaid, Me.tbbtnUndo, Me.tbbtnRefresh, Me.Seperator4, Me.tbbtnCall, Me.tbbtnEmail, Me.tbbtnWeb})
        Me.tbar_Commands.Dock = System.Windows.Forms.DockStyle.None
        Me.tbar_Commands.DropDownArrows = True
        Me.tbar_Commands.ImageList = Me.ImageList_Buttons
        Me.tbar_Commands.Location = New System.Drawing.Point(0, 337)
        Me.tbar_Commands.Name = "tbar_Commands"
        Me.tbar_Commands.ShowToolTips = True
        Me.tbar_Commands.Size = New System.Drawing.Size(697, 44)
        Me.tbar_Commands.TabIndex = 1
        '
        'Seperator1
        '
        Me.Seperator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Seperator2
        '
        Me.Seperator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbtnADD
        '
        Me.tbbtnADD.ImageIndex = 0
        Me.tbbtnADD.ToolTipText = "Add"
        '
        'tbbtnEdit
        '
        Me.tbbtnEdit.ImageIndex = 1
        Me.tbbtnEdit.ToolTipText = "Edit"
        '
        'tbbtnDetails
        '
        Me.tbbtnDetails.ImageIndex = 2
        Me.tbbtnDetails.ToolTipText = "Details"
        '
        'tbbtnDelete
        '
        Me.tbbtnDelete.ImageIndex = 3
        Me.tbbtnDelete.ToolTipText = "Delete"
        '
        'tbbtnFilter
        '
        Me.tbbtnFilter.ImageIndex = 10
        Me.tbbtnFilter.ToolTipText = "Filter Records"
        '
        'Seperator5
        '
        Me.Seperator5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbtnReport
        '
        Me.tbbtnReport.ImageIndex = 4
        Me.tbbtnReport.ToolTipText = "Report"
        '
        'Seperator3
        '
        Me.Seperator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbtnReceived
        '
        Me.tbbtnReceived.ImageIndex = 5
        Me.tbbtnReceived.ToolTipText = "Payment Received"
        Me.tbbtnReceived.Visible = False
        '
        'tbbtnPaid
        '
        Me.tbbtnPaid.ImageIndex = 6
        Me.tbbtnPaid.ToolTipText = "Bill Paid"
        '
        'tbbtnUndo
        '
        Me.tbbtnUndo.ImageIndex = 11
        Me.tbbtnUndo.ToolTipText = "Undo"
        '
        'tbbtnRefresh
        '
        Me.tbbtnRefresh.ImageIndex = 12
        Me.tbbtnRefresh.ToolTipText = "Refresh"
        '
        'Seperator4
        '
        Me.Seperator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbbtnCall
        '
        Me.tbbtnCall.ImageIndex = 7
        Me.tbbtnCall.ToolTipText = "Call or Fax"
        '
        'tbbtnEmail
        '
        Me.tbbtnEmail.ImageIndex = 8
        Me.tbbtnEmail.ToolTipText = "Email"
        '
        'tbbtnWeb
        '
        Me.tbbtnWeb.ImageIndex = 9
        Me.tbbtnWeb.ToolTipText = "Web"
        '
        'ImageList_Buttons
        '
        Me.ImageList_Buttons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList_Buttons.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList_Buttons.ImageStream = CType(resources.GetObject("ImageList_Buttons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Buttons.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusBar
        '
        Me.StatusBar.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar.Location = New System.Drawing.Point(0, 375)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbpanel_Info, Me.sbpanel_Logo})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(696, 32)
        Me.StatusBar.SizingGrip = False
        Me.StatusBar.TabIndex = 2
        '
        'sbpanel_Info
        '
        Me.sbpanel_Info.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbpanel_Info.Width = 556
        '
        'sbpanel_Logo
        '
        Me.sbpanel_Logo.Icon = CType(resources.GetObject("sbpanel_Logo.Icon"), System.Drawing.Icon)
        Me.sbpanel_Logo.Text = "Bill Reminder"
        Me.sbpanel_Logo.Width = 140
        '
        'NotifyIconApp
        '
        Me.NotifyIconApp.ContextMenu = Me.ContextMenuNotifyIcon
        Me.NotifyIconApp.Icon = CType(resources.GetObject("NotifyIconApp.Icon"), System.Drawing.Icon)
        Me.NotifyIconApp.Text = "Bill Reminder Ver 1.0"
        '
        'ContextMenuNotifyIcon
        '
        Me.ContextMenuNotifyIcon.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miCMenuDHeading, Me.MenuItem14, Me.miNormal, Me.miMinimize, Me.miMaximize, Me.MenuItem7, Me.miHelp, Me.miAboutUs, Me.MenuItem10, Me.miHideShow, Me.miClose})
        '
        'miCMenuDHeading
        '
        Me.miCMenuDHeading.Enabled = False
        Me.miCMenuDHeading.Index = 0
        Me.miCMenuDHeading.Text = "Bill Reminder Ver 1.0"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 1
        Me.MenuItem14.Text = "-"
        '
        'miNormal
        '
        Me.miNormal.Enabled = False
        Me.miNormal.Index = 2
        Me.miNormal.Text = "Normal"
        '
        'miMinimize
        '
        Me.miMinimize.Index = 3
        Me.miMinimize.Text = "Minimize"
        '
        'miMaximize
        '
        Me.miMaximize.Index = 4
        Me.miMaximize.Text = "Maximize"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.Text = "-"
        '
        'miHelp
        '
        Me.miHelp.Index = 6
        Me.miHelp.Text = "Help"
        '
        'miAboutUs
        '
        Me.miAboutUs.Index = 7
        Me.miAboutUs.Text = "About Us"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 8
        Me.MenuItem10.Text = "-"
        '
        'miHideShow
        '
        Me.miHideShow.Index = 9
        Me.miHideShow.Text = "Hide"
        '
        'miClose
        '
        Me.miClose.Index = 10
        Me.miClose.Text = "Close"
        '
        'Timer_Reminder
        '
        Me.Timer_Reminder.Interval = 250
        '
        'Timer_Loading
        '
        Me.Timer_Loading.Interval = 10
        '
        'Timer_Schedule
        '
        Me.Timer_Schedule.Interval = 250
        '
        'OpenFileDialogWav
        '
        Me.OpenFileDialogWav.DefaultExt = "*.wav"
        Me.OpenFileDialogWav.Filter = "Wave Files|*.wav"
        Me.OpenFileDialogWav.RestoreDirectory = True
        Me.OpenFileDialogWav.Title = "Select wave file"
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(696, 407)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.tabControl_Main)
        Me.Controls.Add(Me.tbar_Commands)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu
        Me.MinimumSize = New System.Drawing.Size(704, 0)
        Me.Name = "frmMain"
        Me.Opacity = 0
        Me.ShowInTaskbar = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "0"
        Me.Text = "Bill Reminder"
        Me.tabControl_Main.ResumeLayout(False)
        Me.tbpg_BillsPayable.ResumeLayout(False)
        Me.tbpg_BillsReceivable.ResumeLayout(False)
        Me.tbpg_Schedulling.ResumeLayout(False)
        Me.tbpg_History.ResumeLayout(False)
        Me.tbpg_Settings.ResumeLayout(False)
        Me.Panel_RegInfo.ResumeLayout(False)
        Me.PanelUnRegistered.ResumeLayout(False)
        Me.PanelRegistered.ResumeLayout(False)
        Me.gb_Settings.ResumeLayout(False)
        Me.gb_Reminder.ResumeLayout(False)
        Me.gb_PlayWave.ResumeLayout(False)
        CType(Me.numUpDwn_Days, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpanel_Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpanel_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
