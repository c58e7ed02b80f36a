''' <summary>
''' Filtering and highlighting through frmFilter, reminders on Timer_Reminder and monthly schedules
''' on Timer_Schedule, each as frmMain joins them.
''' </summary>
Public Class TimedTests
    Inherits FreshAppTest

    ''' <summary>
    ''' Must match the program's message word for word; it is shown when add, edit or delete is
    ''' pressed while a filter is on.
    ''' </summary>
    Private Const Refused As String = "Please refresh data in the list to remove filter."

    ''' <summary>A bill row as the program keeps it, due on the given day.</summary>
    Private Shared Function Bill(ByVal name As String, ByVal due As Date, Optional ByVal type As String = "Bill Payable", Optional ByVal remind As String = "No", Optional ByVal days As String = "7") As String()
        ' Columns are name, subject, amount, due date, type, an empty column, reminder flag and
        ' days before; the fixed $ 10.00 means two matching rows total $ 20.00.
        Return {name, "Subject", "$ 10.00", due.ToString(ApplicationSettings.dateformat), type, "", remind, days}
    End Function

    ''' <summary>
    ''' Clicks a dialog button. Under Mono a dialog can be answered before its buttons are
    ''' selectable, and PerformClick then does nothing.
    ''' </summary>
    Private Shared Sub Click(ByVal button As Button)
        Ui.Raise(button, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Function Names(ByVal lstv As ListView, Optional ByVal col As Integer = 0) As String()
        ' Column 0 is the name in the payable and receivable lists but the date in the schedule
        ' list.
        Return lstv.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(col).Text).ToArray()
    End Function

    ' ---------- Filter and highlight ----------

    <Fact>
    Public Sub FilterByPayeeRefusesAddEditDeleteUntilRefresh()
        BillsPayable.writeToFileFromList(Rows(Bill("Gas Co", #1/20/2030#), Bill("Water Co", #1/22/2030#), Bill("Gas Co", #2/20/2030#)))
        Dim main = StartMain()
        ' The answer is queued before the press because frmFilter is modal: Ui's pump timer
        ' answers it inside the dialog's message loop, and Press returns after the dialog closes.
        Ui.Answer(Of frmFilter)(Sub(f)
                                    f.cmbCreditors.SelectedItem = "Gas Co"
                                    Click(f.btnApplyFilter)
                                End Sub)
        ' ImageIndex 10 opens frmFilter; 12, pressed below, brings every row back.
        Ui.Press(main.tbar_Commands, 10)
        Assert.Equal({"Gas Co", "Gas Co"}, Names(main.lstv_BP))
        Assert.Equal("$ 20.00", main.lbl_BP_TBP.Text)

        For Each button In {0, 1, 3}
            ' Each refused press shows one box, so one OK answer is queued ahead of each press.
            Ui.AnswerMessage(DialogResult.OK)
            Ui.Press(main.tbar_Commands, button)
        Next
        Assert.Equal({Refused, Refused, Refused}, Ui.Messages)

        Ui.Press(main.tbar_Commands, 12)
        Assert.Equal(3, main.lstv_BP.Items.Count)
        Ui.AnswerMessage(DialogResult.OK)
        ' After the refresh this press is no longer refused; with no row selected it asks for one,
        ' which is the fourth message.
        Ui.Press(main.tbar_Commands, 1)
        Assert.Equal("Please select an record from list.", Ui.Messages(3))
    End Sub

    <Fact>
    Public Sub FilterReceivablesOnOrAfterADate()
        BillsReceivable.writeToFileFromList(Rows(Bill("Acme", #3/9/2030#, "Bill Receivable"), Bill("Bolt", #3/10/2030#, "Bill Receivable"), Bill("Cork", #3/11/2030#, "Bill Receivable")))
        Dim main = StartMain()
        ' Tab 1 holds the receivables, and the filter acts on the selected tab's list.
        main.tabControl_Main.SelectedIndex = 1
        Ui.Answer(Of frmFilter)(Sub(f)
                                    f.chkFilterOnDate.Checked = True
                                    f.dtp_Date.Value = #3/10/2030#
                                    ' From 10 March on, Acme on the 9th drops, and Bolt and Cork
                                    ' total 2 × $ 10.00.
                                    f.cmbDateCriteria.SelectedItem = ">="
                                    Click(f.btnApplyFilter)
                                End Sub)
        Ui.Press(main.tbar_Commands, 10)
        Assert.Equal({"Bolt", "Cork"}, Names(main.lstv_BR))
        Assert.Equal("$ 20.00", main.lbl_BR_TBR.Text)
    End Sub

    <Fact>
    Public Sub FilterHistoryBetweenTwoDates()
        ' Payee is column 9; A's first date lies before the range while its second, 5 January,
        ' lies inside it.
        BillHistory.writeToFileFromList(Rows({"Jan-04-2030", "Jan-05-2030", "Paid to A", "$ 1.00", "", "", "Bill Payable", "7", "s", "A"},
                                             {"Jan-05-2030", "Jan-05-2030", "Paid to B", "$ 2.00", "", "", "Bill Payable", "7", "s", "B"},
                                             {"Jan-09-2030", "Jan-09-2030", "Received from C", "", "$ 4.00", "", "Bill Receivable", "7", "s", "C"},
                                             {"Jan-10-2030", "Jan-10-2030", "Paid to D", "$ 8.00", "", "", "Bill Payable", "7", "s", "D"}))
        Dim main = StartMain()
        main.tabControl_Main.SelectedIndex = 3
        Ui.Answer(Of frmFilter)(Sub(f)
                                    f.chkFilterBWTwoDates.Checked = True
                                    f.dtp_Date1.Value = #1/5/2030#
                                    f.dtp_Date2.Value = #1/9/2030#
                                    Click(f.btnApplyFilter)
                                End Sub)
        Ui.Press(main.tbar_Commands, 10)
        ' A's absence shows the filter reads the first date; B on the 5th and C on the 9th show
        ' both ends of the range count.
        Assert.Equal({"B", "C"}, Names(main.lstv_History, 9))
        Assert.Equal("$ 2.00", main.lbl_History_TBP.Text)
        ' Totals sum only the shown rows: B's paid $ 2.00 and C's received $ 4.00.
        Assert.Equal("$ 4.00", main.lbl_History_TBR.Text)
    End Sub

    <Fact>
    Public Sub HighlightKeepsRowsAndColoursTheMatchesWithoutBlockingEdits()
        BillsPayable.writeToFileFromList(Rows(Bill("Gas Co", #1/20/2030#), Bill("Water Co", #1/22/2030#)))
        Dim main = StartMain()
        Ui.Answer(Of frmFilter)(Sub(f)
                                    f.cmbCreditors.SelectedItem = "Water Co"
                                    Click(f.btnHighLight)
                                End Sub)
        Ui.Press(main.tbar_Commands, 10)
        Assert.Equal({"Gas Co", "Water Co"}, Names(main.lstv_BP))
        Assert.NotEqual(Color.Yellow, main.lstv_BP.Items(0).BackColor)
        Assert.Equal(Color.Yellow, main.lstv_BP.Items(1).BackColor)

        Ui.AnswerMessage(DialogResult.OK)
        Ui.Press(main.tbar_Commands, 1)
        ' Edit gets the selection prompt, not Refused, so highlighting does not lock the list.
        Assert.Equal({"Please select an record from list."}, Ui.Messages)
    End Sub

    ' ---------- Reminders ----------

    <Fact>
    Public Sub ReminderPaidAndReceivedMoveTheBillsToHistory()
        ' Due in 3 days within a 7-day window, so the first tick reminds.
        BillsPayable.writeToFileFromList(Rows(Bill("Gas Co", Date.Today.AddDays(3), remind:="Yes")))
        BillsReceivable.writeToFileFromList(Rows(Bill("Acme", Date.Today.AddDays(7), "Bill Receivable", "Yes")))
        Dim main = StartMain()
        ' Answers are used in queue order, so the payable reminder is expected before the
        ' receivable one in the same tick.
        Ui.Answer(Of frmReminder)(Sub(f)
                                      Assert.Equal("You have a Bill to pay.", f.lblFormTitle.Text)
                                      Click(f.btnPaidIt)
                                  End Sub)
        Ui.Answer(Of frmReminder)(Sub(f) Click(f.btnReceivedIt))
        Ui.Raise(main.Timer_Reminder, "OnTick", EventArgs.Empty)

        Assert.Equal(0, main.lstv_BP.Items.Count)
        Assert.Equal(0, main.lstv_BR.Items.Count)
        Assert.Equal({"Paid to Gas Co", "Received from Acme"}, Names(main.lstv_History, 2))
        ' Column 1 takes the day the bill was paid, today, not its due date.
        Assert.Equal(Date.Today, CDate(main.lstv_History.Items(0).SubItems(1).Text))
        Assert.Equal("$ 10.00", main.lbl_History_TBP.Text)
        ' Reading the files back shows the move was saved, not only shown.
        Dim saved As New ListView()
        BillsPayable.populateListFromFile(saved)
        Assert.Equal(0, saved.Items.Count)
        BillHistory.populateListFromFile(saved)
        Assert.Equal(2, saved.Items.Count)
    End Sub

    <Fact>
    Public Sub ReminderRemindAgainKeepItAndDelete()
        BillsPayable.writeToFileFromList(Rows(Bill("Again", Date.Today, remind:="Yes"), Bill("Keep", Date.Today, remind:="Yes"), Bill("Gone", Date.Today.AddDays(-2), remind:="Yes")))
        Dim main = StartMain()
        ' One answer per tick: each tick is expected to raise a single reminder, for the first row
        ' that is still due and flagged.
        Ui.Answer(Of frmReminder)(Sub(f)
                                      ' A due date 20 days away against a 3-day window keeps Again
                                      ' quiet on the later ticks.
                                      f.dtpNewDate.Value = Date.Today.AddDays(20)
                                      f.numUDdaysBefore.Value = 3
                                      Click(f.btnRemindAgain)
                                  End Sub)
        Ui.Raise(main.Timer_Reminder, "OnTick", EventArgs.Empty)
        Dim again = main.lstv_BP.Items(0)
        Assert.Equal(Date.Today.AddDays(20), CDate(again.SubItems(3).Text))
        Assert.Equal({"Yes", "3"}, {again.SubItems(6).Text, again.SubItems(7).Text})

        Ui.Answer(Of frmReminder)(Sub(f) Click(f.btnKeepIt))
        Ui.Raise(main.Timer_Reminder, "OnTick", EventArgs.Empty)
        ' Keep It leaves the row but sets its flag to No, so the next tick reaches Gone.
        Assert.Equal("No", main.lstv_BP.Items(1).SubItems(6).Text)

        ' Two days overdue still counts as due, since a past date gives a negative difference.
        Ui.Answer(Of frmReminder)(Sub(f) Click(f.btnDeleteBill))
        Ui.Raise(main.Timer_Reminder, "OnTick", EventArgs.Empty)
        Assert.Equal({"Again", "Keep"}, Names(main.lstv_BP))
        Dim saved As New ListView()
        BillsPayable.populateListFromFile(saved)
        Assert.Equal({"Again", "Keep"}, Names(saved))
        Assert.Equal("No", saved.Items(1).SubItems(6).Text)
    End Sub

    <Fact>
    Public Sub WithPopupsOffTheDueRowIsMarkedAndTheSoundPlays()
        ' Due sits exactly at its 7-day window, Later one day outside it, and Quiet is due today
        ' but unflagged.
        BillsPayable.writeToFileFromList(Rows(Bill("Due", Date.Today.AddDays(7), remind:="Yes"),
                                              Bill("Later", Date.Today.AddDays(8), remind:="Yes"),
                                              Bill("Quiet", Date.Today, remind:="No")))
        Dim main = StartMain()
        main.chkbox_popup.Checked = False
        Assert.Equal(Allow.No, ApplicationSettings.ShowPopup)
        Dim sound = DataFile("reminder.raw")
        ' Deleted first, so only this tick can create it.
        File.Delete(sound)
        Environment.SetEnvironmentVariable("BR_SOUND_FILE", sound)
        Try
            Ui.Raise(main.Timer_Reminder, "OnTick", EventArgs.Empty)
            ' The due row turns Wheat instead of showing a dialog; Later keeps a flagged row's
            ' Lavender, and Quiet an unflagged row's WhiteSmoke.
            Assert.Equal({Color.Wheat, Color.Lavender, Color.WhiteSmoke}, main.lstv_BP.Items.Cast(Of ListViewItem)().Select(Function(i) i.BackColor).ToArray())
            ' Mono's ALSA device hands its frames to the file only when it is closed, by its finalizer.
            For wait = 1 To 200
                ' Waits up to 200 × 50 ms, about ten seconds, collecting each time so the
                ' finalizer can write the frames.
                If File.Exists(sound) AndAlso New FileInfo(sound).Length > 0 Then Exit For
                Threading.Thread.Sleep(50)
                GC.Collect()
                GC.WaitForPendingFinalizers()
            Next
            Assert.True(New FileInfo(sound).Length > 0)
        Finally
            ' Cleared so that later tests write no sound here.
            Environment.SetEnvironmentVariable("BR_SOUND_FILE", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub DateDiffIsZeroAtTheDaysBeforeAndNegativeInsideTheWindow()
        Dim f = ApplicationSettings.dateformat
        ' Traced: 7 − 7 gives 0, 6 − 7 gives −1, −1 − 7 = −8 also gives −1, and 8 − 7 gives 1, so
        ' only the sign of days left minus days before is returned.
        Assert.Equal(0, getDateDiff(Date.Today.AddDays(7).ToString(f), Date.Today, "7"))
        Assert.Equal(-1, getDateDiff(Date.Today.AddDays(6).ToString(f), Date.Today, "7"))
        Assert.Equal(-1, getDateDiff(Date.Today.AddDays(-1).ToString(f), Date.Today, "7"))
        Assert.Equal(1, getDateDiff(Date.Today.AddDays(8).ToString(f), Date.Today, "7"))
        Assert.Equal(0, getDateDiff(Date.Today.ToString(f), Date.Today, "0"))
    End Sub

    ' ---------- Monthly schedules ----------

    ''' <summary>
    ''' Rows due this month or a month already passed are copied, not those due next year. The payable row
    ''' falls on the last day, so its step ends on the last day of a shorter next month (31 January
    ''' steps to the end of February).
    ''' </summary>
    <Fact>
    Public Sub CheckedSchedulesDueThisMonthAreCopiedAndMovedOnAMonth()
        Dim f = ApplicationSettings.dateformat
        Dim first = New Date(Date.Today.Year, Date.Today.Month, 1)
        Dim last = first.AddDays(Date.DaysInMonth(first.Year, first.Month) - 1)
        Dim nextMonth = first.AddMonths(1)
        ' Keeps the day number when it fits: 30 April steps to 30 May, not 31 May.
        Dim stepped = nextMonth.AddDays(Math.Min(last.Day, Date.DaysInMonth(nextMonth.Year, nextMonth.Month)) - 1)
        ' Landlord and Tenant are flagged and Club is not; Later is next month, Missed last month
        ' and NextYear a year on.
        BillSchedule.writeToFileFromList(Rows({last.ToString(f), "Landlord", "Rent", "$ 350.00", "Bill Payable", "", "Yes", "7"},
                                              {first.ToString(f), "Tenant", "Rent", "$ 90.00", "Bill Receivable", "", "Yes", "7"},
                                              {first.ToString(f), "Club", "Fee", "$ 5.00", "Bill Payable", "", "No", "7"},
                                              {nextMonth.ToString(f), "Later", "Fee", "$ 6.00", "Bill Payable", "", "Yes", "7"},
                                              {first.AddMonths(-1).ToString(f), "Missed", "Fee", "$ 7.00", "Bill Payable", "", "Yes", "7"},
                                              {first.AddYears(1).ToString(f), "NextYear", "Fee", "$ 8.00", "Bill Payable", "", "Yes", "7"}))
        Dim main = StartMain()
        Ui.Raise(main.Timer_Schedule, "OnTick", EventArgs.Empty)

        ' Copies land in the list for their type; Club stays out because of its No flag, and Later
        ' and NextYear because of their dates.
        Assert.Equal({"Landlord", "Missed"}, Names(main.lstv_BP))
        Assert.Equal(last.ToString(f), main.lstv_BP.Items(0).SubItems(3).Text)
        ' $ 350.00 from Landlord plus $ 7.00 from Missed.
        Assert.Equal("$ 357.00", main.lbl_BP_TBP.Text)
        Assert.Equal({"Tenant"}, Names(main.lstv_BR))
        Dim saved As New ListView()
        BillSchedule.populateListFromFile(saved)
        ' Landlord steps to its computed date, Tenant to next month, and Missed one month on to
        ' this month's first day; Club, Later and NextYear keep their dates.
        Assert.Equal({stepped.ToString(f), nextMonth.ToString(f), first.ToString(f), nextMonth.ToString(f), first.ToString(f), first.AddYears(1).ToString(f)}, Names(saved))

        ' Ticking a box writes Yes into column 6 at once; unticking writes No.
        main.lstv_Schedulling.Items(2).Checked = True
        Assert.Equal("Yes", main.lstv_Schedulling.Items(2).SubItems(6).Text)
        main.lstv_Schedulling.Items(0).Checked = False
        Assert.Equal("No", main.lstv_Schedulling.Items(0).SubItems(6).Text)
    End Sub
End Class
