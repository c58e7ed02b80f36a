' Dispatches each toolbar click by the button's ImageIndex and, for most buttons, by the selected
' tab (0 payable, 1 receivable, 2 schedule, 3 history). The actions are add, edit, delete, paid,
' received, details, filter, report, undo, refresh, plus three contact buttons. The ListView
' controls are the working data. After a change, the handler recomputes the dollar total labels
' from a list column with BillsCommon.sumColumn and getDecimalAmount, then rewrites the matching
' file from the list with writeToFileFromList. Two pieces of state are shared between clicks.
' ListsFilterState blocks every changing action while any list is filtered, and only a refresh of
' that list clears it. BillsCommon.listBackup holds the undo data, which a refresh discards unless
' the last action was a delete.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Buttons are told apart only by ImageIndex, so reordering the toolbar's image list changes
    ''' what each button does. The checks are separate If blocks rather than ElseIf, but a button
    ''' has one index, so at most one block runs per click.
    ''' </summary>
    Private Sub tbar_Commands_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbar_Commands.ButtonClick

        ' The click sound plays before any check, so it is heard even when the action is then
        ' refused.
        Sound.PlayWaveResource("Click.wav")

        ' ImageIndex 0 adds a new payable bill, receivable bill or schedule entry, depending on
        ' the tab.
        If e.Button.ImageIndex = 0 Then

            'Adding Bills
            If ListsFilterState.State = FilterStates.Filtered Then

                ' The check reads only State, not which list is filtered, so a filter on any tab
                ' blocks adding on every tab. Return leaves the whole handler.
                MessageBox.Show("Please refresh data in the list to remove filter.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return

            End If

            ' Tab 0 is payable, tab 1 receivable and tab 2 schedule. The history tab has no add
            ' branch, so the click does nothing there.
            If Me.tabControl_Main.SelectedIndex = 0 Then

                StatusBar.Panels(0).Text = "Add New Bill"

                ' The same frmAdd dialog serves payable and receivable bills. Only the heading and
                ' the party label ("Payee" or "From") differ.
                Dim addPayableBill As New frmAdd

                addPayableBill.lbl_Heading.Text = "Add New Payable Bill"
                addPayableBill.lblHeading.Text = "Payee"
                ' The reminder lead time starts from the application-wide DaysBefore setting, and
                ' the user may change it in the dialog.
                addPayableBill.numUDdaysBefore.Value = ApplicationSettings.DaysBefore
                ' Places the dialog 8 px right of the main form's left edge and 108 px above its
                ' bottom edge, keeping its own size. For example, a main form at (100, 50) with
                ' height 600 puts the dialog at (108, 542).
                addPayableBill.SetBounds(Me.Location.X + 8, Me.Location.Y + Me.Height - 108, addPayableBill.Width, addPayableBill.Height)

                ' Opening the dialog modally with Me as owner means the code below runs only after
                ' the user closes it.
                addPayableBill.ShowDialog(Me)

                ' The dialog's response of 1 marks a confirmed entry. Any other value is handled
                ' as a cancel, and nothing is added or saved.
                If addPayableBill.response = 1 Then

                    With addPayableBill

                        ' The amount is passed as text, built from the whole and decimal boxes
                        ' joined by a dot. For example, "125" and "50" give "125.50".
                        BillsCommon.addBill( _
                            lstv_BP, _
                            .txtbox_ToOrFrom.Text, _
                            .txtbox_Particular.Text, _
                            .txtbox_Amount.Text & "." & .txtbox_Amount_decimals.Text, _
                            .dtp_Date.Value, _
                            "Bill Payable", _
                            .txtbox_Details.Text, _
                            .remindme, _
                            .numUDdaysBefore.Value)

                    End With

                    ' Column 2 holds the amount. Its sum is turned into a string and formatted by
                    ' getDecimalAmount for the total label.
                    lbl_BP_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BP, 2).ToString)
                    Sound.PlayWaveResource("BillIn.wav")
                    StatusBar.Panels(0).Text = "New Bill Added"

                    ' The payable file is rewritten from the list's current contents, so the new
                    ' row is saved only through this call.
                    BillsPayable.writeToFileFromList(lstv_BP)

                Else
                    StatusBar.Panels(0).Text = ""
                End If

                ' A form shown with ShowDialog is not disposed when closed, so it is disposed here
                ' after its fields have been read.
                addPayableBill.Dispose()

            ElseIf Me.tabControl_Main.SelectedIndex = 1 Then

                StatusBar.Panels(0).Text = "Add New Bill"

                Dim addReceivableBill As New frmAdd

                addReceivableBill.lbl_Heading.Text = "Add New Receivable Bill"
                addReceivableBill.lblHeading.Text = "From"
                addReceivableBill.numUDdaysBefore.Value = ApplicationSettings.DaysBefore
                addReceivableBill.SetBounds(Me.Location.X + 8, Me.Location.Y + Me.Height - 108, addReceivableBill.Width, addReceivableBill.Height)

                addReceivableBill.ShowDialog(Me)

                If addReceivableBill.response = 1 Then

                    With addReceivableBill
                        ' Same flow as the payable branch, but the row goes into lstv_BR with the
                        ' type "Bill Receivable" and updates the receivable total and file.
                        BillsCommon.addBill( _
                            lstv_BR, _
                            .txtbox_ToOrFrom.Text, _
                            .txtbox_Particular.Text, _
                            .txtbox_Amount.Text & "." & .txtbox_Amount_decimals.Text, _
                            .dtp_Date.Value, _
                            "Bill Receivable", _
                        .txtbox_Details.Text, _
                        .remindme, _
                        .numUDdaysBefore.Value)

                    End With


                    lbl_BR_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BR, 2).ToString)
                    Sound.PlayWaveResource("BillIn.wav")
                    StatusBar.Panels(0).Text = "New Bill Added"

                    BillsReceivable.writeToFileFromList(lstv_BR)

                Else
                    StatusBar.Panels(0).Text = ""
                End If

                addReceivableBill.Dispose()

            ElseIf Me.tabControl_Main.SelectedIndex = 2 Then

                StatusBar.Panels(0).Text = "Add New Schedule"

                ' Schedule entries use frmAddSchedule, which adds a status value. No total label
                ' is kept for this tab.
                Dim addScheduledBill As New frmAddSchedule

                addScheduledBill.lbl_Heading.Text = "Add New Schedule"
                addScheduledBill.numUDdaysBefore.Value = ApplicationSettings.DaysBefore
                addScheduledBill.SetBounds(Me.Location.X + 8, Me.Location.Y + Me.Height - 108, addScheduledBill.Width, addScheduledBill.Height)
                addScheduledBill.ShowDialog(Me)

                If addScheduledBill.response = 1 Then

                    With addScheduledBill

                        ' BillSchedule.addBill takes the date first, then party, particulars,
                        ' amount, status, details, reminder flag and lead days. This order differs
                        ' from BillsCommon.addBill.
                        BillSchedule.addBill( _
                        lstv_Schedulling, _
                        .dtp_Date.Value, _
                        .txtbox_ToOrFrom.Text, _
                        .txtbox_Particular.Text, _
                        .txtbox_Amount.Text & "." & .txtbox_Amount_decimals.Text, _
                        .status, _
                        .txtbox_Details.Text, _
                        .remindIt, _
                        .numUDdaysBefore.Value)

                    End With

                    Sound.PlayWaveResource("BillIn.wav")
                    StatusBar.Panels(0).Text = "New Schedule Added"

                    BillSchedule.writeToFileFromList(lstv_Schedulling)

                Else
                    StatusBar.Panels(0).Text = ""
                End If

                addScheduledBill.Dispose()

            End If

        End If

        ' ImageIndex 3 deletes the selected entry on any of the four tabs and is blocked by the
        ' same filter check.
        If e.Button.ImageIndex = 3 Then

            'Deleiting Bills/Schedulling
            If ListsFilterState.State = FilterStates.Filtered Then

                MessageBox.Show("Please refresh data in the list to remove filter.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return

            End If

            If Me.tabControl_Main.SelectedIndex = 0 Then

                ' deleteBill returns a Boolean. Only on True are the total and the file updated,
                ' so a refused or empty delete leaves both untouched.
                If BillsCommon.deleteBill(lstv_BP) Then

                    StatusBar.Panels(0).Text = "Payable Bill Deleted"
                    lbl_BP_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BP, 2).ToString)
                    BillsPayable.writeToFileFromList(lstv_BP)


                End If


            ElseIf Me.tabControl_Main.SelectedIndex = 1 Then

                If BillsCommon.deleteBill(lstv_BR) Then

                    StatusBar.Panels(0).Text = "Receivable Bill Deleted"
                    lbl_BR_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BR, 2).ToString)
                    BillsReceivable.writeToFileFromList(lstv_BR)

                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 2 Then

                ' Schedule deletion uses the shared BillsCommon.deleteBill but saves through
                ' BillSchedule, and no total is shown.
                If BillsCommon.deleteBill(lstv_Schedulling) Then

                    StatusBar.Panels(0).Text = "Scheduled Bill Deleted"
                    BillSchedule.writeToFileFromList(lstv_Schedulling)

                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 3 Then

                If BillsCommon.deleteBill(lstv_History) Then

                    StatusBar.Panels(0).Text = "Bill from History Deleted"

                    ' History keeps payable amounts in column 3 and receivable amounts in column
                    ' 4, so both of its totals are recomputed after a delete.
                    lbl_History_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_History, 3).ToString)
                    lbl_History_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_History, 4).ToString)
                    BillHistory.writeToFileFromList(lstv_History)

                End If

            End If

        End If

        ' ImageIndex 6 marks a payable bill as paid. It always works on lstv_BP and lstv_History,
        ' whatever tab is selected.
        If e.Button.ImageIndex = 6 Then

            'Bill Paid
            If ListsFilterState.State = FilterStates.Filtered Then

                MessageBox.Show("Please refresh data in the list to remove filter.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return

            End If

            StatusBar.Panels(0).Text = "Bill Paid"

            ' billPaid takes both lists, and its return value becomes the history payable total.
            ' Both files are then saved, and the payable total is recomputed from column 2.
            lbl_History_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.billPaid(lstv_BP, lstv_History))

            BillHistory.writeToFileFromList(lstv_History)
            BillsPayable.writeToFileFromList(lstv_BP)
            lbl_BP_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BP, 2).ToString)

        End If

        ' ImageIndex 5 is the receivable counterpart of the paid action. It always works on
        ' lstv_BR and lstv_History.
        If e.Button.ImageIndex = 5 Then

            'Bill Received
            If ListsFilterState.State = FilterStates.Filtered Then

                MessageBox.Show("Please refresh data in the list to remove filter.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return

            End If

            StatusBar.Panels(0).Text = "Bill Received"

            ' billReceived's return value is formatted as the history receivable total. Both
            ' affected files are then rewritten.
            lbl_History_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.billReceived(lstv_BR, lstv_History))

            BillHistory.writeToFileFromList(lstv_History)
            BillsReceivable.writeToFileFromList(lstv_BR)
            lbl_BR_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BR, 2).ToString)

        End If

        ' ImageIndex 1 edits the selected entry on tabs 0 to 2. The history tab has no edit
        ' branch.
        If e.Button.ImageIndex = 1 Then

            'Editing Bills/Schedule
            If ListsFilterState.State = FilterStates.Filtered Then

                MessageBox.Show("Please refresh data in the list to remove filter.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return

            End If

            If Me.tabControl_Main.SelectedIndex = 0 Then

                StatusBar.Panels(0).Text = "Editing Bill"

                ' The "Payee" or "From" text is handed to editBill for its dialog. The total,
                ' sound, status and save run only when editBill returns True.
                If BillsCommon.editBill(Me, lstv_BP, "Payee") Then

                    lbl_BP_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BP, 2).ToString)
                    Sound.PlayWaveResource("BillIn.wav")
                    StatusBar.Panels(0).Text = "Bill Edited"
                    BillsPayable.writeToFileFromList(lstv_BP)


                Else

                    StatusBar.Panels(0).Text = ""
                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 1 Then

                StatusBar.Panels(0).Text = "Editing Bill"

                If BillsCommon.editBill(Me, lstv_BR, "From") Then

                    lbl_BR_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BR, 2).ToString)
                    Sound.PlayWaveResource("BillIn.wav")
                    StatusBar.Panels(0).Text = "Bill Edited"
                    BillsReceivable.writeToFileFromList(lstv_BR)

                Else

                    StatusBar.Panels(0).Text = ""
                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 2 Then

                StatusBar.Panels(0).Text = "Editing Schedule"

                ' Schedule editing has its own editBill without a party label, and it updates no
                ' total.
                If BillSchedule.editBill(Me, lstv_Schedulling) Then

                    Sound.PlayWaveResource("BillIn.wav")
                    StatusBar.Panels(0).Text = "Schedule Edited"
                    BillSchedule.writeToFileFromList(lstv_Schedulling)

                Else

                    StatusBar.Panels(0).Text = ""
                End If

            End If

        End If

        ' ImageIndex 2 shows details for all four tabs. It is not blocked by the filter check, and
        ' nothing is saved.
        If e.Button.ImageIndex = 2 Then

            'Details
            Dim temp As String = StatusBar.Panels(0).Text

            ' The status text captured in temp is put back once each details viewer returns, so
            ' viewing details leaves the status bar as it was.
            If Me.tabControl_Main.SelectedIndex = 0 Then

                StatusBar.Panels(0).Text = "Viewing Details"
                BillsCommon.showBillDetails(Me, lstv_BP, "Payee")
                StatusBar.Panels(0).Text = temp

            ElseIf Me.tabControl_Main.SelectedIndex = 1 Then

                StatusBar.Panels(0).Text = "Viewing Details"
                BillsCommon.showBillDetails(Me, lstv_BR, "From")
                StatusBar.Panels(0).Text = temp

            ElseIf Me.tabControl_Main.SelectedIndex = 2 Then

                StatusBar.Panels(0).Text = "Viewing Details"
                BillSchedule.showBillDetails(Me, lstv_Schedulling)
                StatusBar.Panels(0).Text = temp

            ElseIf Me.tabControl_Main.SelectedIndex = 3 Then

                StatusBar.Panels(0).Text = "Viewing Details"
                BillHistory.showBillDetails(Me, lstv_History)
                StatusBar.Panels(0).Text = temp
            End If


        End If

        ' ImageIndex 7 only writes contact text into the status bar.
        If e.Button.ImageIndex = 7 Then


            StatusBar.Panels(0).Text = "Fax No: 1.800.555.0100"

        End If

        ' ImageIndex 8 shows a contact text, then asks the shell to open the default mail handler
        ' with a mailto address.
        If e.Button.ImageIndex = 8 Then

            StatusBar.Panels(0).Text = "Email: software@vendor.example"
            Try

                ' Any exception, for example when no mail handler is registered, is caught and
                ' ignored, and the status text stays as set.
                System.Diagnostics.Process.Start("mailto:software@vendor.example")

            Catch ex As Exception

            End Try

        End If

        ' ImageIndex 9 writes the web address to the status bar and starts explorer.exe with it as
        ' the argument.
        If e.Button.ImageIndex = 9 Then

            StatusBar.Panels(0).Text = "Web Site: http:\\www.vendor.example"
            Try

                ' As with mail, a failure to start the process is swallowed silently.
                System.Diagnostics.Process.Start("explorer.exe", "http:\\www.vendor.example")

            Catch ex As Exception

            End Try

        End If

        ' ImageIndex 10 opens the filter dialog for the current tab. The dialog gets the list type
        ' and the ListView it will act on directly.
        If e.Button.ImageIndex = 10 Then

            If Me.tabControl_Main.SelectedIndex = 0 Then

                Dim filterB As New frmFilter
                filterB.filterListType = ListType.Bills_Payable
                filterB.lstv = lstv_BP
                ' The combo is filled from column 0 of the payable list, the party column.
                BillsCommon.populateCombo(filterB.cmbCreditors, lstv_BP, 0)
                ' Unlike the add dialogs, this one is shown without an owner or a set position.
                filterB.ShowDialog()

                ' filterApplied of 1 means a real filter was applied and 2 means rows were only
                ' highlighted. Any other value changes no state. After a filter, the list is
                ' recorded so that refreshing this tab can clear the lock.
                If filterB.filterApplied = 1 Then

                    ListsFilterState.List = ListType.Bills_Payable
                    ListsFilterState.State = FilterStates.Filtered
                    StatusBar.Panels(0).Text = "Filter Applied"

                    ' The total is recomputed from the list after filtering, so it shows the sum
                    ' of what the list now holds.
                    lbl_BP_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BP, 2).ToString)

                ElseIf filterB.filterApplied = 2 Then

                    ' Highlighting sets ListsHighLight and leaves the state NonFiltered, so
                    ' changing actions stay allowed.
                    ListsHighLight = 1
                    ListsFilterState.List = ListType.Bills_Payable
                    ListsFilterState.State = FilterStates.NonFiltered
                    StatusBar.Panels(0).Text = "Records Highlighted"

                End If

                filterB.Dispose()


            ElseIf Me.tabControl_Main.SelectedIndex = 1 Then

                Dim filterB As New frmFilter
                filterB.filterListType = ListType.Bills_Receivable
                filterB.lstv = lstv_BR
                ' For receivables, the parties go into the debtors combo instead of the creditors
                ' combo.
                BillsCommon.populateCombo(filterB.cmbDebtors, lstv_BR, 0)
                filterB.ShowDialog()

                If filterB.filterApplied = 1 Then

                    ListsFilterState.List = ListType.Bills_Receivable
                    ListsFilterState.State = FilterStates.Filtered
                    StatusBar.Panels(0).Text = "Filter Applied"

                    lbl_BR_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BR, 2).ToString)

                ElseIf filterB.filterApplied = 2 Then

                    ListsHighLight = 1
                    ListsFilterState.List = ListType.Bills_Receivable
                    ListsFilterState.State = FilterStates.NonFiltered
                    StatusBar.Panels(0).Text = "Records Highlighted"

                End If

                filterB.Dispose()

            ElseIf Me.tabControl_Main.SelectedIndex = 2 Then

                Dim filterB As New frmFilter
                filterB.filterListType = ListType.Bills_Schedule
                filterB.lstv = lstv_Schedulling
                ' The schedule list mixes both bill types. Column 1 holds the party, and
                ' populateCombo fills each combo only with rows of the given type.
                BillSchedule.populateCombo(filterB.cmbCreditors, lstv_Schedulling, 1, "Bill Payable")
                BillSchedule.populateCombo(filterB.cmbDebtors, lstv_Schedulling, 1, "Bill Receivable")
                filterB.ShowDialog()

                If filterB.filterApplied = 1 Then

                    ListsFilterState.List = ListType.Bills_Schedule
                    ListsFilterState.State = FilterStates.Filtered
                    StatusBar.Panels(0).Text = "Filter Applied"

                ElseIf filterB.filterApplied = 2 Then

                    ListsHighLight = 1
                    ListsFilterState.List = ListType.Bills_Schedule
                    ListsFilterState.State = FilterStates.NonFiltered
                    StatusBar.Panels(0).Text = "Records Highlighted"

                End If

                filterB.Dispose()

            ElseIf Me.tabControl_Main.SelectedIndex = 3 Then

                Dim filterB As New frmFilter
                filterB.filterListType = ListType.Bills_History
                filterB.lstv = lstv_History
                ' In history, the party is in column 2, and each combo again takes only rows of
                ' the matching type.
                BillHistory.populateCombo(filterB.cmbCreditors, lstv_History, 2, "Bill Payable")
                BillHistory.populateCombo(filterB.cmbDebtors, lstv_History, 2, "Bill Receivable")
                filterB.ShowDialog()

                If filterB.filterApplied = 1 Then

                    ListsFilterState.List = ListType.Bills_History
                    ListsFilterState.State = FilterStates.Filtered
                    StatusBar.Panels(0).Text = "Filter Applied"
                    ' After a history filter, both history totals are recomputed from the filtered
                    ' list's columns 3 and 4.
                    lbl_History_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_History, 3).ToString)
                    lbl_History_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_History, 4).ToString)

                ElseIf filterB.filterApplied = 2 Then

                    ListsHighLight = 1
                    ListsFilterState.List = ListType.Bills_History
                    ListsFilterState.State = FilterStates.NonFiltered
                    StatusBar.Panels(0).Text = "Records Highlighted"

                End If

                filterB.Dispose()

            End If

        End If

        ' ImageIndex 4 shows a report for tabs 0, 1 and 3. On the schedule tab the click only
        ' clears the status bar.
        If e.Button.ImageIndex = 4 Then

            'Report
            StatusBar.Panels(0).Text = ""

            If Me.tabControl_Main.SelectedIndex = 0 Then

                ' An empty list gets a message, and the handler returns before any report data is
                ' written.
                If lstv_BP.Items.Count < 1 Then

                    MessageBox.Show("No data for reports. The data sheet is empty.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Return

                End If

                Dim report As New frmReportViewer
                report.reportType = ReportTypes.Payable
                ' writeBPBR builds the report source from the list. The XML file is removed only
                ' after the viewer has closed and been disposed.
                report.reportsource = xmlData.writeBPBR(lstv_BP)
                report.ShowDialog()
                report.Dispose()

                StatusBar.Panels(0).Text = "Report viewed"
                xmlData.removeXML("BPBRData.xml")

            ElseIf Me.tabControl_Main.SelectedIndex = 1 Then

                If lstv_BR.Items.Count < 1 Then

                    MessageBox.Show("No data for reports. The data sheet is empty.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Return

                End If

                Dim report As New frmReportViewer
                report.reportType = ReportTypes.Receivable
                ' Receivable reports reuse writeBPBR and the same BPBRData.xml file name as
                ' payable reports, and differ only in reportType.
                report.reportsource = xmlData.writeBPBR(lstv_BR)
                report.ShowDialog()
                report.Dispose()

                StatusBar.Panels(0).Text = "Report viewed"
                xmlData.removeXML("BPBRData.xml")

            ElseIf Me.tabControl_Main.SelectedIndex = 3 Then

                If lstv_History.Items.Count < 1 Then

                    MessageBox.Show("No data for reports. The data sheet is empty.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Return

                End If

                Dim report As New frmReportViewer
                report.reportType = ReportTypes.History
                ' History reports go through writeHistory, and HistoryData.xml is the file removed
                ' afterwards.
                report.reportsource = xmlData.writeHistory(lstv_History)
                report.ShowDialog()
                report.Dispose()

                StatusBar.Panels(0).Text = "Report viewed"
                xmlData.removeXML("HistoryData.xml")

            End If

        End If

        ' ImageIndex 11 undoes the last change and is blocked while any list is filtered.
        If e.Button.ImageIndex = 11 Then

            'Undo
            If ListsFilterState.State = FilterStates.Filtered Then

                MessageBox.Show("Please refresh data in the list to remove filter.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return

            End If

            If Me.tabControl_Main.SelectedIndex = 0 Then

                ' On every tab all four lists are saved after a restore, so whichever list the
                ' backup held is written to its file.
                If BillsCommon.listBackup.restoreList Then

                    BillsPayable.writeToFileFromList(lstv_BP)
                    BillsReceivable.writeToFileFromList(lstv_BR)
                    BillHistory.writeToFileFromList(lstv_History)
                    BillSchedule.writeToFileFromList(lstv_Schedulling)

                    StatusBar.Panels(0).Text = "Undo performed"

                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 1 Then

                ' Same as tab 0: restoreList returns True when it restored something, and only
                ' then are all four files rewritten.
                If BillsCommon.listBackup.restoreList Then

                    BillsPayable.writeToFileFromList(lstv_BP)
                    BillsReceivable.writeToFileFromList(lstv_BR)
                    BillHistory.writeToFileFromList(lstv_History)
                    BillSchedule.writeToFileFromList(lstv_Schedulling)

                    StatusBar.Panels(0).Text = "Undo performed"

                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 2 Then

                If BillsCommon.listBackup.restoreList Then

                    BillsPayable.writeToFileFromList(lstv_BP)
                    BillsReceivable.writeToFileFromList(lstv_BR)
                    BillHistory.writeToFileFromList(lstv_History)
                    BillSchedule.writeToFileFromList(lstv_Schedulling)
                    StatusBar.Panels(0).Text = "Undo performed"

                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 3 Then

                ' On the history tab, exactly one selected row means that row is moved back to its
                ' open list. With none or several selected, the handler falls back to the general
                ' backup restore below.
                If lstv_History.SelectedItems.Count = 1 Then

                    ' The bill type is read from column 6 of the focused item. If that text is
                    ' neither type string, nothing happens.
                    If lstv_History.FocusedItem.SubItems(6).Text = "Bill Payable" Then

                        If MessageBox.Show("Do you wish to make this bill unpaid.", "Bill Reminder", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                            ' The user confirmed, so undoHistory gets the payable list as target.
                            ' The payable total and both history totals are recomputed, and both
                            ' files are saved.
                            BillHistory.undoHistory(lstv_BP, lstv_History)
                            lbl_BP_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BP, 2).ToString)
                            lbl_History_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_History, 3).ToString)
                            lbl_History_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_History, 4).ToString)
                            BillsPayable.writeToFileFromList(lstv_BP)
                            BillHistory.writeToFileFromList(lstv_History)
                            StatusBar.Panels(0).Text = "Undo performed"

                        End If

                    ElseIf lstv_History.FocusedItem.SubItems(6).Text = "Bill Receivable" Then

                        If MessageBox.Show("Do you wish to make this bill not received.", "Bill Reminder", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                            ' Same as the payable case, with lstv_BR as the target and the
                            ' receivable total and file updated.
                            BillHistory.undoHistory(lstv_BR, lstv_History)
                            lbl_BR_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_BR, 2).ToString)
                            lbl_History_TBP.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_History, 3).ToString)
                            lbl_History_TBR.Text = "$ " & BillsCommon.getDecimalAmount(BillsCommon.sumColumn(lstv_History, 4).ToString)
                            BillsReceivable.writeToFileFromList(lstv_BR)
                            BillHistory.writeToFileFromList(lstv_History)
                            StatusBar.Panels(0).Text = "Undo performed"

                        End If

                    End If

                Else

                    ' With no single selection, the general restore runs, and all four files are
                    ' rewritten so whichever list it restored is saved.
                    If BillsCommon.listBackup.restoreList Then

                        BillsPayable.writeToFileFromList(lstv_BP)
                        BillsReceivable.writeToFileFromList(lstv_BR)
                        BillHistory.writeToFileFromList(lstv_History)
                        BillSchedule.writeToFileFromList(lstv_Schedulling)
                        StatusBar.Panels(0).Text = "Undo performed"

                    End If

                End If

            End If

        End If

        ' ImageIndex 12 reloads the current tab's list from its file, discarding anything on
        ' screen that was never saved.
        If e.Button.ImageIndex = 12 Then

            StatusBar.Panels(0).Text = "List Refreshed"

            If Me.tabControl_Main.SelectedIndex = 0 Then

                ' The undo backup is destroyed unless the last recorded action was a DELETE. A
                ' delete can therefore still be undone after a refresh, while other undo data is
                ' lost.
                If BillsCommon.listBackup.undoState <> BRaction.DELETE Then

                    BillsCommon.listBackup.destroyBackup()

                End If

                ' The list and this button stay disabled while populateListFromFile rebuilds the
                ' list, then both are enabled again.
                lstv_BP.Enabled = False
                e.Button.Enabled = False
                BillsPayable.populateListFromFile(lstv_BP)
                lstv_BP.Enabled = True
                e.Button.Enabled = True

                ' The filter lock is cleared only when the filtered list is this tab's list.
                ' Refreshing another tab leaves the lock and its list record in place.
                If ListsFilterState.State = FilterStates.Filtered Then

                    If ListsFilterState.List = ListType.Bills_Payable Then

                        ListsFilterState.State = FilterStates.NonFiltered
                        ListsFilterState.List = ListType.NoList

                    End If

                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 1 Then

                ' Same refresh flow for the receivable list and its file.
                If BillsCommon.listBackup.undoState <> BRaction.DELETE Then

                    BillsCommon.listBackup.destroyBackup()

                End If

                lstv_BR.Enabled = False
                e.Button.Enabled = False
                BillsReceivable.populateListFromFile(lstv_BR)
                lstv_BR.Enabled = True
                e.Button.Enabled = True

                If ListsFilterState.State = FilterStates.Filtered Then

                    If ListsFilterState.List = ListType.Bills_Receivable Then

                        ListsFilterState.State = FilterStates.NonFiltered
                        ListsFilterState.List = ListType.NoList

                    End If

                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 2 Then

                ' Same refresh flow for the schedule list, clearing the lock only if the schedule
                ' list was the filtered one.
                If BillsCommon.listBackup.undoState <> BRaction.DELETE Then

                    BillsCommon.listBackup.destroyBackup()

                End If

                lstv_Schedulling.Enabled = False
                e.Button.Enabled = False
                BillSchedule.populateListFromFile(lstv_Schedulling)
                lstv_Schedulling.Enabled = True
                e.Button.Enabled = True


                If ListsFilterState.State = FilterStates.Filtered Then

                    If ListsFilterState.List = ListType.Bills_Schedule Then

                        ListsFilterState.State = FilterStates.NonFiltered
                        ListsFilterState.List = ListType.NoList

                    End If

                End If

            ElseIf Me.tabControl_Main.SelectedIndex = 3 Then

                ' Same refresh flow for history. Unlike after a history filter, the history total
                ' labels are not recomputed here.
                If BillsCommon.listBackup.undoState <> BRaction.DELETE Then

                    BillsCommon.listBackup.destroyBackup()

                End If

                lstv_History.Enabled = False
                e.Button.Enabled = False
                BillHistory.populateListFromFile(lstv_History)
                lstv_History.Enabled = True
                e.Button.Enabled = True

                If ListsFilterState.State = FilterStates.Filtered Then

                    If ListsFilterState.List = ListType.Bills_History Then

                        ListsFilterState.State = FilterStates.NonFiltered
                        ListsFilterState.List = ListType.NoList

                    End If

                End If

            End If

        End If

    End Sub

End Class
