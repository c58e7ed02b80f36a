' Main window logic for a bill reminder that keeps payable, receivable, scheduled and history
' bills in list views, running from the tray as well as from a normal window. Load allows only one
' instance, checks registration, loads settings into the Settings tab, fills the lists and starts
' one of two paths: a fade-in timer or, if minimized, the reminder timer directly. After that, the
' reminder and schedule timers take turns. Each tick stops both timers, updates the lists and
' totals, then starts the other one. Settings check boxes write straight into ApplicationSettings,
' which is saved to file whenever the window is closed to the tray or the program ends.
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The running process is counted by its own name, so a count above one means another
            ' instance of this program is already running.
            Dim currentProcess As String = Process.GetCurrentProcess.MainModule.ModuleName
            Dim curentProcessName As String = Path.GetFileNameWithoutExtension(currentProcess)
            If Process.GetProcessesByName(curentProcessName).Length > 1 Then
                ' ExitThread ends the message loop without raising Closing, which frmMain_Closing
                ' would cancel as Application.Exit does.
                Application.ExitThread()
                ' ExitThread does not stop this method, so the Exit Sub is what keeps the
                ' rest of Load from running.
                Exit Sub
            End If
        Catch ex As Exception
            '====== Occurs when executing from studio environment...so must not eliminate it.
        End Try

        ' Failing registration ends the program in the same way as a second instance, before any
        ' list or setting is loaded.
        If initializeRegisteration() <> True Then
            Application.ExitThread()
            Exit Sub
        End If
        ' Settings must be loaded here, before MinimizeOnStart is read on the next line.
        InitializeSettingsTab()
        ' Minimized start skips the fade-in and starts the reminder timer at once. The normal
        ' start begins with Timer_Loading, which starts the reminder timer itself when the fade
        ' ends.
        If ApplicationSettings.MinimizeOnStart = Allow.Yes Then
            Me.NotifyIconApp.Visible = True
            Me.WindowState = FormWindowState.Minimized
            Me.Timer_Reminder.Start()
            Me.miHideShow.Text = "Show"
            miNormal.Enabled = False
            miMaximize.Enabled = False
            miMinimize.Enabled = False
        Else
            Me.ShowInTaskbar = True
            Me.NotifyIconApp.Visible = True
            Me.Timer_Loading.Start()
        End If

        ' The filter state starts as unfiltered; otherwise both timer ticks would return early and
        ' never process the lists.
        ListsFilterState.List = ListType.NoList
        ListsFilterState.State = FilterStates.NonFiltered

        Call InitializeLists()
        Call applyToolbar()
        listBackup.setTabControl = Me.tabControl_Main
        Me.Activate()
    End Sub
    Private Sub InitializeLists()
        BillsPayable.populateListFromFile(Me.lstv_BP)
        BillsReceivable.populateListFromFile(Me.lstv_BR)
        BillSchedule.populateListFromFile(Me.lstv_Schedulling)
        BillHistory.populateListFromFile(Me.lstv_History)
        ' Totals are shown with a "$ " prefix: column 2 of the payable and receivable lists, and
        ' columns 3 and 4 of the history list. Both timer ticks recompute the same four totals
        ' after they change the lists.
        lbl_BP_TBP.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_BP, 2)))
        lbl_BR_TBR.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_BR, 2)))
        lbl_History_TBP.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_History, 3)))
        lbl_History_TBR.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_History, 4)))
    End Sub
    Private Sub lstv_Schedulling_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstv_Schedulling.ItemCheck
        ' ItemCheck fires before the check state changes, so e.NewValue, not the item's Checked
        ' property, gives the state being applied. Sub-item 6 holds that state as "Yes"/"No" text,
        ' so every schedule row needs at least seven sub-items.
        If e.NewValue = CheckState.Checked Then
            Me.lstv_Schedulling.Items(e.Index).SubItems(6).Text = "Yes"
        Else
            Me.lstv_Schedulling.Items(e.Index).SubItems(6).Text = "No"
        End If
    End Sub
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The close box never closes the form. It hides it to the tray and saves settings, and
        ' only the Close menu item, or Windows ending the session, ends the program.
        e.Cancel = e.CloseReason <> CloseReason.WindowsShutDown
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()
        Me.miHideShow.Text = "Show"
        miNormal.Enabled = False
        miMaximize.Enabled = False
        miMinimize.Enabled = False
        ' Settings are saved on every close to the tray as well as on exit, so changes made in the
        ' Settings tab persist even if the process is later killed.
        writeSettingsToFile()
    End Sub

    Private Sub miClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miClose.Click
        'end the application
        writeSettingsToFile()
        ' Settings are written before Dispose, because the form and its controls are gone
        ' afterwards.
        Me.Dispose()
    End Sub

    Private Sub Timer_Reminder_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Reminder.Tick
        ' While a list is filtered, the tick returns without stopping the timer, so it fires again
        ' and retries until the filter is cleared.
        If ListsFilterState.State = FilterStates.Filtered Then
            Exit Sub
        End If
        ' Both timers are stopped so that the schedule tick cannot run in the middle of this
        ' update. Only the schedule timer is restarted at the end, which makes the two timers
        ' alternate.
        Me.Timer_Reminder.Stop()
        Me.Timer_Schedule.Stop()

        checkBillsToRemind(Me.lstv_BP, Me.lstv_History, Me.tabControl_Main)     '' last parameter send duehistory for the header change
        checkBillsToRemind(Me.lstv_BR, Me.lstv_History, Me.tabControl_Main)     '' last parameter send duehistory for the header change

        Me.lbl_BP_TBP.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_BP, 2)))
        Me.lbl_BR_TBR.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_BR, 2)))
        Me.lbl_History_TBP.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_History, 3)))
        Me.lbl_History_TBR.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_History, 4)))

        Me.Timer_Schedule.Start()

    End Sub

    Private Sub numUpDwn_Days_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numUpDwn_Days.ValueChanged
        ' This handler also fires when InitializeSettingsTab assigns the loaded value, which
        ' writes the same value back.
        ApplicationSettings.DaysBefore = Me.numUpDwn_Days.Value
    End Sub

    Private Sub Timer_Loading_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Loading.Tick
        ' Each tick raises opacity by 0.01. Starting at 0.5, for example, the form is fully opaque
        ' after about 50 ticks. The final assignment to exactly 1 absorbs any floating-point
        ' shortfall before the reminder timer takes over.
        If Me.Opacity < 1 Then
            Me.Opacity += 0.01
        Else
            Me.Opacity = 1
            Me.Timer_Loading.Stop()
            Me.Timer_Reminder.Start()
        End If
    End Sub

    Private Sub NotifyIconApp_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles NotifyIconApp.DoubleClick
        ' Opacity is forced to 1 in case the window is restored mid-fade.
        Me.Opacity = 1
        Me.ShowInTaskbar = True             ' Shows the window in the taskbar  
        Me.Show()                           ' Shows the main window
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub miHideShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miHideShow.Click
        ' The menu item's text is the only record of whether the window is hidden, so every path
        ' that hides the window also sets the text to "Show".
        If Me.miHideShow.Text = "Hide" Then
            Me.WindowState = FormWindowState.Minimized
            Me.Hide()
            Me.miHideShow.Text = "Show"
            miNormal.Enabled = False
            miMaximize.Enabled = False
            miMinimize.Enabled = False
        ElseIf Me.miHideShow.Text = "Show" Then
            If Me.Opacity < 1 Then Me.Opacity = 1
            Me.Show()
            Me.ShowInTaskbar = True
            Me.WindowState = FormWindowState.Normal
            Me.miHideShow.Text = "Hide"
            ' After a restore the window is Normal, so only the Normal item is disabled, following
            ' the rule in the three window-state handlers below.
            miNormal.Enabled = False
            miMaximize.Enabled = True
            miMinimize.Enabled = True
        End If
    End Sub

    Private Sub miAboutUs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAboutUs.Click
        Try
            Dim AboutDlg As New frmAbout
            AboutDlg.StartPosition = FormStartPosition.Manual
            ' This places the dialog in the bottom-right corner of the working area. For example,
            ' a right edge at 1920 and a dialog width of 400 give Left = 1520.
            AboutDlg.Left = Screen.GetWorkingArea(AboutDlg).Right - AboutDlg.Width
            AboutDlg.Top = Screen.GetWorkingArea(AboutDlg).Bottom - AboutDlg.Height
            ' ShowDialog does not dispose a modal form, so Dispose is called explicitly. Any
            ' exception in showing the dialog is ignored.
            AboutDlg.ShowDialog()
            AboutDlg.Dispose()
        Catch e1 As Exception
        End Try
    End Sub

    Private Sub miMinimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMinimize.Click
        ' In each of these three handlers, the menu item for the state just entered is disabled
        ' and the other two are enabled.
        Me.WindowState = FormWindowState.Minimized
        miMinimize.Enabled = False
        miMaximize.Enabled = True
        miNormal.Enabled = True
    End Sub

    Private Sub miMaximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMaximize.Click
        Me.WindowState = FormWindowState.Maximized
        miMinimize.Enabled = True
        miMaximize.Enabled = False
        miNormal.Enabled = True
    End Sub

    Private Sub miNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNormal.Click
        Me.WindowState = FormWindowState.Normal
        miMaximize.Enabled = True
        miMinimize.Enabled = True
        miNormal.Enabled = False
    End Sub

    Private Sub Timer_Schedule_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Schedule.Tick
        'do scheduling stuff
        If ListsFilterState.State = FilterStates.Filtered Then
            Exit Sub
        End If
        Me.Timer_Reminder.Stop()
        Me.Timer_Schedule.Stop()

        ' Scheduled entries in lstv_Schedulling are checked against the payable and receivable
        ' lists; the totals below are then refreshed to match.
        checkListForBills(Me.lstv_Schedulling, Me.lstv_BP, Me.lstv_BR)

        Me.lbl_BP_TBP.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_BP, 2)))
        Me.lbl_BR_TBR.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_BR, 2)))
        Me.lbl_History_TBP.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_History, 3)))
        Me.lbl_History_TBR.Text = "$ " + getDecimalAmount(CStr(sumColumn(Me.lstv_History, 4)))
        ' Restarting only the reminder timer hands control back, completing the alternation begun
        ' in Timer_Reminder_Tick.
        Me.Timer_Reminder.Start()
    End Sub

