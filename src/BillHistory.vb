' Manages the bill-history ListView, where each row has ten columns: due date, actual date, a
' "Paid to"/"Received from" line, payment, recovery, details, status, days before, subject and
' party. addBill builds rows in that layout. writeToFileFromList and populateListFromFile store
' the rows in BHData.ezz as ten length-prefixed strings per row, in column order. showBillDetails,
' populateCombo and undoHistory read the same columns by index, so the layout must stay aligned
' across all of them.
Option Explicit On 

Imports System.IO
Imports System.Windows.Forms.Application

Module BillHistory
    'The below Function writes Bill History data to list
    Public Function addBill(ByRef lstv As ListView, ByVal DueDate As Date, ByVal ActualDate As Date, ByVal ToFrom As String, ByVal Payment As String, ByVal Recovery As String, ByVal Subject As String, ByVal Details As String, ByVal Status As String, ByVal DaysBefore As String)
        With lstv.Items.Add(DueDate.ToString(dateformat))
            .SubItems.Add(ActualDate.ToString(dateformat))
            ' This column is added only for the two status strings checked here.
            If Status = "Bill Payable" Then
                .SubItems.Add("Paid to " & ToFrom)
            ElseIf Status = "Bill Receivable" Then
                .SubItems.Add("Received from " & ToFrom)
            End If
            .SubItems.Add(Payment)
            .SubItems.Add(Recovery)
            .SubItems.Add(Details)
            .SubItems.Add(Status)
            .SubItems.Add(DaysBefore)
            .SubItems.Add(Subject)
            .SubItems.Add(ToFrom)
            If Status = "Bill Payable" Then
                ' Payable rows are shown in dark red and receivable rows in dark blue, the same
                ' colours populateListFromFile applies.
                .ForeColor = Color.FromArgb(192, 0, 0)
            ElseIf Status = "Bill Receivable" Then
                .ForeColor = Color.FromArgb(0, 0, 192)
            End If
        End With
    End Function


    Public Function showBillDetails(ByRef MainForm As Form, ByRef lstv As ListView)
        If lstv.SelectedItems.Count = 0 Then  'if no bills are selected
            MessageBox.Show("Please select an record from list.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        Dim UF As New frmAdd

        'setting controls on UF properly
        If lstv.FocusedItem.SubItems(0).Text = "Bill Payable" Then
            UF.lblHeading.Text = "Cleared On"
        Else
            UF.lblHeading.Text = "Cleared On"
        End If
        ' forDetail is set before the dialog is shown, so the form can tell a detail view apart
        ' from a new-bill entry.
        UF.forDetail = 1 ' this is done so that the userform doesnot react as a new Bill userform


        With UF
            .lbl_Heading.Text = "View Bill Details"
            .txtbox_ToOrFrom.Text = lstv.FocusedItem.SubItems(1).Text
            .txtbox_ToOrFrom.ReadOnly = True

            .txtbox_Particular.Text = lstv.FocusedItem.SubItems(2).Text
            .txtbox_Particular.ReadOnly = True

            ' An empty payment column means the amount is in the recovery column.
            If lstv.FocusedItem.SubItems(3).Text = "" Then
                With lstv.FocusedItem.SubItems(4) 'get amount from recovery
                    ' The amount text is split around its last dot after skipping two leading
                    ' characters; for example, "$ 1234.50" gives "1234" and "50".
                    UF.txtbox_Amount.Text = .Text.Substring(2, .Text.LastIndexOf(".") - 2)
                    UF.txtbox_Amount_decimals.Text = .Text.Substring(.Text.LastIndexOf(".") + 1)
                End With
            Else
                With lstv.FocusedItem.SubItems(3) 'get amount from payment
                    UF.txtbox_Amount.Text = .Text.Substring(2, .Text.LastIndexOf(".") - 2)
                    UF.txtbox_Amount_decimals.Text = .Text.Substring(.Text.LastIndexOf(".") + 1)
                End With
            End If

            .txtbox_Amount.ReadOnly = True
            .txtbox_Amount_decimals.ReadOnly = True

            ' CDate parses the displayed date text back into a Date for the picker.
            .dtp_Date.Value = CDate(lstv.FocusedItem.SubItems(0).Text)
            .dtp_Date.Enabled = False
            .dtp_Date.Visible = False
            ' The date picker is hidden and replaced by a read-only TextBox at the same spot that
            ' shows the date text exactly as listed.
            Dim TxtDueDate As New TextBox
            With TxtDueDate
                .Parent = UF
                .Location = UF.dtp_Date.Location
                .Visible = True
                .Text = lstv.FocusedItem.SubItems(0).Text
                .Size = UF.txtbox_ToOrFrom.Size
                .ReadOnly = True
            End With

            ' The details box shows the subject, a blank line, and then the details.
            .txtbox_Details.Text = lstv.FocusedItem.SubItems(8).Text & ControlChars.NewLine & ControlChars.NewLine & lstv.FocusedItem.SubItems(5).Text
            .txtbox_Details.ReadOnly = True

            .numUDdaysBefore.Value = CDec(lstv.FocusedItem.SubItems(7).Text)
            .numUDdaysBefore.Enabled = False

            ' The dialog is placed 8 pixels right of the main form's left edge and 108 pixels
            ' above its bottom edge.
            UF.SetBounds(MainForm.Location.X + 8, MainForm.Location.Y + MainForm.Height - 108, UF.Width, UF.Height)
        End With

        ' The dialog is modal, so Dispose runs only after the user closes it.
        UF.ShowDialog(MainForm)
        UF.Dispose()

    End Function

    'The below Function writes values from the Bill History List to the File BHData.ezz
    Public Function writeToFileFromList(ByRef lstv As ListView) As Boolean
        Dim FS As FileStream = Nothing
        Try
            writeToFileFromList = True
            Dim i As Integer
            ' FileMode.Create truncates the file, so an empty list produces an empty file.
            FS = New FileStream(StartupPath & "\BHData.ezz", FileMode.Create, FileAccess.Write)
            Dim sw As New BinaryWriter(FS)
            For i = 0 To lstv.Items.Count - 1
                sw.Write(lstv.Items(i).SubItems(0).Text)
                sw.Write(lstv.Items(i).SubItems(1).Text)
                sw.Write(lstv.Items(i).SubItems(2).Text)
                ' Empty amounts are written as "Nill" because each row needs ten strings;
                ' populateListFromFile turns "Nill" back into an empty cell.
                sw.Write(IIf(lstv.Items(i).SubItems(3).Text <> "", lstv.Items(i).SubItems(3).Text, "Nill"))
                sw.Write(IIf(lstv.Items(i).SubItems(4).Text <> "", lstv.Items(i).SubItems(4).Text, "Nill"))
                sw.Write(lstv.Items(i).SubItems(5).Text)
                sw.Write(lstv.Items(i).SubItems(6).Text)
                sw.Write(lstv.Items(i).SubItems(7).Text)
                sw.Write(lstv.Items(i).SubItems(8).Text)
                sw.Write(lstv.Items(i).SubItems(9).Text)
            Next
            sw.Flush()
            sw.Close()
            FS.Close()

        Catch ex As Exception
            If Not FS Is Nothing Then FS.Close()
            writeToFileFromList = False
        End Try
    End Function

    'The below Function reads values from the file BHData.ezz and writes them in the Bill History List
    Public Function populateListFromFile(ByRef lstv As ListView) As Boolean
        Dim FS As FileStream = Nothing
        Try
            ' The list is cleared first, so after a failure it holds only the rows read before the
            ' error.
            lstv.Items.Clear()
            populateListFromFile = True
            FS = New FileStream(StartupPath & "\BHData.ezz", FileMode.Open, FileAccess.Read)
            Dim sr As New BinaryReader(FS)
            sr.BaseStream.Seek(0, SeekOrigin.Begin)
            Dim s As String
            ' Rows are read until the stream position reaches its length; a truncated last row
            ' throws and makes the function return False.
            Do While FS.Position < FS.Length
                With lstv.Items.Add(sr.ReadString)
                    .SubItems.Add(sr.ReadString)
                    .SubItems.Add(sr.ReadString)

                    s = sr.ReadString
                    If s = "" Or IsDBNull(s) Or s = "Nill" Then '1
                        .SubItems.Add("")
                    Else
                        .SubItems.Add(s)
                    End If

                    s = sr.ReadString
                    If s = "" Or IsDBNull(s) Or s = "Nill" Then '2
                        .SubItems.Add("")
                    Else
                        .SubItems.Add(s)
                    End If

                    .SubItems.Add(sr.ReadString)

                    ' The status column sets the colour: "Bill Receivable" gives blue, and any
                    ' other value gives red.
                    If .SubItems.Add(sr.ReadString).Text = "Bill Receivable" Then
                        .ForeColor = Color.FromArgb(0, 0, 192)
                    Else
                        .ForeColor = Color.FromArgb(192, 0, 0)
                    End If

                    .SubItems.Add(sr.ReadString) '8
                    .SubItems.Add(sr.ReadString) '9
                    .SubItems.Add(sr.ReadString) '10
                End With

            Loop
            sr.Close()
            FS.Close()
        Catch iox As Exception
            If Not FS Is Nothing Then FS.Close()
            populateListFromFile = False
        End Try
    End Function


    'The below function sorts the BRdata list by clicking on a particular column header
    Public Function sortThisList(ByRef lstv As ListView, ByVal e As ColumnClickEventArgs)

        Dim colsortbynum As Byte
        ' The column number passed to the comparer is 3 or 4 when one of those is clicked and 3
        ' for every other column.
        If e.Column = 3 Then
            colsortbynum = 3
        ElseIf e.Column = 4 Then
            colsortbynum = 4
        Else
            colsortbynum = 3
        End If

        ' The sort order kept in Tag cycles from None to Ascending, then alternates between
        ' Descending and Ascending on later clicks.
        If lstv.Tag = SortOrder.None Then
            lstv.Tag = SortOrder.Ascending
            ' Assigning ListViewItemSorter makes the ListView sort immediately with the new
            ' comparer.
            lstv.ListViewItemSorter = New ListViewItemComparer(e.Column, CType(lstv.Tag, SortOrder), colsortbynum)
        ElseIf lstv.Tag = SortOrder.Ascending Then
            lstv.Tag = SortOrder.Descending
            lstv.ListViewItemSorter = New ListViewItemComparer(e.Column, CType(lstv.Tag, SortOrder), colsortbynum)
        ElseIf lstv.Tag = SortOrder.Descending Then
            lstv.Tag = SortOrder.Ascending
            lstv.ListViewItemSorter = New ListViewItemComparer(e.Column, CType(lstv.Tag, SortOrder), colsortbynum)
        End If

        ' Removing the sorter afterwards keeps the sorted order but leaves later additions
        ' unsorted.
        lstv.ListViewItemSorter = Nothing

    End Function

    'The below Function is used to populate a given combo with entries from a ListView
    Public Function populateCombo(ByRef cmb As ComboBox, ByRef lstv As ListView, ByVal colno As Byte, ByVal BillType As String)

        Dim i As Integer

        ' The combo receives each distinct value of column colno from rows whose status column
        ' equals BillType, and items already in the combo are not added again.
        For i = 0 To lstv.Items.Count - 1
            If Not cmb.Items.Contains(lstv.Items(i).SubItems(colno).Text) Then
                If lstv.Items(i).SubItems(6).Text = BillType Then
                    cmb.Items.Add(lstv.Items(i).SubItems(colno).Text)
                End If
            End If
        Next


    End Function


    'The below function deletes a record completely from bill history...Only that transaction would
    'be made to transfer to Book BData List.
    Public Function undoHistory(ByRef lstv As ListView, ByRef lstv_History As ListView)

        ' Only the selection count is checked here, but the row that gets moved is the focused
        ' one.
        If lstv_History.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select an record from list.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        Dim item As ListViewItem
        With lstv_History.FocusedItem
            ' The history row is rebuilt in the target list's order: party, subject, amount, due
            ' date, status, details, "No", and days before.
            item = lstv.Items.Add(.SubItems(9).Text)
            item.SubItems.Add(lstv_History.FocusedItem.SubItems(8).Text)

            If lstv_History.FocusedItem.SubItems(3).Text = "" Then
                'do from recovery
                item.SubItems.Add(lstv_History.FocusedItem.SubItems(4).Text)
            ElseIf lstv_History.FocusedItem.SubItems(4).Text = "" Then
                'from payment
                item.SubItems.Add(lstv_History.FocusedItem.SubItems(3).Text)
            Else
                ' When both amount columns have text, the amount is written as "0.00".
                item.SubItems.Add("0.00") ' This case cant arise
            End If

            item.SubItems.Add(lstv_History.FocusedItem.SubItems(0).Text)
            item.SubItems.Add(lstv_History.FocusedItem.SubItems(6).Text)
            item.SubItems.Add(lstv_History.FocusedItem.SubItems(5).Text)
            item.SubItems.Add("No")
            item.SubItems.Add(lstv_History.FocusedItem.SubItems(7).Text)
            ' The history row is removed only after its copy has been added to the other list.
            .Remove()
        End With
    End Function


End Module
