Imports System.Windows.Forms
''' <summary>
''' Holds the helpers shared by the payable, receivable and history lists.
''' </summary>
Module BillsCommon

    ''' <summary>
    ''' A single undo store serves every list, and each add, edit or delete passes its item to it.
    ''' </summary>
    Public listBackup As New Roll_Back_ListItems

    '<SUMMARY>
    'This method is used to add a bills from Add Bill window to listview
    'Syntax : addBill(ByRef lstv As ListView, ByVal ToOrFrom As String, ByVal Particulars As String, ByVal Amount As String, ByVal duedate As Date, ByVal Status As String, ByVal Details As String, ByVal RemindMe As String, ByVal DaysBefore As String)
    'params : 
    '</SUMMARY>
    Public Function addBill(ByRef lstv As ListView, ByVal ToOrFrom As String, ByVal Particulars As String, ByVal Amount As String, ByVal duedate As Date, ByVal Status As String, ByVal Details As String, ByVal RemindMe As String, ByVal DaysBefore As String)
        ' Column layout used throughout: 0 name, 1 particulars, 2 amount, 3 due date, 4 bill type,
        ' 5 details, 6 remind flag, 7 days before.
        With lstv.Items.Add(ToOrFrom)
            .SubItems.Add(Particulars)
            ' Amounts are kept as "$ " plus formatted text, e.g. "1234.5" becomes "$ 1,234.50";
            ' editBill, showBillDetails and sumColumn strip this two-character prefix again.
            .SubItems.Add("$ " & getDecimalAmount(Amount))
            ' The date is stored as text and read back with CDate elsewhere, so dateformat has to
            ' produce text that CDate can parse.
            .SubItems.Add(duedate.ToString(ApplicationSettings.dateformat))
            .SubItems.Add(Status)
            .SubItems.Add(Details)
            .SubItems.Add(RemindMe)
            .SubItems.Add(DaysBefore)
            If RemindMe = "Yes" Then
                .BackColor = Color.Lavender
            Else
                .BackColor = Color.WhiteSmoke
            End If
            ' The backup runs only after the item is in the list, so the item it receives has a
            ' real index.
            listBackup.backupList(.ListView.Items(.Index), lstv, BRaction.ADD)
        End With

    End Function

#Region "Common : Edit bills for Bill Receivable and Bill Payable"
    '<SUMMARY>
    'This method is used to edit bills and put modified values in an Add new Bill Window
    'Syntax : editBill(ByRef MainForm As Form, ByRef lstv As ListView, ByVal title As String) as boolean
    'param 1  : Form on which the add window is called.
    'param 2 : Listview Control.
    'param 3 : Title of the Add window.
    '</SUMMARY>
    Public Function editBill(ByRef MainForm As Form, ByRef lstv As ListView, ByVal title As String) As Boolean
        ' Every field is read from FocusedItem, so the focused row has to be the selected one.
        ' With nothing selected, the method returns False.
        If lstv.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select an record from list.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If
        Dim frmAdd As New frmAdd
        frmAdd.lblHeading.Text = title
        With frmAdd

            If title = "Payee" Then
                .lbl_Heading.Text = "Edit Payable Bill"
            ElseIf title = "From" Then
                .lbl_Heading.Text = "Edit Receivable Bill"
            End If

            .txtbox_ToOrFrom.Text = lstv.FocusedItem.SubItems(0).Text
            .txtbox_Particular.Text = lstv.FocusedItem.SubItems(1).Text
            Dim amount As ListViewItem.ListViewSubItem = lstv.FocusedItem.SubItems(2)

            ' "$ 1,234.50" gives the whole part "1,234", which is 1234 as a number and is shown as
            ' "1234", and the decimals "50". Format "###" shows zero as an empty string.
            frmAdd.txtbox_Amount.Text = CDbl(amount.Text.Substring(2, amount.Text.LastIndexOf(".") - 2)).ToString("###")
            frmAdd.txtbox_Amount_decimals.Text = amount.Text.Substring(amount.Text.LastIndexOf(".") + 1)
            amount = Nothing

            .dtp_Date.Value = lstv.FocusedItem.SubItems(3).Text
            .txtbox_Details.Text = lstv.FocusedItem.SubItems(5).Text

            If lstv.FocusedItem.SubItems(6).Text = "Yes" Then
                .chkbox_Remind.Checked = True
            Else
                .chkbox_Remind.Checked = False
            End If
            .numUDdaysBefore.Value = CInt(lstv.FocusedItem.SubItems(7).Text)
        End With
        ' Places the dialog 8 px in from the main form's left edge and 108 px above its bottom
        ' edge.
        frmAdd.SetBounds(MainForm.Location.X + 8, MainForm.Location.Y + MainForm.Height - 108, frmAdd.Width, frmAdd.Height)
        frmAdd.ShowDialog(MainForm)
        If frmAdd.response = 1 Then
            ' Both backup calls run before any field below is overwritten, while the item still
            ' holds its old values.
            listBackup.backupList(lstv.FocusedItem, lstv, BRaction.EDIT)
            listBackup.setReplacementItem(lstv.FocusedItem)
            With frmAdd
                '''''' Edit And Add ----------------------These fields are same for editing and adding new items
                lstv.FocusedItem.SubItems(0).Text = .txtbox_ToOrFrom.Text
                lstv.FocusedItem.SubItems(1).Text = .txtbox_Particular.Text
                ' The two boxes are joined before formatting, e.g. "1234" and "5" give "1234.5"
                ' and then "$ 1,234.50". Column 4, the bill type, is never changed by an edit.
                lstv.FocusedItem.SubItems(2).Text = "$ " & getDecimalAmount(.txtbox_Amount.Text & "." & .txtbox_Amount_decimals.Text)
                lstv.FocusedItem.SubItems(3).Text = .dtp_Date.Value.ToString(ApplicationSettings.dateformat)
                lstv.FocusedItem.SubItems(5).Text = .txtbox_Details.Text
                If .chkbox_Remind.Checked Then
                    lstv.FocusedItem.SubItems(6).Text = "Yes"
                    lstv.FocusedItem.BackColor = Color.Lavender
                Else
                    lstv.FocusedItem.SubItems(6).Text = "No"
                    lstv.FocusedItem.BackColor = Color.WhiteSmoke
                End If
                lstv.FocusedItem.SubItems(7).Text = .numUDdaysBefore.Value
            End With
            editBill = True
        Else
            editBill = False
        End If
        frmAdd.Dispose()
    End Function