#Region " Settings "
    Private Sub chkbox_Remind_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkbox_Remind.CheckedChanged
        ' The days box is flipped rather than set, so it follows the check box only as long as
        ' both start out in matching states.
        Me.numUpDwn_Days.Enabled = Not Me.numUpDwn_Days.Enabled
        If chkbox_Remind.Checked Then
            ApplicationSettings.RemindBills = Allow.Yes
            ' Checking Remind turns on both popup and sound, and unchecking it turns both off.
            ' Their own handlers then update ApplicationSettings.
            chkbox_popup.Checked = True
            chkbox_PlayWave.Checked = True
        Else
            ApplicationSettings.RemindBills = Allow.No
            chkbox_popup.Checked = False
            chkbox_PlayWave.Checked = False
        End If
    End Sub

    Private Sub chkbox_PlayWave_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkbox_PlayWave.CheckedChanged
        Me.gb_PlayWave.Enabled = Not Me.gb_PlayWave.Enabled
        If Me.chkbox_PlayWave.Checked Then
            ApplicationSettings.PlayReminderBgSound = Allow.Yes
        Else
            ApplicationSettings.PlayReminderBgSound = Allow.No
            ' When popup and sound are both off, Remind is turned off too. Assigning Checked its
            ' current value raises no event, so the cascade from chkbox_Remind ends here.
            If chkbox_popup.Checked = False Then
                chkbox_Remind.Checked = False
            End If
        End If
    End Sub

    Private Sub miMainSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMainSupport.Click
        Try
            ' The mailto URI opens the default mail handler. If none is registered, the exception
            ' is ignored.
            System.Diagnostics.Process.Start("mailto:software@northwindsoftworks.example")
        Catch ex As Exception
        End Try
    End Sub
    Private Function InitializeSettingsTab()
        ApplicationSettings.loadSettingsFromFile()
        ' Popup and sound are captured before the Remind box is set, because setting it runs
        ' chkbox_Remind_CheckedChanged. That handler rewrites both check boxes, whose own handlers
        ' then overwrite ShowPopup and PlayReminderBgSound in ApplicationSettings.
        Dim popup As Allow = ApplicationSettings.ShowPopup, wave As Allow = ApplicationSettings.PlayReminderBgSound
        chkbox_Remind.Checked = ApplicationSettings.RemindBills
        numUpDwn_Days.Value = ApplicationSettings.DaysBefore
        ' Restoring the captured values after Remind is set brings back the saved popup and sound
        ' choices that the cascade changed.
        chkbox_popup.Checked = popup
        chkbox_PlayWave.Checked = wave
        txtbox_Play.Text = ApplicationSettings.ReminderBgSoundFile
        ' Setting this box runs chk_LoadOnStart_CheckedChanged if the value changes, which also
        ' updates the registry through autoStart.
        chk_LoadOnStart.Checked = ApplicationSettings.LoadOnStartUp
        chkbox_MinOnStart.Checked = ApplicationSettings.MinimizeOnStart
        chkbox_AlwaysOnTop.Checked = ApplicationSettings.AlwaysOnTop
        chk_PlayAppSoundEffects.Checked = ApplicationSettings.PlayAPPSounds
        If isRegistered() = True Then
            Me.textbox_Message.Text = "Thank you very much for registering your Bill Reminder software, Northwind Softworks will be always there to serve the perfect solutions for their customers." & vbCrLf & "If you have any suggestion or question, Please let us know through our 24 Hrs contact. Email software@northwindsoftworks.example or visitWebsite http:\\www.northwindsoftworks.example, please read the readme file for further information." & vbCrLf & "(C) Copyright 2005, Northwind Softworks, Ltd" & vbCrLf & vbCrLf & "Programmer: Jordan Smith (jordan@northwindsoftworks.example)"
            PanelUnRegistered.Visible = False
            PanelRegistered.Visible = True
            ' Registered copies show their unlock key, while the Product ID below is shown in both
            ' states.
            Me.lbl_UnlockCode.Text = "Key : " & getUnLockKey()
        Else
            Me.textbox_Message.Text = "This Bill Reminder Ver 1.0 software is unregistered and can be registered by purchasing activation code from software@northwindsoftworks.example. Just send the under given Product ID to NorthwindSoftworks. " & vbCrLf & "Please include your credit card number and expiration date. (Visa, MasterCard, and Discover accepted). To Register by mail or fax please read the readme file for details." & vbCrLf & "(C) Copyright 2005, Northwind Softworks, Ltd" & vbCrLf & vbCrLf & "Programmer: Jordan Smith (jordan@northwindsoftworks.example)"
        End If
        Me.lbl_PID.Text = "Product ID: " & RegSetup.getProductID()
    End Function

    Private Sub chkbox_popup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkbox_popup.CheckedChanged
        If chkbox_popup.Checked Then
            ApplicationSettings.ShowPopup = Allow.Yes
        Else
            ApplicationSettings.ShowPopup = Allow.No
            ' This mirrors the sound handler: turning off the last of the two alert kinds also
            ' turns off Remind.
            If (chkbox_PlayWave.Checked = False) Then
                chkbox_Remind.Checked = False
            End If
        End If
    End Sub

    Private Sub btnBrowseWave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseWave.Click
        If OpenFileDialogWav.ShowDialog() = DialogResult.OK Then
            Me.txtbox_Play.Text = OpenFileDialogWav.FileName
            ' The path is stored only when a file was chosen; cancelling the dialog leaves the
            ' current setting unchanged.
            ApplicationSettings.ReminderBgSoundFile = OpenFileDialogWav.FileName
        End If
    End Sub

    Private Sub btnPlayWave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayWave.Click
        ' The button is disabled for the length of the PlayWaveFile call and enabled again once it
        ' returns.
        Me.btnPlayWave.Enabled = False
        PlayWaveFile(Me.txtbox_Play.Text)
        Me.btnPlayWave.Enabled = True
    End Sub

    Private Sub chk_LoadOnStart_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_LoadOnStart.CheckedChanged
        If chk_LoadOnStart.Checked Then
            ApplicationSettings.LoadOnStartUp = Allow.Yes
            ' Start-with-Windows is applied to the registry at once, not deferred until settings
            ' are saved.
            autoStart.LoadByRegistry()
        Else
            ApplicationSettings.LoadOnStartUp = Allow.No
            autoStart.donotLoadByRegistry()
        End If
    End Sub

    Private Sub chkbox_MinOnStart_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkbox_MinOnStart.CheckedChanged
        If chkbox_MinOnStart.Checked Then
            ApplicationSettings.MinimizeOnStart = Allow.Yes
        Else
            ApplicationSettings.MinimizeOnStart = Allow.No
        End If
    End Sub

    Private Sub chkbox_AlwaysOnTop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkbox_AlwaysOnTop.CheckedChanged
        If chkbox_AlwaysOnTop.Checked Then
            ApplicationSettings.AlwaysOnTop = Allow.Yes
            ' TopMost takes effect immediately as well as being stored for the next start.
            Me.TopMost = True
        Else
            ApplicationSettings.AlwaysOnTop = Allow.No
            Me.TopMost = False
        End If
    End Sub

    Private Sub chk_PlayAppSoundEffects_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_PlayAppSoundEffects.CheckedChanged
        If chk_PlayAppSoundEffects.Checked Then
            ApplicationSettings.PlayAPPSounds = Allow.Yes
        Else
            ApplicationSettings.PlayAPPSounds = Allow.No
        End If
    End Sub
