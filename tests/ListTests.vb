''' <summary>
''' Exercises the bill lists of the main window end to end: adding, editing, viewing, deleting,
''' paying, receiving, undoing, refreshing and sorting rows. It also covers the file round trip,
''' amount formatting, the row comparer and the roll-back store. Many tests seed the four data files
''' through Seed, start the main window, pick a row, and set up a dialog or message answer before
''' pressing a toolbar button by index. Results are checked on the list, the total labels and the
''' rows read back from each file through Saved.
''' </summary>
Public Class ListTests
    Inherits FreshAppTest

    ''' <summary>
    ''' Today's date in the MMM-dd-yyyy form the rows use, for dates the code fills in when adding
    ''' or clearing a bill.
    ''' </summary>
    Private Shared ReadOnly Today As String = Date.Today.ToString("MMM-dd-yyyy")

    ''' <summary>
    ''' Writes two payables (Gas Co $ 12.50 and Water Co $ 30.00), one receivable, one schedule and
    ''' two history rows (Power Co paid $ 40.00, Acme received $ 200.00), so the payable total
    ''' starts at $ 42.50.
    ''' </summary>
    Private Shared Sub Seed()
        BillsPayable.writeToFileFromList(Rows({"Gas Co", "Gas", "$ 12.50", "Jan-20-2030", "Bill Payable", "", "No", "7"}, Files(0).Row))
        BillsReceivable.writeToFileFromList(Rows(Files(1).Row))
        BillSchedule.writeToFileFromList(Rows(Files(2).Row))
        BillHistory.writeToFileFromList(Rows({"Jan-05-2030", "Jan-04-2030", "Paid to Power Co", "$ 40.00", "", "", "Bill Payable", "7", "Power", "Power Co"}, Files(3).Row))
    End Sub

    ''' <summary>
    ''' Marks the row both selected and focused, as a user click would.
    ''' </summary>
    Private Shared Sub Pick(ByVal lstv As ListView, ByVal index As Integer)
        lstv.Items(index).Selected = True
        lstv.Items(index).Focused = True
    End Sub

    Private Shared Function Texts(ByVal item As ListViewItem) As String()
        Return item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray()
    End Function

    ''' <summary>
    ''' First-column texts joined by commas, such as "Gas Co,Water Co" for the seeded payables.
    ''' </summary>
    Private Shared Function Names(ByVal lstv As ListView) As String
        Return String.Join(",", lstv.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
    End Function

    ''' <summary>
    ''' Total labels in a fixed order: payable, receivable, history paid, history received; the
    ''' asserts below rely on this order.
    ''' </summary>
    Private Shared Function Totals(ByVal main As frmMain) As String()
        Return {main.lbl_BP_TBP.Text, main.lbl_BR_TBR.Text, main.lbl_History_TBP.Text, main.lbl_History_TBR.Text}
    End Function

    ''' <summary>
    ''' Reads a file into a fresh list, so the asserts see what was saved rather than what the
    ''' window shows; the reader's Boolean result is dropped.
    ''' </summary>
    Private Shared Function Saved(ByVal read As Func(Of ListView, Boolean)) As ListView
        Dim lstv As New ListView()
        read(lstv)
        Return lstv
    End Function

    Private Shared ReadOnly BP As Func(Of ListView, Boolean) = Function(l) BillsPayable.populateListFromFile(l)
    Private Shared ReadOnly BR As Func(Of ListView, Boolean) = Function(l) BillsReceivable.populateListFromFile(l)
    Private Shared ReadOnly BS As Func(Of ListView, Boolean) = Function(l) BillSchedule.populateListFromFile(l)
    Private Shared ReadOnly BH As Func(Of ListView, Boolean) = Function(l) BillHistory.populateListFromFile(l)

    <Fact>
    Public Sub AddReceivableBillAddsRowTotalAndFile()
        Dim main = StartMain()
        ' Tab 1 holds receivables, so toolbar button 0 adds a row there.
        main.tabControl_Main.SelectedIndex = 1
        Answer(Of frmAdd)(Sub(f)
            f.txtbox_ToOrFrom.Text = "Acme"
            f.txtbox_Particular.Text = "Repair"
            f.txtbox_Amount.Text = "75"
            f.txtbox_Amount_decimals.Text = "05"
            Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
        End Sub)
        Press(main.tbar_Commands, 0)

        ' Date, type, blank note, remind Yes and 7 are filled in without being set in the dialog;
        ' amount 75 with decimals 05 gives $ 75.05.
        Dim row = {"Acme", "Repair", "$ 75.05", Today, "Bill Receivable", "", "Yes", "7"}
        Assert.Equal("$ 75.05", main.lbl_BR_TBR.Text)
        Assert.Equal(row, Texts(Saved(BR).Items(0)))
    End Sub

    <Fact>
    Public Sub AddScheduleKeepsItsTypeAndChecksTheRowToRemind()
        Dim main = StartMain()
        main.tabControl_Main.SelectedIndex = 2
        Answer(Of frmAddSchedule)(Sub(f)
            f.txtbox_ToOrFrom.Text = "Tenant"
            f.txtbox_Particular.Text = "Rent"
            f.txtbox_Amount.Text = "350"
            f.dtp_Date.Value = New Date(2030, 3, 5)
            f.rbtn_BR.Checked = True
            Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
        End Sub)
        Press(main.tbar_Commands, 0)

        ' Picking the receivable radio button saves the type as Bill Receivable, the amount 350
        ' with no decimals becomes $ 350.00, and remind Yes shows as a checked row.
        Dim row = {"Mar-05-2030", "Tenant", "Rent", "$ 350.00", "Bill Receivable", "", "Yes", "7"}
        Assert.True(main.lstv_Schedulling.Items(0).Checked)
        Assert.Equal(row, Texts(Saved(BS).Items(0)))
    End Sub

    <Fact>
    Public Sub EditBillOrScheduleByToolbarOrDoubleClick()
        Seed()
        Dim main = StartMain()
        ' Row 1 is Water Co; the edit changes only its amount and its remind flag.
        Pick(main.lstv_BP, 1)
        Answer(Of frmAdd)(Sub(f)
            f.txtbox_Amount.Text = "45"
            f.chkbox_Remind.Checked = False
            Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
        End Sub)
        Press(main.tbar_Commands, 1)
        Assert.Equal({"Water Co", "Water", "$ 45.00", "Jan-22-2030", "Bill Payable", "", "No", "7"}, Texts(main.lstv_BP.Items(1)))
        ' $ 12.50 + $ 45.00 = $ 57.50.
        Assert.Equal("$ 57.50", main.lbl_BP_TBP.Text)
        Assert.Equal("$ 45.00", Saved(BP).Items(1).SubItems(2).Text)

        main.tabControl_Main.SelectedIndex = 1
        Pick(main.lstv_BR, 0)
        Answer(Of frmAdd)(Sub(f)
            f.txtbox_ToOrFrom.Text = "Acme Ltd"
            Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
        End Sub)
        ' A double click on the receivable list opens the same edit as toolbar button 1.
        Raise(main.lstv_BR, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("Acme Ltd", Saved(BR).Items(0).Text)

        main.tabControl_Main.SelectedIndex = 2
        Pick(main.lstv_Schedulling, 0)
        Answer(Of frmAddSchedule)(Sub(f)
            f.txtbox_Amount.Text = "400"
            f.rbtn_BR.Checked = True
            f.chkbox_RemindIt.Checked = False
            Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
        End Sub)
        Press(main.tbar_Commands, 1)
        ' The schedule row switches from payable to receivable, and remind becomes No, which also
        ' unchecks the row.
        Dim row = {"Mar-05-2030", "Landlord", "Rent", "$ 400.00", "Bill Receivable", "", "No", "7"}
        Assert.False(main.lstv_Schedulling.Items(0).Checked)
        Assert.Equal(row, Texts(Saved(BS).Items(0)))
    End Sub

    <Fact>
    Public Sub DetailsOnEachListOpenReadOnly()
        Seed()
        Dim main = StartMain()
        Dim lists = {main.lstv_BP, main.lstv_BR, main.lstv_Schedulling, main.lstv_History}
        Dim seen As New List(Of String)
        ' Records whether Done is shown, whether the amount box is read-only and what it holds,
        ' then cancels.
        Dim look = Sub(done As Button, amount As TextBox, cancel As Button)
            seen.Add(done.Visible & " " & amount.ReadOnly & " " & amount.Text)
            Ui.Raise(cancel, "OnClick", EventArgs.Empty)
        End Sub
        For t = 0 To 3
            main.tabControl_Main.SelectedIndex = t
            Pick(lists(t), 0)
            If t = 2 Then
                Answer(Of frmAddSchedule)(Sub(f) look(f.btnDone, f.txtbox_Amount, f.btnCancel))
            Else
                Answer(Of frmAdd)(Sub(f) look(f.btnDone, f.txtbox_Amount, f.btnCancel))
            End If
            ' Toolbar button 2 opens the details of the picked row.
            Press(main.tbar_Commands, 2)
        Next

        ' The amount box holds only the whole part, so $ 12.50 shows as 12 and $ 1,000.00 as 1000.
        Assert.Equal({"False True 12", "False True 1000", "False True 350", "False True 40"}, seen)
    End Sub

    <Fact>
    Public Sub AddDialogButtonsPaint()
        Dim bmp As New Bitmap(80, 32)
        ' Passes if drawing each dialog button into a bitmap raises nothing.
        For Each b In {New frmAdd().btnDone, New frmAdd().btnCancel, New frmAddSchedule().btnDone, New frmAddSchedule().btnCancel}
            b.DrawToBitmap(bmp, New Rectangle(0, 0, 80, 32))
        Next
    End Sub

    <Fact>
    Public Sub DeleteOnEachListAfterYesUpdatesTotalsAndFiles()
        Seed()
        Dim main = StartMain()
        Pick(main.lstv_BP, 0)
        ' Answering No to the confirmation keeps both rows.
        AnswerMessage(DialogResult.No)
        Press(main.tbar_Commands, 3)
        Assert.Equal("Gas Co,Water Co", Names(main.lstv_BP))

        Dim lists = {main.lstv_BP, main.lstv_BR, main.lstv_Schedulling, main.lstv_History}
        For t = 0 To 3
            main.tabControl_Main.SelectedIndex = t
            Pick(lists(t), 0)
            AnswerMessage(DialogResult.Yes)
            Press(main.tbar_Commands, 3)
        Next

        Assert.Equal("Are you sure you wish to delete this item?", Messages(0))
        ' Each file keeps what remains after its first row is deleted: Water Co for payables,
        ' nothing for receivables and schedules, and the Jan-06-2030 history row.
        Assert.Equal({"Water Co", "", "", "Jan-06-2030"}, {BP, BR, BS, BH}.Select(Function(r) Names(Saved(r))))
        ' Payables drop to $ 30.00, and history paid drops to $ 0.00 with Power Co gone, while the
        ' $ 200.00 received stays.
        Assert.Equal({"$ 30.00", "$ 0.00", "$ 0.00", "$ 200.00"}, Totals(main))
    End Sub

    <Fact>
    Public Sub PaidAndReceivedMoveTheRowToHistoryClearedToday()
        Seed()
        Dim main = StartMain()
        AnswerMessage(DialogResult.OK)
        AnswerMessage(DialogResult.OK)
        ' With nothing picked, pay (button 6) and receive (button 5) each show the select message,
        ' and the history totals stay at $ 40.00 and $ 200.00.
        Press(main.tbar_Commands, 6)
        Press(main.tbar_Commands, 5)
        Assert.Equal({"$ 40.00", "$ 200.00"}, Totals(main).Skip(2))
        Assert.Equal({"Please select an record from list.", "Please select an record from list."}, Messages)

        ' Pays Water Co from the payable tab, then receives Acme from the receivable tab.
        Pick(main.lstv_BP, 1)
        Press(main.tbar_Commands, 6)
        main.tabControl_Main.SelectedIndex = 1
        Pick(main.lstv_BR, 0)
        Press(main.tbar_Commands, 5)

        Dim paid = {"Jan-22-2030", Today, "Paid to Water Co", "$ 30.00", "", "", "Bill Payable", "7", "Water", "Water Co"}
        ' Cleared rows are appended after the two seeded history rows: due date first, today as
        ' the clearance date, the amount in the paid or received column, then note, type, the 7 or
        ' 5 column, subject and payee from the bill.
        Dim received = {"Jan-25-2030", Today, "Received from Acme", "", "$ 1,000.00", "note", "Bill Receivable", "5", "Repair", "Acme"}
        Assert.Equal({paid, received}, Saved(BH).Items.Cast(Of ListViewItem)().Skip(2).Select(AddressOf Texts))
        Assert.Equal({"Gas Co", ""}, {Names(Saved(BP)), Names(Saved(BR))})
        ' History totals become 40.00 + 30.00 = $ 70.00 and 200.00 + 1,000.00 = $ 1,200.00, while
        ' the moved rows leave the payable and receivable lists.
        Assert.Equal({"$ 12.50", "$ 0.00", "$ 70.00", "$ 1,200.00"}, Totals(main))
    End Sub

    <Fact>
    Public Sub UndoRevertsTheLastDeleteEditAndAdd()
        Seed()
        Dim main = StartMain()
        Pick(main.lstv_BP, 0)
        AnswerMessage(DialogResult.Yes)
        Press(main.tbar_Commands, 3)
        ' Toolbar button 11 undoes the last action, here the delete of Gas Co.
        Press(main.tbar_Commands, 11)
        Assert.Equal("Gas Co,Water Co", Names(Saved(BP)))

        Pick(main.lstv_BP, 1)
        Answer(Of frmAdd)(Sub(f)
            f.txtbox_Amount.Text = "45"
            Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
        End Sub)
        Press(main.tbar_Commands, 1)
        ' Undoing the edit brings Water Co back to $ 30.00.
        Press(main.tbar_Commands, 11)
        Assert.Equal("$ 30.00", Saved(BP).Items(1).SubItems(2).Text)

        Answer(Of frmAdd)(Sub(f)
            f.txtbox_ToOrFrom.Text = "Phone Co"
            f.txtbox_Particular.Text = "Phone"
            f.txtbox_Amount.Text = "9"
            Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
        End Sub)
        Press(main.tbar_Commands, 0)
        ' Undoing the add removes Phone Co again.
        Press(main.tbar_Commands, 11)
        Assert.Equal("Gas Co,Water Co", Names(Saved(BP)))
    End Sub

    <Fact>
    Public Sub UndoOnHistoryRestoresADeleteOrSendsTheRowBack()
        Seed()
        Dim main = StartMain()
        main.tabControl_Main.SelectedIndex = 3
        AnswerMessage(DialogResult.OK)
        ' Called with no history row picked, undoHistory shows the select message first.
        BillHistory.undoHistory(main.lstv_BP, main.lstv_History)
        Pick(main.lstv_History, 0)
        AnswerMessage(DialogResult.Yes)
        Press(main.tbar_Commands, 3)
        ' Undoing the history delete puts Power Co back in its place, before the Jan-06-2030 row.
        Press(main.tbar_Commands, 11)
        Assert.Equal("Jan-05-2030,Jan-06-2030", Names(Saved(BH)))

        ' Each pass sends the top history row back to its list after a Yes: Power Co first, then
        ' Acme.
        For i = 1 To 2
            Pick(main.lstv_History, 0)
            AnswerMessage(DialogResult.Yes)
            Press(main.tbar_Commands, 11)
        Next

        Assert.Equal({"Please select an record from list.", "Are you sure you wish to delete this item?",
            "Do you wish to make this bill unpaid.", "Do you wish to make this bill not received."}, Messages)
        ' The returned payable is appended with remind No and the history row's due date; the
        ' receivable comes back with subject Fix and a blank note.
        Assert.Equal({"Power Co", "Power", "$ 40.00", "Jan-05-2030", "Bill Payable", "", "No", "7"}, Texts(Saved(BP).Items(2)))
        Assert.Equal({"Acme", "Fix", "$ 200.00", "Jan-06-2030", "Bill Receivable", "", "No", "3"}, Texts(Saved(BR).Items(1)))
        Assert.Equal(0, Saved(BH).Items.Count)
        ' Payables become 12.50 + 30.00 + 40.00 = $ 82.50 and receivables 1,000.00 + 200.00 = $
        ' 1,200.00, with history emptied.
        Assert.Equal({"$ 82.50", "$ 1,200.00", "$ 0.00", "$ 0.00"}, Totals(main))

        main.tabControl_Main.SelectedIndex = 2
        Pick(main.lstv_Schedulling, 0)
        AnswerMessage(DialogResult.Yes)
        Press(main.tbar_Commands, 3)
        main.tabControl_Main.SelectedIndex = 3
        ' Undo pressed on the history tab still restores the schedule delete made on tab 2.
        Press(main.tbar_Commands, 11)
        Assert.Equal("Mar-05-2030", Names(Saved(BS)))
    End Sub

    <Fact>
    Public Sub RefreshReloadsTheListFromItsFileAndEndsItsFilter()
        Seed()
        Dim main = StartMain()
        Answer(Of frmFilter)(Sub(f)
            f.cmbCreditors.SelectedItem = "Gas Co"
            Ui.Raise(f.btnApplyFilter, "OnClick", EventArgs.Empty)
        End Sub)
        ' Toolbar button 10 opens the filter, here limited to payee Gas Co.
        Press(main.tbar_Commands, 10)
        Assert.Equal("Gas Co", Names(main.lstv_BP))
        ' The payable file is rewritten behind the window, so only a reload can show Acme.
        BillsPayable.writeToFileFromList(Rows(Files(1).Row))

        ' Refresh (button 12) reads the file again and drops the filter.
        Press(main.tbar_Commands, 12)
        Assert.Equal("Acme", Names(main.lstv_BP))
        AnswerMessage(DialogResult.OK)
        ' Delete right after the refresh shows the select message, so no row is picked after the
        ' reload.
        Press(main.tbar_Commands, 3)
        Assert.Equal({"Please select an record from list."}, Messages)
    End Sub

    <Fact>
    Public Sub ColumnClickSortsDatesAsDatesAmountsAsNumbersAndToggles()
        BillsPayable.writeToFileFromList(Rows({"B", "x", "$ 9.00", "Mar-01-2029", "Bill Payable", "", "No", "7"},
            {"C", "x", "$ 1,000.00", "Jan-15-2030", "Bill Payable", "", "No", "7"},
            {"A", "x", "$ 10.00", "Feb-10-2029", "Bill Payable", "", "No", "7"}))
        Dim main = StartMain()
        ' Column 3 holds due dates; Feb-10-2029, Mar-01-2029 and Jan-15-2030 sort as A,B,C by
        ' date.
        Raise(main.lstv_BP, "OnColumnClick", New ColumnClickEventArgs(3))
        Assert.Equal("A,B,C", Names(main.lstv_BP))
        ' A second click on the same column reverses the order.
        Raise(main.lstv_BP, "OnColumnClick", New ColumnClickEventArgs(3))
        Assert.Equal("C,B,A", Names(main.lstv_BP))
        ' Amounts in column 2 sort by value, 9 < 10 < 1,000, giving B,A,C; plain text order would
        ' have put $ 1,000.00 first.
        Raise(main.lstv_BP, "OnColumnClick", New ColumnClickEventArgs(2))
        Assert.Equal("B,A,C", Names(main.lstv_BP))
    End Sub

    <Fact>
    Public Sub AmountsAreFormattedAndSummedPastTheDollarPrefix()
        ' Amounts get two decimals and thousands separators; 1234.567 rounds to 1,234.57, and an
        ' empty or non-numeric value gives 0.00.
        Assert.Equal({"1,234.50", "1,234.57", "7.00", "0.50", "0.00", "0.00"},
            {"1234.5", "1234.567", "7", "0.5", "", "abc"}.Select(Function(v) BillsCommon.getDecimalAmount(v)))
        ' sumColumn strips the "$ " prefix and counts an empty cell as zero: 1,234.50 + 0 + 0.50 =
        ' 1235.
        Assert.Equal(1235.0, BillsCommon.sumColumn(Rows({"$ 1,234.50"}, {""}, {"$ 0.50"}), 0))

        AnswerMessage(DialogResult.OK)
        ' A cell without the prefix shows one message, and the sum stays 1,234.50, so neither 12
        ' nor the later 0.50 is counted.
        Assert.Equal(1234.5, BillsCommon.sumColumn(Rows({"$ 1,234.50"}, {"12"}, {"$ 0.50"}), 0))
        Assert.Single(Messages)
    End Sub

    <Fact>
    Public Sub ComparerOrdersDatesAmountsAndText()
        Dim a As New ListViewItem({"apple", "$ 9.00", "Mar-01-2029"})
        Dim b As New ListViewItem({"Banana", "$ 10.00", "Jan-15-2030"})
        Dim cmp = Function(col As Integer, order As SortOrder) Math.Sign(New ListViewItemComparer(col, order, 1).Compare(a, b))

        ' Column 0 ranks apple before Banana despite case, column 1 ranks $ 9.00 below $ 10.00,
        ' and column 2 ranks Mar-01-2029 before Jan-15-2030.
        Assert.Equal({-1, -1, -1}, {0, 1, 2}.Select(Function(c) cmp(c, SortOrder.Ascending)))
        Assert.Equal({1, 1, 1}, {0, 1, 2}.Select(Function(c) cmp(c, SortOrder.Descending)))
        ' SortOrder.None makes the pair compare equal.
        Assert.Equal(0, cmp(0, SortOrder.None))
        ' The two-argument constructor also orders column 0 ascending.
        Assert.Equal(-1, Math.Sign(New ListViewItemComparer(0, SortOrder.Ascending).Compare(a, b)))
    End Sub

    ''' <summary>
    ''' For each data file: its file name, writer, reader and one sample row in that file's column
    ''' layout. Schedule rows start with the date; history rows carry due and clearance dates,
    ''' separate paid and received columns, subject and payee.
    ''' </summary>
    Private Shared ReadOnly Files As (Name As String, Write As Func(Of ListView, Boolean), Read As Func(Of ListView, Boolean), Row As String())() = {
        ("BPData.ezz", Function(l) BillsPayable.writeToFileFromList(l), BP, {"Water Co", "Water", "$ 30.00", "Jan-22-2030", "Bill Payable", "", "Yes", "7"}),
        ("BRData.ezz", Function(l) BillsReceivable.writeToFileFromList(l), BR, {"Acme", "Repair", "$ 1,000.00", "Jan-25-2030", "Bill Receivable", "note", "No", "5"}),
        ("BSData.ezz", Function(l) BillSchedule.writeToFileFromList(l), BS, {"Mar-05-2030", "Landlord", "Rent", "$ 350.00", "Bill Payable", "", "Yes", "7"}),
        ("BHData.ezz", Function(l) BillHistory.writeToFileFromList(l), BH, {"Jan-06-2030", "Jan-07-2030", "Received from Acme", "", "$ 200.00", "", "Bill Receivable", "3", "Fix", "Acme"})}

    <Fact>
    Public Sub EachFileReadsBackWhatWasWritten()
        For Each f In Files
            ' Writing two copies of the row and reading them back must both return True and give
            ' the same cells.
            Assert.True(f.Write(Rows(f.Row, f.Row)))
            Dim back As New ListView()
            Assert.True(f.Read(back))
            Assert.Equal({f.Row, f.Row}, back.Items.Cast(Of ListViewItem)().Select(AddressOf Texts))
        Next
        ' Reading also styles rows: the first payable gets a Lavender background, the Yes schedule
        ' row comes back checked, and the payable schedule row and receivable history row get the
        ' two fore colours below.
        Assert.Equal(Color.Lavender, Saved(BP).Items(0).BackColor)
        Assert.True(Saved(BS).Items(0).Checked)
        Assert.Equal({Color.FromArgb(192, 0, 0), Color.FromArgb(0, 0, 192)}, {Saved(BS).Items(0).ForeColor, Saved(BH).Items(0).ForeColor})
    End Sub

    <Fact>
    Public Sub CutShortFileGivesFalseAndKeepsTheWholeRows()
        For Each f In Files
            f.Write(Rows(f.Row, f.Row))
            Dim bytes = File.ReadAllBytes(DataFile(f.Name))
            ' Cuts the last two bytes so the final row is incomplete.
            File.WriteAllBytes(DataFile(f.Name), bytes.Take(bytes.Length - 2).ToArray())
            Dim back = Rows({"old"})
            ' Reading the cut file returns False, yet the whole first row is loaded in place of
            ' "old".
            Assert.False(f.Read(back))
            Assert.Equal(f.Row, Texts(back.Items(0)))
        Next
    End Sub

    <Fact>
    Public Sub RollBackUndoesAndRedoesAddEditAndDelete()
        Dim tabs As New TabControl()
        tabs.TabPages.Add("a")
        tabs.TabPages.Add("b")
        Dim undo As New Roll_Back_ListItems()
        undo.setTabControl = tabs
        Dim lstv = Rows({"A", "1"}, {"B", "2"})
        ' With nothing backed up, restoreList returns False.
        Assert.False(undo.restoreList())

        tabs.SelectedIndex = 1
        undo.backupList(lstv.Items.Add("C"), lstv, BRaction.ADD)
        tabs.SelectedIndex = 0
        ' Undo removes C and selects tab 1 again, the tab where the backup was made.
        Assert.True(undo.restoreList())
        Assert.Equal({"A,B", "1"}, {Names(lstv), tabs.SelectedIndex.ToString()})
        ' A second restoreList redoes the add, so restores alternate between undo and redo of the
        ' last action.
        undo.restoreList()
        Assert.Equal("A,B,C", Names(lstv))

        Dim first = lstv.Items(0)
        undo.backupList(first, lstv, BRaction.EDIT)
        undo.setReplacementItem(first)
        ' The item changes only after both calls; the first restore shows the old value 1, the
        ' next one 9.
        first.SubItems(1).Text = "9"
        undo.restoreList()
        Assert.Equal("1", lstv.Items(0).SubItems(1).Text)
        undo.restoreList()
        Assert.Equal("9", lstv.Items(0).SubItems(1).Text)

        undo.backupList(lstv.Items(1), lstv, BRaction.DELETE)
        lstv.Items.RemoveAt(1)
        ' Undoing the delete puts B back at index 1; restoring again removes it.
        undo.restoreList()
        Assert.Equal("A,B,C", Names(lstv))
        undo.restoreList()
        Assert.Equal("A,C", Names(lstv))
    End Sub
End Class