#End Region

#Region " Common : Show bills"
    '<SUMMARY>
    'This method is used to display bills from listview in a window
    'Syntax : showBillDetails(ByRef MainForm As Form, ByRef lstv As ListView, ByVal title As String)
    'param 1 : Form on which, the bills shown. 
    'param 2 : Listview control.
    'param 3 : Title of the Bill.
    '</SUMMARY>
    Public Function showBillDetails(ByRef MainForm As Form, ByRef lstv As ListView, ByVal title As String)
        ' Shows the focused row read-only in the same form that adds bills; forDetail is set
        ' before the form is shown. With no selection, it only shows a message.
        If lstv.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select an record from list.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If
        Dim frmAdd As New frmAdd
        frmAdd.lblHeading.Text = title
        frmAdd.forDetail = 1
        With frmAdd
            '-----------------------------For Title of a form
            If title = "Payee" Then
                .lbl_Heading.Text = "View Payable Bill Details"
            ElseIf title = "From" Then
                .lbl_Heading.Text = "View Receivable Bill Details"
            End If

            .txtbox_ToOrFrom.Text = lstv.FocusedItem.SubItems(0).Text
            .txtbox_ToOrFrom.ReadOnly = True

            .txtbox_Particular.Text = lstv.FocusedItem.SubItems(1).Text
            .txtbox_Particular.ReadOnly = True

            Dim amount As ListViewItem.ListViewSubItem = lstv.FocusedItem.SubItems(2)

            frmAdd.txtbox_Amount.Text = CDbl(amount.Text.Substring(2, amount.Text.LastIndexOf(".") - 2)).ToString("###")
            frmAdd.txtbox_Amount_decimals.Text = amount.Text.Substring(amount.Text.LastIndexOf(".") + 1)
            amount = Nothing

            .txtbox_Amount.ReadOnly = True
            .txtbox_Amount_decimals.ReadOnly = True

            .dtp_Date.Value = lstv.FocusedItem.SubItems(3).Text
            .dtp_Date.Enabled = False

            .txtbox_Details.Text = lstv.FocusedItem.SubItems(5).Text
            .txtbox_Details.ReadOnly = True

            .numUDdaysBefore.Value = CInt(lstv.FocusedItem.SubItems(7).Text)
            .numUDdaysBefore.Enabled = False
        End With
        frmAdd.SetBounds(MainForm.Location.X + 8, MainForm.Location.Y + MainForm.Height - 108, frmAdd.Width, frmAdd.Height)
        frmAdd.ShowDialog(MainForm)
        frmAdd.Dispose()

    End Function
