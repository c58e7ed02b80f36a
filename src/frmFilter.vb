' Dialog that filters or highlights the rows of a caller-supplied ListView, choosing criteria by
' filterListType. The caller must set filterListType and lstv before the form loads, because Load
' adjusts the controls from the type and filter() hands lstv to the FilterLists routines. Check
' boxes switch their option groups on and off. The apply and highlight buttons set the shared
' FilterLists.fHighLight flag, run the same filter() pass, record the outcome in filterApplied and
' hide the form rather than close it, so the caller can still read that outcome afterwards.
Imports BillReminder.FilterLists

Partial Public Class frmFilter

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

	''' <summary>
	''' Left at NoList, neither Load nor filter() matches any branch, so no control is adjusted and
	''' no filter call is made.
	''' </summary>
	Public filterListType As ListType = ListType.NoList      ' type of list on which filter is applied
	Public lstv As ListView                                 ' defines the ListView to which filter is applied
	''' <summary>
	''' The caller reads this after the form hides to learn which button was pressed.
	''' </summary>
	Public filterApplied As Byte = 0                        'filterApplied values ===> 1 : Filter Applied  /   2 : Highlight Applied  /  0 : no filter applied by default
	'---------------------------------------------------------------
	Private Sub chkFilterOnBillType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterOnBillType.CheckedChanged
		' Toggling keeps the group in step with the check box only if the group starts disabled
		' while the box is unchecked; the same holds for the three handlers below.
		GroupBox03.Enabled = Not (GroupBox03.Enabled)
	End Sub

	Private Sub chkFilterOnDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterOnDate.CheckedChanged
		GroupBox04.Enabled = Not (GroupBox04.Enabled)
	End Sub

	Private Sub chkFilterOnReminderSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterOnReminderSettings.CheckedChanged
		GroupBox05.Enabled = Not (GroupBox05.Enabled)
	End Sub

	Private Sub chkFilterBWTwoDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterBWTwoDates.CheckedChanged
		GroupBox06.Enabled = Not (GroupBox06.Enabled)
	End Sub

	''' <summary>
	''' The payable and receivable lists disable the opposite party combo and the bill type option,
	''' and three list types reduce the date category to the single "Due Date" entry.
	''' </summary>
	Private Sub frmFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'settings initial values in combo boxes
		If filterListType = ListType.Bills_Payable Then
			cmbDebtors.Enabled = False
			chkFilterOnBillType.Enabled = False
			cmbDateCategory.Items.Clear()
			cmbDateCategory.Items.Add("Due Date")
		ElseIf filterListType = ListType.Bills_Receivable Then
			cmbCreditors.Enabled = False
			chkFilterOnBillType.Enabled = False
			cmbDateCategory.Items.Clear()
			cmbDateCategory.Items.Add("Due Date")
		ElseIf filterListType = ListType.Bills_Schedule Then
			cmbDateCategory.Items.Clear()
			cmbDateCategory.Items.Add("Due Date")
		ElseIf filterListType = ListType.Bills_History Then
			chkFilterOnReminderSettings.Enabled = False
		End If
		' showing initial values in combo boxes
		cmbCreditors.SelectedIndex = 0
		' Each combo must hold at least one item here, or setting index 0 throws; for payable,
		' receivable and schedule lists the date category then shows "Due Date".
		cmbDebtors.SelectedIndex = 0
		cmbDateCategory.SelectedIndex = 0
		cmbDateCriteria.SelectedIndex = 0
	End Sub

	''' <summary>
	''' Each enabled criterion is applied by its own FilterLists call, in the order written, with a
	''' trailing number that differs by list type: for example 0 for the party and 3 for dates on
	''' payable lists, but 1 and 0 on the schedule.
	''' </summary>
	Private Function filter()

		If filterListType = ListType.Bills_Payable Then
			If cmbCreditors.Text <> "ALL" Then
				filterByValue(lstv, cmbCreditors.Text, 0)
			End If
			If chkFilterBWTwoDates.Checked = True Then
				' Round-tripping through ToShortDateString drops the time of day, so only the
				' calendar dates picked reach the filter.
				filterByDateRange(lstv, CDate(dtp_Date1.Value.ToShortDateString), CDate(dtp_Date2.Value.ToShortDateString), 3)
			End If
			If chkFilterOnDate.Checked = True Then
				filterByDate(lstv, CDate(dtp_Date.Value.ToShortDateString), cmbDateCriteria.Text, 3)
			End If
			If chkFilterOnReminderSettings.Checked = True Then
				If rb_BillSetToRemind.Checked = True Then
					FilterLists.filterByValue(lstv, "Yes", 6)
				ElseIf rb_BillNotSetToRemind.Checked = True Then
					FilterLists.filterByValue(lstv, "No", 6)
				End If
			End If
		End If

		If filterListType = ListType.Bills_Receivable Then
			If cmbDebtors.Text <> "ALL" Then
				filterByValue(lstv, cmbDebtors.Text, 0)
			End If
			If chkFilterBWTwoDates.Checked = True Then
				filterByDateRange(lstv, CDate(dtp_Date1.Value.ToShortDateString), CDate(dtp_Date2.Value.ToShortDateString), 3)
			End If
			If chkFilterOnDate.Checked = True Then
				filterByDate(lstv, CDate(dtp_Date.Value.ToShortDateString), cmbDateCriteria.Text, 3)
			End If
			If chkFilterOnReminderSettings.Checked = True Then
				If rb_BillSetToRemind.Checked = True Then
					FilterLists.filterByValue(lstv, "Yes", 6)
				ElseIf rb_BillNotSetToRemind.Checked = True Then
					FilterLists.filterByValue(lstv, "No", 6)
				End If
			End If
		End If

		If filterListType = ListType.Bills_Schedule Then
			If cmbCreditors.Text <> "ALL" Then
				' Both party combos pass the same number 1 on the schedule, so choosing a creditor
				' and a debtor makes two successive calls on that one position.
				filterByValue(lstv, cmbCreditors.Text, 1)
			End If
			If cmbDebtors.Text <> "ALL" Then
				filterByValue(lstv, cmbDebtors.Text, 1)
			End If
			If chkFilterBWTwoDates.Checked = True Then
				filterByDateRange(lstv, CDate(dtp_Date1.Value.ToShortDateString), CDate(dtp_Date2.Value.ToShortDateString), 0)
			End If
			If chkFilterOnDate.Checked = True Then
				filterByDate(lstv, CDate(dtp_Date.Value.ToShortDateString), cmbDateCriteria.Text, 0)
			End If
			If chkFilterOnReminderSettings.Checked = True Then
				If rb_BillSetToRemind.Checked = True Then
					FilterLists.filterByValue(lstv, "Yes", 6)
				ElseIf rb_BillNotSetToRemind.Checked = True Then
					FilterLists.filterByValue(lstv, "No", 6)
				End If
			End If
			If chkFilterOnBillType.Checked = True Then
				If rb_BP.Checked = True Then
					FilterLists.filterByValue(lstv, "Bill Payable", 4)
				ElseIf rb_BR.Checked = True Then
					FilterLists.filterByValue(lstv, "Bill Receivable", 4)
				End If
			End If
		End If

		If filterListType = ListType.Bills_History Then
			If cmbCreditors.Text <> "ALL" And cmbCreditors.Text <> "ALL" Then
				FilterLists.filterByTwoValue(lstv, cmbCreditors.Text, cmbDebtors.Text, 2)
			Else
				If cmbCreditors.Text <> "ALL" Then
					FilterLists.filterByValue(lstv, cmbCreditors.Text, 2)
				End If
				If cmbDebtors.Text <> "ALL" Then
					FilterLists.filterByValue(lstv, cmbDebtors.Text, 2)
				End If
			End If
			If chkFilterBWTwoDates.Checked = True Then
				filterByDateRange(lstv, CDate(dtp_Date1.Value.ToShortDateString), CDate(dtp_Date2.Value.ToShortDateString), 0)
			End If
			If chkFilterOnDate.Checked = True Then
				' On history lists the date category decides between 0 for "Due Date" and 1 for
				' any other entry.
				If cmbDateCategory.Text = "Due Date" Then
					filterByDate(lstv, CDate(dtp_Date.Value.ToShortDateString), cmbDateCriteria.Text, 0)
				Else
					filterByDate(lstv, CDate(dtp_Date.Value.ToShortDateString), cmbDateCriteria.Text, 1)
				End If
			End If
			If chkFilterOnBillType.Checked = True Then
				If rb_BP.Checked = True Then
					' History lists pass 6 for bill type, where the schedule passes 4.
					FilterLists.filterByValue(lstv, "Bill Payable", 6)
				ElseIf rb_BR.Checked = True Then
					FilterLists.filterByValue(lstv, "Bill Receivable", 6)
				End If
			End If
		End If

	End Function
	Private Sub btnApplyFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyFilter.Click
		' filter() itself never reads this flag, so it must be set before the call to decide
		' between filtering and highlighting.
		FilterLists.fHighLight = 0
		filter()
		filterApplied = 1
		Me.Hide()
	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		' Closing resets to 0 even if an earlier apply or highlight had set 1 or 2.
		filterApplied = 0
		Me.Hide()
	End Sub

	Private Sub btnHighLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHighLight.Click
		' Same pass as Apply Filter; only the flag and the recorded value 2 differ.
		FilterLists.fHighLight = 1
		filter()
		filterApplied = 2
		Me.Hide()
	End Sub

End Class
