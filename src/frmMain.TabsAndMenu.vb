' Keeps the main form's tabs, bill lists and command toolbar in step as the user switches tabs,
' and handles two menu items. The tab-change handler plays a sound only on a real change, tracked
' through the shared presentIndex field. It then clears the selection in all four lists, and if a
' filter or highlight is in effect it reloads the affected list from its file and resets
' ListsFilterState and ListsHighLight. Next it cycles each list's update and finally calls
' applyToolbar, which shows or hides toolbar buttons 2 to 13 by the selected tab. The menu
' handlers open the About dialog modally and start the system calculator, swallowing any error.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Code Added By Me "

    ''' <summary>
    ''' The reload runs before the update cycle, so a list refilled here while its tab is hidden is
    ''' also cycled.
    ''' </summary>
    Private Sub tabControl_Main_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControl_Main.SelectedIndexChanged
        ' presentIndex holds the last handled index, so going from 0 to 2 plays the sound, while a
        ' repeated event that still reports 2 does not.
        If Me.tabControl_Main.SelectedIndex <> presentIndex Then
            BillReminder.Sound.PlayWaveResource("Tab.wav")
        End If
        ' Stored after the check so the next event compares against this index.
        presentIndex = Me.tabControl_Main.SelectedIndex
        ' Deselects the focused item in each list that has a selection. Any exception is
        ' swallowed, which also leaves the lists after the failing one untouched.
        Try
            If Me.lstv_BR.SelectedItems.Count > 0 Then
                Me.lstv_BR.FocusedItem.Selected = False
            End If
            If Me.lstv_BP.SelectedItems.Count > 0 Then
                Me.lstv_BP.FocusedItem.Selected = False
            End If
            If Me.lstv_Schedulling.SelectedItems.Count > 0 Then
                Me.lstv_Schedulling.FocusedItem.Selected = False
            End If
            If Me.lstv_History.SelectedItems.Count > 0 Then
                Me.lstv_History.FocusedItem.Selected = False
            End If
        Catch ex As Exception
        End Try
        ' A filter or a highlight (ListsHighLight = 1) is undone on any tab change, even a change
        ' back to the filtered list's own tab. If ListsFilterState.List is NoList, no branch below
        ' runs and the state is left as it was.
        If Me.ListsFilterState.State = FilterStates.Filtered Or Me.ListsHighLight = 1 Then
            If Me.ListsFilterState.List = ListType.Bills_Payable Then
                ' Reloading from the file replaces the filtered or highlighted rows with the full
                ' list. The state is then cleared so the next tab change does not reload again.
                BillsPayable.populateListFromFile(Me.lstv_BP)
                Me.ListsFilterState.State = FilterStates.NonFiltered
                Me.ListsFilterState.List = ListType.NoList
                Me.ListsHighLight = 0
            ElseIf Me.ListsFilterState.List = ListType.Bills_Receivable Then
                BillsReceivable.populateListFromFile(Me.lstv_BR)
                Me.ListsFilterState.State = FilterStates.NonFiltered
                Me.ListsFilterState.List = ListType.NoList
                Me.ListsHighLight = 0
            ElseIf Me.ListsFilterState.List = ListType.Bills_Schedule Then
                BillSchedule.populateListFromFile(Me.lstv_Schedulling)
                Me.ListsFilterState.State = FilterStates.NonFiltered
                Me.ListsFilterState.List = ListType.NoList
                Me.ListsHighLight = 0
            ElseIf Me.ListsFilterState.List = ListType.Bills_History Then
                BillHistory.populateListFromFile(Me.lstv_History)
                Me.ListsFilterState.State = FilterStates.NonFiltered
                Me.ListsFilterState.List = ListType.NoList
                Me.ListsHighLight = 0
            End If
        End If
        ' Under Mono a list that took rows while its tab was hidden shows a blank header that takes
        ' no clicks; an update cycle once the tab shows brings it back.
        For Each lstv As ListView In New ListView() {Me.lstv_BP, Me.lstv_BR, Me.lstv_Schedulling, Me.lstv_History}
            lstv.BeginUpdate()
            lstv.EndUpdate()
        Next
        applyToolbar()
    End Sub

    ''' <summary>
    ''' Buttons 0 and 1 are never touched. For tab indices outside 0 to 4, including -1 when no tab
    ''' is selected, the toolbar keeps its previous state.
    ''' </summary>
    Private Sub applyToolbar()
        ' An empty toolbar would make every Item call below fail, so it returns first.
        If Me.tbar_Commands.Buttons.Count <= 0 Then
            Exit Sub
        End If
        ' Any exception, such as a toolbar with fewer than 14 buttons, is swallowed. Buttons set
        ' before the failure stay changed and the rest keep their old state.
        Try
            'Below is some changes desided upon
            If Me.tabControl_Main.SelectedIndex = 3 Then
                Me.tbar_Commands.Buttons().Item(2).Visible = False 'new BR
                Me.tbar_Commands.Buttons().Item(3).Visible = False 'new BP
                Me.tbar_Commands.Buttons().Item(4).Visible = True 'new BS
                Me.tbar_Commands.Buttons().Item(5).Visible = True 'new History
                Me.tbar_Commands.Buttons().Item(6).Visible = True 'new WS
                Me.tbar_Commands.Buttons().Item(7).Visible = True 'EDIT
                Me.tbar_Commands.Buttons().Item(8).Visible = True 'delete
                Me.tbar_Commands.Buttons().Item(9).Visible = False 'pay
                Me.tbar_Commands.Buttons().Item(10).Visible = False 'PASS
                Me.tbar_Commands.Buttons().Item(11).Visible = False 'Receive
                Me.tbar_Commands.Buttons().Item(12).Visible = True 'filter
                Me.tbar_Commands.Buttons().Item(13).Visible = True 'highlight
            ElseIf Me.tabControl_Main.SelectedIndex = 4 Then
                Me.tbar_Commands.Buttons().Item(2).Visible = False 'new BR
                Me.tbar_Commands.Buttons().Item(3).Visible = False 'new BP
                Me.tbar_Commands.Buttons().Item(4).Visible = False 'new BS
                Me.tbar_Commands.Buttons().Item(5).Visible = False 'new History
                Me.tbar_Commands.Buttons().Item(6).Visible = False 'new WS
                Me.tbar_Commands.Buttons().Item(7).Visible = False 'EDIT
                Me.tbar_Commands.Buttons().Item(8).Visible = False 'delete
                Me.tbar_Commands.Buttons().Item(9).Visible = False 'pay
                Me.tbar_Commands.Buttons().Item(10).Visible = False 'PASS
                Me.tbar_Commands.Buttons().Item(11).Visible = False 'Receive
                Me.tbar_Commands.Buttons().Item(12).Visible = False 'filter
                Me.tbar_Commands.Buttons().Item(13).Visible = False 'highlight
            ElseIf Me.tabControl_Main.SelectedIndex = 2 Then
                Me.tbar_Commands.Buttons().Item(2).Visible = True  'new BR
                Me.tbar_Commands.Buttons().Item(3).Visible = True 'new BP
                Me.tbar_Commands.Buttons().Item(4).Visible = True 'new BS
                Me.tbar_Commands.Buttons().Item(5).Visible = True 'new History
                Me.tbar_Commands.Buttons().Item(6).Visible = True 'new WS
                Me.tbar_Commands.Buttons().Item(7).Visible = False  'EDIT
                Me.tbar_Commands.Buttons().Item(8).Visible = False  'delete
                Me.tbar_Commands.Buttons().Item(9).Visible = False  'pay
                Me.tbar_Commands.Buttons().Item(10).Visible = False  'PASS
                Me.tbar_Commands.Buttons().Item(11).Visible = False  'Receive
                Me.tbar_Commands.Buttons().Item(12).Visible = True  'filter
                Me.tbar_Commands.Buttons().Item(13).Visible = True  'highlight
            ElseIf Me.tabControl_Main.SelectedIndex = 1 Then
                Me.tbar_Commands.Buttons().Item(2).Visible = True  'new BR
                Me.tbar_Commands.Buttons().Item(3).Visible = True 'new BP
                Me.tbar_Commands.Buttons().Item(4).Visible = True 'new BS
                Me.tbar_Commands.Buttons().Item(5).Visible = True 'new History
                Me.tbar_Commands.Buttons().Item(6).Visible = True 'new WS
                Me.tbar_Commands.Buttons().Item(7).Visible = True  'EDIT
                Me.tbar_Commands.Buttons().Item(8).Visible = True  'delete
                Me.tbar_Commands.Buttons().Item(9).Visible = True  'pay
                Me.tbar_Commands.Buttons().Item(10).Visible = True  'PASS
                Me.tbar_Commands.Buttons().Item(11).Visible = False  'Receive
                Me.tbar_Commands.Buttons().Item(12).Visible = True  'filter
                Me.tbar_Commands.Buttons().Item(13).Visible = True  'highlight
            ElseIf Me.tabControl_Main.SelectedIndex = 0 Then
                Me.tbar_Commands.Buttons().Item(2).Visible = True  'new BR
                Me.tbar_Commands.Buttons().Item(3).Visible = True 'new BP
                Me.tbar_Commands.Buttons().Item(4).Visible = True 'new BS
                Me.tbar_Commands.Buttons().Item(5).Visible = True 'new History
                Me.tbar_Commands.Buttons().Item(6).Visible = True 'new WS
                Me.tbar_Commands.Buttons().Item(7).Visible = True 'EDIT
                Me.tbar_Commands.Buttons().Item(8).Visible = True   'delete
                Me.tbar_Commands.Buttons().Item(9).Visible = True  'pay
                Me.tbar_Commands.Buttons().Item(10).Visible = False  'PASS
                Me.tbar_Commands.Buttons().Item(11).Visible = True  'Receive
                Me.tbar_Commands.Buttons().Item(12).Visible = True  'filter
                Me.tbar_Commands.Buttons().Item(13).Visible = True  'highlight
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub miMainAboutUs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miMainAboutUs.Click
        Try
            ' The dialog is owned by this form and blocks it until closed. ShowDialog does not
            ' dispose a form when it closes, so Dispose releases it here.
            Dim frmA As New frmAbout()
            frmA.ShowDialog(Me)
            frmA.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub miMainCalculator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miMainCalculator.Click
        Try
            ' Starting calc.exe depends on the system finding that program. If it cannot be
            ' started, the exception is swallowed and the menu item does nothing.
            System.Diagnostics.Process.Start("calc.exe")
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