#End Region

#Region " Common : Sum column"
    '<SUMMARY>
    'This method is used to sum all values of a column of given listview and return the calculated value.
    'Syntax : sumColumn(ByRef lstv As ListView, ByVal Colno As Integer) As Double
    'params : ListView Control, Column No
    '</SUMMARY>
    Public Function sumColumn(ByRef lstv As ListView, ByVal Colno As Integer) As Double
        ' Cells that are not empty must start with a two-character prefix such as "$ ", e.g. "$
        ' 1,234.50" adds 1234.5. On an error, the method shows the message and returns the total
        ' reached so far.
        Dim Totalsum As Double
        Totalsum = 0
        Try
            Dim Valuestr As String
            Dim J As Integer
            For J = 0 To lstv.Items.Count - 1
                Valuestr = lstv.Items(J).SubItems(Colno).Text
                If Valuestr = "" Then
                Else
                    Totalsum = Totalsum + (CDbl(Valuestr.Substring(2)))
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return Totalsum
    End Function
#End Region

#Region "Common : Delete Bill"
    '<SUMMARY>
    'Delete bill from given listview. And back it up.
    'Syntax : deleteBill(ByRef lstv As ListView) As Boolean
    'params : Listview control
    'returns : boolean
    '</SUMMARY>
    Public Function deleteBill(ByRef lstv As ListView) As Boolean
        ' Returns True only when the user confirms; the backup is taken while the item is still in
        ' the list.
        deleteBill = False
        If lstv.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select an record from list.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        If MessageBox.Show("Are you sure you wish to delete this item?", "Delete Item", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            listBackup.backupList(lstv.FocusedItem, lstv, BRaction.DELETE)
            lstv.Items.Remove(lstv.FocusedItem)
            deleteBill = True
        End If

    End Function
#End Region

#Region "Paid and Received Bill"

    '<SUMMARY>
    'This method is used to transfer bills from Bill Payable list to bill History list i.e.. when the bill is paid.
    'Syntax : BillPaid(ByRef lstv As ListView, ByRef lstvHistory As ListView)
    'param 1: Listview Control.
    'param 2: History Listview Control.
    '</SUMMARY>
    Public Function billPaid(ByRef lstv As ListView, ByRef lstvHistory As ListView) As String
        ' Moves the focused row into history, with the amount in the paid column and the received
        ' column left empty. Returns the new paid total, column 3, also when nothing is selected.
        If lstv.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select an record from list.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return sumColumn(lstvHistory, 3)
        End If
        Dim activeitem As ListViewItem = lstv.FocusedItem
        lstv.Items.Remove(lstv.FocusedItem)
        'Add this bill to History Bills
        With activeitem
            ' Going through ToShortDateString and then CDate drops the time, so the settled date
            ' is today at midnight.
            BillHistory.addBill(lstvHistory, CDate(.SubItems(3).Text), CDate(Now.ToShortDateString), .SubItems(0).Text, .SubItems(2).Text, "", .SubItems(1).Text, .SubItems(5).Text, .SubItems(4).Text, .SubItems(7).Text)
        End With
        Return sumColumn(lstvHistory, 3)
    End Function

    '<SUMMARY>
    'This method is used to transfer bills from Bill Receivable list to bill History list i.e.. when the bill is received.
    'Syntax : billReceived(ByRef lstv As ListView, ByRef lstvHistory As ListView)
    'param 1: Listview Control.
    'param 2: History Listview Control.
    '</SUMMARY>
    Public Function billReceived(ByRef lstv As ListView, ByRef lstvHistory As ListView) As String
        ' Mirrors billPaid, but places the amount in the received column, and the returned total
        ' is column 4.
        If lstv.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select an record from list.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return sumColumn(lstvHistory, 4)
        End If
        Dim activeitem As ListViewItem = lstv.FocusedItem
        lstv.Items.Remove(lstv.FocusedItem)
        'Add this bill to History Bills
        With activeitem
            BillHistory.addBill(lstvHistory, CDate(.SubItems(3).Text), CDate(Now.ToShortDateString), .SubItems(0).Text, "", .SubItems(2).Text, .SubItems(1).Text, .SubItems(5).Text, .SubItems(4).Text, .SubItems(7).Text)
        End With
        Return sumColumn(lstvHistory, 4)
    End Function

#End Region

    'Check if value of textbox is numeric
    Public Function checkIsNumeric(ByRef txtbox As TextBox, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' A decimal point is always refused, so only digits and Backspace (Chr(8)) get through.
        ' The decimals are entered in a separate box.
        If e.KeyChar = "." Then
            e.Handled = True
        ElseIf Not IsNumeric(e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> "." Then
            e.Handled = True
        End If

    End Function

#Region "Get Decimal Amount "

    '<SUMMARY>
    'This method is used to convert amount to the format required. i.e. 2.000 to 2.00 or 1 to 1.00
    'Syntax : getDecimalAmount (ByRef value as string) as string
    'params: Amount
    'returns: Formatted Amount
    '</SUMMARY>
    Public Function getDecimalAmount(ByRef value As String) As String
        ' Blank or non-numeric input gives "0.00". The parameter is ByRef, so a variable passed in
        ' receives the formatted text.
        If value = "" Or Not IsNumeric(value) Then
            getDecimalAmount = "0.00"
        Else
            Dim decimalpoint As Integer
            value = Math.Round(CDbl(value), 2).ToString("###,##0.##")
            If value.LastIndexOf(".") >= 0 Then
                ' Counts the decimal digits plus one, then pads with zeros until there are two
                ' decimals.
                decimalpoint = value.Substring(value.LastIndexOf(".") + 1).Length + 1
                While decimalpoint <= 2
                    value = value & "0"
                    decimalpoint += 1
                End While
            Else
                If value = "" Then
                    value = value & "0.00"
                Else
                    value = value & ".00"
                End If

            End If

            Return value
        End If


    End Function
#End Region

#Region "Get Number Of Days between today's date and bill date"
    '<SUMMARY>
    'This method is used to determine whether a particular bill's date and number of days before are equal with today's date.
    'Syntax  : getDateDiff (ByVal Date1 As String, ByVal Date2 As Date, ByVal DayBefore As String) As Integer
    'Param 1: Date of the bill
    'Param 2: Today's date
    'Param 3: Certain days i.e. number of days before which is to remind the bills (which is on a popup)
    'Returns: Integer value of the comparison
    '</SUMMARY>
    Function getDateDiff(ByVal Date1 As String, _
                         ByVal Date2 As Date, _
                         ByVal DayBefore As String) As Integer
        ' Gives zero when the due date falls exactly DayBefore days from Date2, and a negative
        ' value when it falls sooner or has passed. E.g. due on the 10th, today the 7th, DayBefore
        ' 3 gives 0.
        Dim Datestr1 As Date = CDate(Date1)
        getDateDiff = DateTime.Compare(Datestr1, Date2.AddDays(CInt(DayBefore)))
    End Function

#End Region

#Region "Check If Timeout"

    '<SUMMARY>
    'This method is used to show the popup to remind a very near bill, depending upon settings.
    'Syntax : chekBillsToRemind (ByRef lstv As ListView, ByRef lstv_History As ListView)
    'param 1: Listview to remind upcoming bills.
    'param 2: Listview of bills History
    '</SUMMARY>
    Public Function checkBillsToRemind(ByRef lstv As ListView, ByRef lstv_History As ListView, ByRef tabcontrol_main As TabControl)
        If lstv.Items.Count < 1 Then Exit Function

        Dim i As Integer
        If ApplicationSettings.RemindBills <> Allow.No Then
            With lstv
                For i = 0 To .Items.Count - 1
                    If .Items(i).SubItems(6).Text = "Yes" Then
                        ' Only a result of 0 or -1 raises a reminder.
                        Dim ResultDate As Short = getDateDiff(.Items(i).SubItems(3).Text, Date.Today, .Items(i).SubItems(7).Text)
                        If ResultDate = 0 Or ResultDate = -1 Then
                            ' Wheat marks a row that has already been reminded quietly, so the
                            ' sound plays once per row. The sound runs on its own thread, so the
                            ' form does not wait for it.
                            If ApplicationSettings.ShowPopup = Allow.No And Not .Items(i).BackColor.Equals(Color.Wheat) Then
                                .Items(i).BackColor = Color.Wheat
                                If ApplicationSettings.PlayReminderBgSound = Allow.Yes Then
                                    Dim soundThread As New Threading.Thread(AddressOf Sound.PlayReminderSound)
                                    soundThread.Start()
                                End If
                            ElseIf ApplicationSettings.ShowPopup = Allow.Yes Then
                                Dim reminder As New frmReminder
                                reminder.loadFormData(.Items(i))
                                Dim Billtype As String = lstv.Items(i).SubItems(4).Text
                                If Billtype = "Bill Payable" Then
                                    tabcontrol_main.SelectedIndex = 0
                                    reminder.lblFormTitle.Text = "You have a Bill to pay."
                                ElseIf Billtype = "Bill Receivable" Then
                                    tabcontrol_main.SelectedIndex = 1
                                    reminder.lblFormTitle.Text = "You have a Bill to Receive."
                                End If
                                ' The undo store is cleared before the popup unless the last
                                ' action was a delete.
                                If listBackup.undoState <> BRaction.DELETE Then
                                    listBackup.destroyBackup()
                                End If
                                reminder.ShowDialog()
                                If reminder.response = 1 Then
                                    ' The row is focused and selected because billPaid and
                                    ' billReceived act on FocusedItem and refuse an empty
                                    ' selection.
                                    .Items(i).Focused = True
                                    .Items(i).Selected = True
                                    If Billtype = "Bill Payable" Then
                                        BillsCommon.billPaid(lstv, lstv_History)
                                    ElseIf Billtype = "Bill Receivable" Then
                                        BillsCommon.billReceived(lstv, lstv_History)
                                    End If
                                    BillHistory.writeToFileFromList(lstv_History)
                                End If
                                reminder.Dispose()
                                ' The list is saved after the popup whether or not the bill was
                                ' settled.
                                If Billtype = "Bill Payable" Then
                                    BillsPayable.writeToFileFromList(lstv)
                                ElseIf Billtype = "Bill Receivable" Then
                                    BillsReceivable.writeToFileFromList(lstv)
                                End If
                                ' At most one popup is shown per call, and the loop stops because
                                ' settling a bill removes rows beneath the index.
                                Exit For

                            End If

                        End If

                    End If

                Next
            End With
        End If

    End Function

#End Region

#Region " Sort this List "
    '<SUMMARY>
    'This method is used to sort any listview on the click event of each column.
    'Syntax : sortThisList (ByRef lstv As ListView, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
    'param 1: Listview to be sorted.
    'param 2: Column clicked to sort
    '</SUMMARY>
    Public Function sortThisList(ByRef lstv As ListView, ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        'Determine whether the column is already clicked or not

        If lstv.Tag = SortOrder.None Then      'This is for the first time
            ' Tag holds a single direction for the whole list rather than one per column. The
            ' first click sorts ascending, and later clicks toggle, even when they are on another
            ' column.
            lstv.Tag = SortOrder.Ascending
            ' Assigning ListViewItemSorter sorts the list at once; clearing it afterwards keeps
            ' that order but stops later rows from being sorted as they are added.
            lstv.ListViewItemSorter = New ListViewItemComparer(e.Column, CInt(lstv.Tag), 2)
        ElseIf lstv.Tag = SortOrder.Ascending Then              'If the column is clicked twice
            lstv.Tag = SortOrder.Descending
            lstv.ListViewItemSorter = New ListViewItemComparer(e.Column, CInt(lstv.Tag), 2)
        ElseIf lstv.Tag = SortOrder.Descending Then
            lstv.Tag = SortOrder.Ascending
            lstv.ListViewItemSorter = New ListViewItemComparer(e.Column, CInt(lstv.Tag), 2)
        End If
        'Column Index is 2 because amount is a string that include '$' and different lengths.
        lstv.ListViewItemSorter = Nothing

    End Function
#End Region

#Region "Populate : Combo"
    '<SUMMARY>
    'This method is used to populate combo control with given values from listview controls.
    'Syntax : populateCombo(ByRef cmb As ComboBox, ByRef lstv As ListView, ByVal colno As Byte)
    'param 1 : Combo box control. 
    'param 2 : Listview Control.
    'param 3 : Column No.
    '</SUMMARY>
    Public Function populateCombo(ByRef cmb As ComboBox, ByRef lstv As ListView, ByVal colno As Byte)
        Dim i As Integer
        ' Adds each distinct text of the column once and keeps any items already in the combo;
        ' matching is by exact string equality.
        For i = 0 To lstv.Items.Count - 1
            If Not cmb.Items.Contains(lstv.Items(i).SubItems(colno).Text) Then
                cmb.Items.Add(lstv.Items(i).SubItems(colno).Text)
            End If
        Next
    End Function
#End Region

End Module