#End Region

#Region " Sort Listviews "
    'Payable
    Private Sub lstv_BP_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstv_BP.ColumnClick
        ' Column sorting for the payable and receivable lists goes through BillsCommon, while the
        ' schedule and history lists use their own sorters.
        BillsCommon.sortThisList(Me.lstv_BP, e)
    End Sub

    'Receivable
    Private Sub lstv_BR_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstv_BR.ColumnClick
        BillsCommon.sortThisList(Me.lstv_BR, e)
    End Sub

    'Schedulling
    Private Sub lstv_Schedulling_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstv_Schedulling.ColumnClick
        BillSchedule.sortThisList(Me.lstv_Schedulling, e)
    End Sub

    'History
    Private Sub lstv_History_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstv_History.ColumnClick
        BillHistory.sortThisList(Me.lstv_History, e)
    End Sub
#End Region

    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' When starting minimized, the window is hidden on its first paint. stateflag is then set
        ' to 1, so later paints leave the window alone and a window the user restores stays
        ' visible.
        If ApplicationSettings.MinimizeOnStart = Allow.Yes And stateflag = 0 Then
            Me.Hide()
            stateflag = 1
        End If
    End Sub

#Region " registration "
    Private Sub btn_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Register.Click
        Try
            ' A key that fails validatekey never reaches Register. Both failures, and any
            ' exception, show the same message.
            If validatekey() = False Then
                MsgBox("Invalid Key, Please Retype.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Bill Reminder")
                Exit Sub
            End If
            If (Register(Me.txtbox_UnlockCode.Text)) Then
                ' On success the Settings tab is switched to the same registered message, panels
                ' and key display that InitializeSettingsTab sets for a registered copy.
                Me.textbox_Message.Text = "Thank you very much for registering your Bill Reminder software, Northwind Softworks will be always there to serve the perfect solutions for their customers." & vbCrLf & "If you have any suggestion or question, Please let us know through our 24 Hrs contact. Email software@northwindsoftworks.example or visitWebsite http:\\www.northwindsoftworks.example, please read the readme file for further information." & vbCrLf & "(C) Copyright 2005, Northwind Softworks, Ltd" & vbCrLf & vbCrLf & "Programmer: Jordan Smith (jordan@northwindsoftworks.example)"
                PanelUnRegistered.Visible = False
                PanelRegistered.Visible = True
                Me.lbl_UnlockCode.Text = "Key : " & getUnLockKey()
            Else
                MsgBox("Invalid Key, Please Retype.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Bill Reminder")
            End If
        Catch ex As Exception
            MsgBox("Invalid Key, Please Retype.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Bill Reminder")
        End Try
    End Sub

#End Region

End Class
