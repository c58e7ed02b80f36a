''' <summary>
''' Manages a schedule of bills held in a ListView with eight columns: due date, party, particulars,
''' amount as "$ " text, status, details, remind flag and days before. Rows are added, edited
''' through frmAddSchedule, shown read-only, saved to and loaded from a binary file, sorted, and
''' scanned for combo box values. addBill and editBill report each change to listBackup.
''' checkListForBills copies due reminder rows into separate payable and receivable lists through
''' BillsCommon.addBill, saves those lists, then moves the schedule row on one month and saves this
''' list. The column order written by writeToFileFromList must match the order populateListFromFile
''' reads.
''' </summary>
Module BillSchedule
  Public Function addBill(ByRef lstv As ListView, ByVal duedate As Date, ByVal ToOrFrom As String, ByVal Particulars As String, ByVal Amount As String, _
                          ByVal status As String, ByVal details As String, ByVal RemindIt As String, ByVal DaysBefore As String)
    Dim lvw As ListViewItem
    ' The date is stored as text in ApplicationSettings.dateformat; editBill, showBillDetails and
    ' checkListForBills parse it back with CDate, so the format must be one CDate can read.
    lvw = lstv.Items.Add(duedate.ToString(ApplicationSettings.dateformat))
    lvw.SubItems.Add(ToOrFrom)
    lvw.SubItems.Add(Particulars)
    ' The two-character "$ " prefix is relied on elsewhere: editBill skips it with Substring(2)
    ' and checkListForBills strips it before copying.
    lvw.SubItems.Add("$ " & getDecimalAmount(Amount))
    lvw.SubItems.Add(status)
    lvw.SubItems.Add(details)
    lvw.SubItems.Add(RemindIt)
    lvw.SubItems.Add(DaysBefore)
    If RemindIt = "Yes" Then
      lvw.Checked = True
    Else : lvw.Checked = False
    End If
    ' Payable rows are dark red and receivable rows dark blue; any other status keeps the default
    ' colour.
    If status = "Bill Payable" Then
      lvw.ForeColor = Color.FromArgb(192, 0, 0)
    ElseIf status = "Bill Receivable" Then
      lvw.ForeColor = Color.FromArgb(0, 0, 192)
    End If
    ' Called after every subitem is set, so listBackup receives the complete row.
    listBackup.backupList(lvw.ListView.Items(lvw.Index), lstv, BRaction.ADD)
    lvw = Nothing
  End Function

  Public Function editBill(ByRef MainForm As Form, ByRef lstv As ListView) As Boolean
    ' With nothing selected the user is told and no dialog opens.
    If lstv.SelectedItems.Count = 0 Then
      MessageBox.Show("Please select an record from list.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Return False
    End If
    Dim frmAddBill As New frmAddSchedule
    With frmAddBill
      .lbl_Heading.Text = "Edit Bill Schedule"
      .txtbox_ToOrFrom.Text = lstv.FocusedItem.SubItems(1).Text
      .txtbox_Particular.Text = lstv.FocusedItem.SubItems(2).Text
      Dim amtStr As ListViewItem.ListViewSubItem
      amtStr = lstv.FocusedItem.SubItems(3)
      ' The amount must contain a "." after the prefix. Example "$ 1234.50": LastIndexOf(".") is
      ' 7, Substring(2, 5) gives "1234", shown as "1234", and the decimals box gets "50". A whole
      ' part of 0 formats with "###" as empty text.
      frmAddBill.txtbox_Amount.Text = (CDbl(amtStr.Text.Substring(2, amtStr.Text.LastIndexOf(".") - 2)).ToString("###"))
      frmAddBill.txtbox_Amount_decimals.Text = amtStr.Text.Substring(amtStr.Text.LastIndexOf(".") + 1)
      amtStr = Nothing
      .dtp_Date.Value = CDate(lstv.FocusedItem.SubItems(0).Text)
      .status = lstv.FocusedItem.SubItems(4).Text
      If .status = "Bill Payable" Then
        frmAddBill.lblHeading.Text = "To"
      Else
        frmAddBill.lblHeading.Text = "From"
      End If
      .txtbox_Details.Text = lstv.FocusedItem.SubItems(5).Text
      .remindIt = lstv.FocusedItem.SubItems(6).Text
      .numUDdaysBefore.Value = CInt(lstv.FocusedItem.SubItems(7).Text)
    End With
    ' Places the dialog 8 pixels right of the main form's left edge and 108 pixels above its
    ' bottom edge.
    frmAddBill.SetBounds(MainForm.Location.X + 8, MainForm.Location.Y + MainForm.Height - 108, frmAddBill.Width, frmAddBill.Height)
    frmAddBill.ShowDialog(MainForm)
    Dim Amount As String
    ' A response other than 1 leaves the row untouched and returns False.
    If frmAddBill.response = 1 Then
      ' Both listBackup calls happen before any subitem is overwritten below.
      listBackup.backupList(lstv.FocusedItem, lstv, BRaction.EDIT)
      listBackup.setReplacementItem(lstv.FocusedItem)
      With frmAddBill
        lstv.FocusedItem.SubItems(0).Text = .dtp_Date.Value.ToString(ApplicationSettings.dateformat)
        lstv.FocusedItem.SubItems(1).Text = .txtbox_ToOrFrom.Text
        lstv.FocusedItem.SubItems(2).Text = .txtbox_Particular.Text
        ' Rejoins the whole and decimal boxes with "." and formats them through getDecimalAmount,
        ' as addBill does.
        Amount = frmAddBill.txtbox_Amount.Text & "." & frmAddBill.txtbox_Amount_decimals.Text
        lstv.FocusedItem.SubItems(3).Text = "$ " & getDecimalAmount(Amount)
        lstv.FocusedItem.SubItems(4).Text = .status
        lstv.FocusedItem.SubItems(5).Text = .txtbox_Details.Text
        lstv.FocusedItem.SubItems(6).Text = .remindIt
        ' The numeric value becomes text through implicit conversion.
        lstv.FocusedItem.SubItems(7).Text = .numUDdaysBefore.Value
        If .remindIt = "Yes" Then
          lstv.FocusedItem.Checked = True
        Else
          lstv.FocusedItem.Checked = False
        End If
        If .status = "Bill Payable" Then
          lstv.FocusedItem.ForeColor = Color.FromArgb(192, 0, 0)
        ElseIf .status = "Bill Receivable" Then
          lstv.FocusedItem.ForeColor = Color.FromArgb(0, 0, 192)
        End If
      End With
      editBill = True
    Else
      editBill = False
    End If
    ' The dialog is disposed whether or not the edit was confirmed.
    frmAddBill.Dispose()
  End Function

  Public Function showBillDetails(ByRef MainForm As Form, ByRef lstv As ListView) As Boolean
    If lstv.SelectedItems.Count = 0 Then
      MessageBox.Show("Please select an record from list.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Exit Function
    End If
    Dim frmAddBill As New frmAddSchedule
    ' Only this path sets formstatus to 1; editBill leaves it at its default.
    frmAddBill.formstatus = 1
    With frmAddBill
      .lbl_Heading.Text = "View Bill Schedule Details"
      .txtbox_ToOrFrom.Text = lstv.FocusedItem.SubItems(1).Text
      .txtbox_Particular.Text = lstv.FocusedItem.SubItems(2).Text
      Dim amtStr As ListViewItem.ListViewSubItem
      amtStr = lstv.FocusedItem.SubItems(3)
      frmAddBill.txtbox_Amount.Text = (CDbl(amtStr.Text.Substring(2, amtStr.Text.LastIndexOf(".") - 2)).ToString("###"))
      frmAddBill.txtbox_Amount_decimals.Text = amtStr.Text.Substring(amtStr.Text.LastIndexOf(".") + 1)
      amtStr = Nothing
      .dtp_Date.Value = CDate(lstv.FocusedItem.SubItems(0).Text)
      .status = lstv.FocusedItem.SubItems(4).Text
      If .status = "Bill Payable" Then
        frmAddBill.lblHeading.Text = "To"
      Else
        frmAddBill.lblHeading.Text = "From"
      End If
      .txtbox_Details.Text = lstv.FocusedItem.SubItems(5).Text
      .numUDdaysBefore.Value = CInt(lstv.FocusedItem.SubItems(7).Text)
    End With
    frmAddBill.SetBounds(MainForm.Location.X + 8, MainForm.Location.Y + MainForm.Height - 108, frmAddBill.Width, frmAddBill.Height)
    ' Nothing is read back after the dialog closes, so the row stays unchanged.
    frmAddBill.ShowDialog(MainForm)
    frmAddBill.Dispose()
  End Function

  Public Function writeToFileFromList(ByRef lstv As ListView) As Boolean
    Dim mystream As IO.FileStream = Nothing
    Try
      ' The result starts as True; only the Catch block sets it to False.
      writeToFileFromList = True
      ' FileMode.Create truncates any existing file, so the file holds exactly the current rows;
      ' an empty list gives an empty file.
      mystream = New IO.FileStream(Application.StartupPath & "\BSData.ezz", IO.FileMode.Create, IO.FileAccess.Write)
      Dim mywriter As New IO.BinaryWriter(mystream)
      Dim lvsi As Integer
      For lvsi = 0 To lstv.Items.Count - 1
        ' Each row is written as eight length-prefixed strings with no header or row count, so the
        ' reader must take exactly eight strings per row.
        mywriter.Write(lstv.Items(lvsi).SubItems(0).Text)
        mywriter.Write(lstv.Items(lvsi).SubItems(1).Text)
        mywriter.Write(lstv.Items(lvsi).SubItems(2).Text)
        mywriter.Write(lstv.Items(lvsi).SubItems(3).Text)
        mywriter.Write(lstv.Items(lvsi).SubItems(4).Text)
        mywriter.Write(lstv.Items(lvsi).SubItems(5).Text)
        mywriter.Write(lstv.Items(lvsi).SubItems(6).Text)
        mywriter.Write(lstv.Items(lvsi).SubItems(7).Text)
      Next
      mywriter.Flush()
      mywriter.Close()
      mystream.Close()
    Catch ex As Exception
      ' On any failure the stream is closed if it was opened and False is returned.
      If Not mystream Is Nothing Then mystream.Close()
      writeToFileFromList = False
    End Try
  End Function

  Public Function populateListFromFile(ByRef lstv As ListView) As Boolean
    Dim mystream As IO.FileStream = Nothing
    Try
      ' The list is cleared before the file is opened, so a missing or unreadable file leaves it
      ' empty and the function returns False.
      lstv.Items.Clear()
      populateListFromFile = True
      mystream = New IO.FileStream(Application.StartupPath & "\BSData.ezz", IO.FileMode.Open, IO.FileAccess.Read)
      Dim myreader As New IO.BinaryReader(mystream)
      myreader.BaseStream.Seek((0), IO.SeekOrigin.Begin)
      Dim lvw As ListViewItem
      ' Each pass consumes eight strings; a truncated last row makes ReadString throw, and the
      ' rows read before it stay in the list.
      While mystream.Position < mystream.Length
        lvw = lstv.Items.Add(myreader.ReadString)
        lvw.SubItems.Add(myreader.ReadString)
        lvw.SubItems.Add(myreader.ReadString)
        lvw.SubItems.Add(myreader.ReadString)
        ' Unlike addBill, every status other than "Bill Payable" is coloured dark blue here.
        If lvw.SubItems.Add(myreader.ReadString).Text = "Bill Payable" Then
          lvw.ForeColor = Color.FromArgb(192, 0, 0)
        Else
          lvw.ForeColor = Color.FromArgb(0, 0, 192)
        End If
        lvw.SubItems.Add(myreader.ReadString)
        If lvw.SubItems.Add(myreader.ReadString).Text = "Yes" Then
          lvw.Checked = True
        Else : lvw.Checked = False
        End If
        lvw.SubItems.Add(myreader.ReadString)
        lvw = Nothing
      End While
      myreader.Close()
      mystream.Close()
    Catch ex As Exception
      If Not mystream Is Nothing Then mystream.Close()
      populateListFromFile = False
    End Try
  End Function

  Public Function checkListForBills(ByRef lstv As ListView, ByRef lstv_BP As ListView, ByRef lstv_BR As ListView)
    ' An empty list does nothing.
    If lstv.Items.Count < 1 Then
      Exit Function
    End If
    Dim lvsi As Integer
    Dim lvw As ListViewItem
    For lvsi = 0 To lstv.Items.Count - 1
      lvw = lstv.Items(lvsi)
      If lvw.SubItems(6).Text = "Yes" Then
        ' A row due this month, or in a month already passed, is copied. Its date then moves on by
        ' one month, so a row months behind is copied once a call until it reaches next month.
        If DateDiff(DateInterval.Month, Now, CDate(lvw.SubItems(0).Text)) <= 0 Then
          ' When a row is due, the undo backup is dropped unless the last recorded action was a
          ' delete.
          If listBackup.undoState <> BRaction.DELETE Then listBackup.destroyBackup()
          If lvw.SubItems(4).Text = "Bill Payable" Then
            ' BillsCommon.addBill takes party, particulars, amount without its "$ " prefix, date,
            ' then status, details, remind flag and days before, a different order from this
            ' module's addBill.
            BillsCommon.addBill(lstv_BP, lvw.SubItems(1).Text, lvw.SubItems(2).Text, lvw.SubItems(3).Text.Substring(2), CDate(lvw.SubItems(0).Text), lvw.SubItems(4).Text, lvw.SubItems(5).Text, lvw.SubItems(6).Text, lvw.SubItems(7).Text)
            BillsPayable.writeToFileFromList(lstv_BP)
          ElseIf lvw.SubItems(4).Text = "Bill Receivable" Then
            BillsCommon.addBill(lstv_BR, lvw.SubItems(1).Text, lvw.SubItems(2).Text, lvw.SubItems(3).Text.Substring(2), CDate(lvw.SubItems(0).Text), lvw.SubItems(4).Text, lvw.SubItems(5).Text, lvw.SubItems(6).Text, lvw.SubItems(7).Text)
            BillsReceivable.writeToFileFromList(lstv_BR)
          End If
          ' AddMonths keeps the day where possible: 31 Jan becomes 28 or 29 Feb, and later steps
          ' keep that shorter day, so the next step gives 28 or 29 Mar.
          lvw.SubItems(0).Text = (CDate(lvw.SubItems(0).Text).AddMonths(1)).ToString(ApplicationSettings.dateformat)
          ' The whole schedule is saved after each copied row, so moved dates persist even if a
          ' later row fails.
          writeToFileFromList(lstv)
        End If
      End If
      lvw = Nothing
    Next
    Exit Function
  End Function

  Public Function sortThisList(ByRef lstv As ListView, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
    ' Each click cycles the Tag: None goes to Ascending, then Descending and Ascending alternate.
    ' Assigning the comparer sorts the list at once on the clicked column.
    If lstv.Tag = SortOrder.None Then
      lstv.Tag = SortOrder.Ascending
      lstv.ListViewItemSorter = New ListViewItemComparer(e.Column, lstv.Tag, 3)
    ElseIf lstv.Tag = SortOrder.Ascending Then
      lstv.Tag = SortOrder.Descending
      lstv.ListViewItemSorter = New ListViewItemComparer(e.Column, lstv.Tag, 3)
    ElseIf lstv.Tag = SortOrder.Descending Then
      lstv.Tag = SortOrder.Ascending
      lstv.ListViewItemSorter = New ListViewItemComparer(e.Column, lstv.Tag, 3)
    End If
    ' Clearing the sorter keeps the current order but stops later additions from being sorted.
    lstv.ListViewItemSorter = Nothing
  End Function

  Public Function populateCombo(ByRef cmb As ComboBox, ByRef lstv As ListView, ByVal colno As Byte, ByVal BillType As String)
    Dim lvi As Integer
    For lvi = 0 To lstv.Items.Count - 1
      ' A value already in the combo is skipped, so each text appears once even if it occurs in
      ' rows of several bill types.
      If cmb.Items.Contains(lstv.Items(lvi).SubItems(colno).Text) Then
        Continue For
      End If
      ' Only rows whose status equals BillType add values.
      If lstv.Items(lvi).SubItems(4).Text = BillType Then
        cmb.Items.Add(lstv.Items(lvi).SubItems(colno).Text)
      End If
    Next
  End Function

End Module
