' Handles input and clicks on the main form: key filtering and a format check for an unlock code,
' copying the product ID text to the clipboard, opening bill entries for editing from the payable
' and receivable lists, showing history details, saving the schedule list, and launching the help
' file. List handlers delegate to BillsCommon, BillsPayable, BillsReceivable, BillHistory and
' BillSchedule, passing the form or list view they act on. Payable and receivable edits are
' blocked while ListsFilterState reports a filter.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
	
#Region " Windows Form Designer generated code "

#End Region
    ''' <summary>
    ''' Lets through only ASCII letters A to Z in either case, the hyphen and Backspace; anything
    ''' else is suppressed by setting Handled, and the return value mirrors that choice, so digits
    ''' and accented letters are rejected.
    ''' </summary>
    Private Function checkkey(ByRef e As System.Windows.Forms.KeyPressEventArgs) As Boolean
        If e.KeyChar.ToString = "a" _
        Or e.KeyChar.ToString = "A" _
        Or e.KeyChar.ToString = "b" _
        Or e.KeyChar.ToString = "B" _
        Or e.KeyChar.ToString = "c" _
        Or e.KeyChar.ToString = "C" _
        Or e.KeyChar.ToString = "d" _
        Or e.KeyChar.ToString = "D" _
        Or e.KeyChar.ToString = "e" _
        Or e.KeyChar.ToString = "E" _
        Or e.KeyChar.ToString = "f" _
        Or e.KeyChar.ToString = "F" _
        Or e.KeyChar.ToString = "g" _
        Or e.KeyChar.ToString = "G" _
        Or e.KeyChar.ToString = "h" _
        Or e.KeyChar.ToString = "H" _
        Or e.KeyChar.ToString = "i" _
        Or e.KeyChar.ToString = "I" _
        Or e.KeyChar.ToString = "j" _
        Or e.KeyChar.ToString = "J" _
        Or e.KeyChar.ToString = "k" _
        Or e.KeyChar.ToString = "K" _
        Or e.KeyChar.ToString = "l" _
        Or e.KeyChar.ToString = "L" _
        Or e.KeyChar.ToString = "m" _
        Or e.KeyChar.ToString = "M" _
        Or e.KeyChar.ToString = "n" _
        Or e.KeyChar.ToString = "N" _
        Or e.KeyChar.ToString = "o" _
        Or e.KeyChar.ToString = "O" _
        Or e.KeyChar.ToString = "p" _
        Or e.KeyChar.ToString = "P" _
        Or e.KeyChar.ToString = "q" _
        Or e.KeyChar.ToString = "Q" _
        Or e.KeyChar.ToString = "r" _
        Or e.KeyChar.ToString = "R" _
        Or e.KeyChar.ToString = "s" _
        Or e.KeyChar.ToString = "S" _
        Or e.KeyChar.ToString = "t" _
        Or e.KeyChar.ToString = "T" _
        Or e.KeyChar.ToString = "u" _
        Or e.KeyChar.ToString = "U" _
        Or e.KeyChar.ToString = "v" _
        Or e.KeyChar.ToString = "V" _
        Or e.KeyChar.ToString = "w" _
        Or e.KeyChar.ToString = "W" _
        Or e.KeyChar.ToString = "x" _
        Or e.KeyChar.ToString = "X" _
        Or e.KeyChar.ToString = "y" _
        Or e.KeyChar.ToString = "Y" _
        Or e.KeyChar.ToString = "z" _
        Or e.KeyChar.ToString = "Z" _
        Or e.KeyChar.ToString = "-" _
        Or e.KeyChar = ControlChars.Back Then
            e.Handled = False
            Return True
        Else
            e.Handled = True
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts a code of at least 29 characters with hyphens at indexes 5, 11, 17 and 23 and no
    ''' digit in indexes 0 to 28, that is five groups of five separated by hyphens. For example
    ''' ABCDE-FGHIJ-KLMNO-PQRST-UVWXY passes, while ABCD1-FGHIJ-KLMNO-PQRST-UVWXY fails on the
    ''' digit; characters past index 28 are never examined.
    ''' </summary>
    Private Function validatekey() As Boolean
        Dim i As Byte
        If txtbox_UnlockCode.Text = "" Or txtbox_UnlockCode.Text.Length < 29 Then
            Return False
        End If
        If txtbox_UnlockCode.Text.Chars(5).ToString <> "-" _
        Or txtbox_UnlockCode.Text.Chars(11).ToString <> "-" _
        Or txtbox_UnlockCode.Text.Chars(17).ToString <> "-" _
        Or txtbox_UnlockCode.Text.Chars(23).ToString <> "-" Then
            Return False
        Else
            For i = 0 To 28
                If IsNumeric(txtbox_UnlockCode.Text.Chars(i).ToString) Then
                    Return False
                End If
            Next
            Return True
        End If
    End Function

    ''' <summary>
    ''' The return value of checkkey is ignored here; only its Handled setting matters.
    ''' </summary>
    Private Sub txtbox_UnlockCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbox_UnlockCode.KeyPress
        checkkey(e)
    End Sub

    Private Sub lbl_PID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_PID.Click
        ' Copies the label text after its first 12 characters to the clipboard through a throwaway
        ' TextBox; Substring throws if the label is shorter than 12 characters.
        Dim txtbox_temp As New TextBox
        txtbox_temp.Text = lbl_PID.Text.Substring(12)
        txtbox_temp.SelectAll()
        txtbox_temp.Copy()
        txtbox_temp.Dispose()
    End Sub

    Private Sub lstv_BP_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstv_BP.DoubleClick
        ' Editing is refused while a filter is applied; the user must refresh the list first.
        If Me.ListsFilterState.State = FilterStates.Filtered Then
            MessageBox.Show("Please refresh data in the list to remove filter.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Saving happens only when editBill returns True; this list passes "Payee" where the
        ' receivable list passes "From".
        If BillsCommon.editBill(Me, lstv_BP, "Payee") Then
            BillsPayable.writeToFileFromList(lstv_BP)
        End If
    End Sub

    Private Sub lstv_BR_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstv_BR.DoubleClick
        If Me.ListsFilterState.State = FilterStates.Filtered Then
            MessageBox.Show("Please refresh data in the list to remove filter.", "Bill Reminder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If BillsCommon.editBill(Me, lstv_BR, "From") Then
            BillsReceivable.writeToFileFromList(lstv_BR)
        End If
    End Sub

    Private Sub lstv_History_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstv_History.DoubleClick
        BillHistory.showBillDetails(Me, lstv_History)
    End Sub

    Private Sub lstv_Schedulling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstv_Schedulling.Click
        ' Saves the schedule list on every single click, not only after a change.
        BillSchedule.writeToFileFromList(lstv_Schedulling)
    End Sub

    Private Sub miMainHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miMainHelp.Click
        Try
            ' Any failure to start the help file, such as it being missing, is swallowed silently.
            Process.Start(Application.StartupPath & "\help.chm")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same action as miMainHelp.
    ''' </summary>
    Private Sub miHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miHelp.Click
        Try
            Process.Start(Application.StartupPath & "\help.chm")
        Catch ex As Exception
        End Try
    End Sub
End Class
