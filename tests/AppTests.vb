Imports Microsoft.Win32

''' <summary>
''' Sounds go through ALSA to the file that BR_SOUND_FILE names (asound.conf): ALSA opens it when a
''' sound starts, and a wave longer than ALSA's buffer gets bytes at once.
''' </summary>
Public Class SettingsTests
    Inherits FreshAppTest

    <Fact>
    Public Sub SettingsTabSavesOnCloseAndLoadsAtNextStart()
        ' The Run key must exist before the test starts. RunValue calls OpenSubKey, which gives
        ' Nothing for a missing key, so its GetValue call would then throw instead of returning
        ' Nothing.
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        ' The silent wave is the file the browse dialog picks. The raw file is where the sound
        ' output is written while BR_SOUND_FILE names it.
        Dim wave = MakeWave(DataFile("ring.wav")), sound = DataFile("ring.raw")
        Dim main = StartMain()
        main.tabControl_Main.SelectedIndex = 4
        main.numUpDwn_Days.Value = 3
        main.chkbox_popup.Checked = False
        ' The answer is armed before the click. The dialog opens from the click handler, and the
        ' timer's ticks fill it in once it is visible and titled.
        AnswerTitled("Select wave file", Sub(f)
                                             ' The first empty combo box is taken as the file-name
                                             ' box. Clicking Open then returns that path to the
                                             ' form.
                                             f.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "").Text = wave
                                             Ui.Raise(f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open"), "OnClick", EventArgs.Empty)
                                         End Sub)
        Ui.Raise(main.btnBrowseWave, "OnClick", EventArgs.Empty)
        Assert.Equal(wave, main.txtbox_Play.Text)
        Try
            ' The variable is set only around the play click, and Finally clears it so that later
            ' sounds do not write into this file.
            Environment.SetEnvironmentVariable("BR_SOUND_FILE", sound)
            Ui.Raise(main.btnPlayWave, "OnClick", EventArgs.Empty)
        Finally
            Environment.SetEnvironmentVariable("BR_SOUND_FILE", Nothing)
        End Try
        ' The wave lasts one second and is longer than the sound buffer, so its bytes reach the
        ' file. A non-empty file shows that the chosen wave played.
        Assert.True(New FileInfo(sound).Length > 0)
        main.chk_LoadOnStart.Checked = True
        main.chkbox_MinOnStart.Checked = True
        main.chkbox_AlwaysOnTop.Checked = True
        ' TopMost is checked at once because ticking the box must apply it straight away, not only
        ' at the next start.
        Assert.True(main.TopMost)
        main.chk_PlayAppSoundEffects.Checked = False
        main.Close()
        main.Dispose()
        ' The in-memory value is changed after closing, so the 3 read back at the next start can
        ' only come from the saved file.
        ApplicationSettings.DaysBefore = 7

        main = StartMain()
        Assert.Equal(3D, main.numUpDwn_Days.Value)
        Assert.False(main.chkbox_popup.Checked)
        ' PlayWave was never changed in this test, so this checks that its starting value also
        ' survives the save.
        Assert.True(main.chkbox_PlayWave.Checked)
        Assert.Equal(wave, main.txtbox_Play.Text)
        Assert.True(main.chk_LoadOnStart.Checked)
        ' "Show" means the form started hidden, which shows that minimise-on-start was kept.
        Assert.Equal("Show", main.miHideShow.Text)
        Assert.True(main.TopMost)
        Assert.False(main.chk_PlayAppSoundEffects.Checked)
        ' The Run value holds the executable path while load-on-start is ticked, and unticking
        ' removes it at once.
        Assert.Equal(Application.ExecutablePath, RunValue())
        main.chk_LoadOnStart.Checked = False
        Assert.Null(RunValue())
    End Sub

    <Fact>
    Public Sub RemindIsOnWhileAPopupOrSoundIsAndTurnsBothOn()
        Dim main = StartMain()
        main.chkbox_popup.Checked = False
        ' Remind stays ticked while the wave is still on; it drops only once popup and wave are
        ' both off.
        Assert.True(main.chkbox_Remind.Checked)
        main.chkbox_PlayWave.Checked = False
        Assert.False(main.chkbox_Remind.Checked)
        Assert.False(main.numUpDwn_Days.Enabled)
        Assert.False(main.gb_PlayWave.Enabled)
        main.chkbox_Remind.Checked = True
        ' Ticking Remind turns both popup and wave back on and enables the days box and the wave
        ' group again.
        Assert.True(main.chkbox_popup.Checked And main.chkbox_PlayWave.Checked)
        Assert.True(main.numUpDwn_Days.Enabled And main.gb_PlayWave.Enabled)
    End Sub

    <Fact>
    Public Sub MissingOrShortSettingsFileGivesDefaults()
        ApplicationSettings.DaysBefore = 3
        ApplicationSettings.ShowPopup = Allow.No
        ApplicationSettings.writeSettingsToFile()
        Dim bytes = File.ReadAllBytes(DataFile("ASData.ezz"))
        ' Only the first 3 bytes of a valid file are kept, so the load must fail and fall back to
        ' 7 days and popups on.
        File.WriteAllBytes(DataFile("ASData.ezz"), bytes.Take(3).ToArray())
        Assert.False(ApplicationSettings.loadSettingsFromFile())
        Assert.Equal(7, CInt(ApplicationSettings.DaysBefore))
        Assert.Equal(Allow.Yes, ApplicationSettings.ShowPopup)

        ApplicationSettings.DaysBefore = 3
        File.Delete(DataFile("ASData.ezz"))
        Assert.False(ApplicationSettings.loadSettingsFromFile())
        Assert.Equal(7, CInt(ApplicationSettings.DaysBefore))
        ' The second load succeeds with no write in between, so the failed load before it must
        ' have left a readable file.
        Assert.True(ApplicationSettings.loadSettingsFromFile())
    End Sub

    Private Shared Function RunValue() As Object
        ' GetValue gives Nothing when the value name is missing.
        Return Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValue("Bill Reminder Ver1.0")
    End Function

    ''' <summary>
    ''' A silent 8-bit wave of one second, longer than ALSA's buffer.
    ''' </summary>
    Private Shared Function MakeWave(ByVal path As String) As String
        Using w As New BinaryWriter(File.Create(path))
            ' The RIFF size 8036 counts "WAVE" (4), the fmt chunk header and body (8 + 16), the
            ' data header (8) and the 8000 data bytes.
            w.Write("RIFF".ToCharArray()) : w.Write(8036) : w.Write("WAVEfmt ".ToCharArray()) : w.Write(16)
            ' PCM, mono, 8000 samples a second, 8000 bytes a second, 1-byte blocks and 8 bits:
            ' 8000 bytes therefore last one second.
            w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
            ' 128 is the midpoint of unsigned 8-bit samples, so every sample is silence.
            w.Write("data".ToCharArray()) : w.Write(8000) : w.Write(Enumerable.Repeat(CByte(128), 8000).ToArray())
        End Using
        Return path
    End Function

    ''' <summary>
    ''' Answers the next form with this title (Mono's file dialog, whose type is not public).
    ''' </summary>
    Private Shared Sub AnswerTitled(ByVal title As String, ByVal act As Action(Of Form))
        ' A Windows Forms timer ticks on the UI thread, so it still fires while a modal dialog
        ' runs its own message loop.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Visible And o.Text = title)
                               If f Is Nothing Then Return
                               ' The timer is disposed before act runs, so it acts only once, even
                               ' if act blocks or closes the dialog.
                               t.Dispose()
                               act(f)
                           End Sub
        t.Start()
    End Sub
End Class

Public Class RegistrationTests
    Inherits FreshAppTest

    <Fact>
    Public Sub StartsCountTheTrialAndAClickCopiesTheProductId()
        ' The first start creates the trial values with Counter at "0", and each later start adds
        ' one.
        StartMain().Dispose()
        Dim pid = RegSetup.ReadValue("PID")
        Assert.Equal("0", RegSetup.ReadValue("Counter"))
        Dim main = StartMain()
        Assert.Equal("1", RegSetup.ReadValue("Counter"))
        Assert.Equal("Product ID: " & pid, main.lbl_PID.Text)
        Ui.Raise(main.lbl_PID, "OnClick", EventArgs.Empty)
        ' The label reads "Product ID: " plus the id. The click drops its first 12 characters,
        ' which is exactly that prefix, so only the id reaches the clipboard.
        Assert.Equal(pid, Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub RegisterRefusesBadFormAndWrongKeyAndKeyBoxTakesLettersAndHyphens()
        Dim main = StartMain()
        main.tabControl_Main.SelectedIndex = 4
        For Each c In "5."
            Dim e As New KeyPressEventArgs(c)
            Ui.Raise(main.txtbox_UnlockCode, "OnKeyPress", e)
            ' A digit and a full stop must both be blocked by the unlock box.
            Assert.True(e.Handled)
        Next
        For Each c In "a-"
            Dim e As New KeyPressEventArgs(c)
            Ui.Raise(main.txtbox_UnlockCode, "OnKeyPress", e)
            Assert.False(e.Handled)
        Next
        Dim stored = RegSetup.ReadValue("Key")
        ' These 11 characters are fewer than the 29 that a key needs, so the form check refuses
        ' them and only the message appears.
        main.txtbox_UnlockCode.Text = "ABCDE-FGHIJ"
        Ui.AnswerMessage(DialogResult.OK)
        Ui.Raise(main.btn_Register, "OnClick", EventArgs.Empty)
        Assert.Equal({"Invalid Key, Please Retype."}, Ui.Messages)
        ' This key has the right shape but is wrong. Register must refuse it and leave the stored
        ' key and the hidden registered panel as they were.
        Assert.False(RegSetup.Register("ABCDE-FGHIJ-KLMNO-PQRST-UVWXZ"))
        Assert.Equal(stored, RegSetup.ReadValue("Key"))
        Assert.Equal(stored, RegSetup.getUnLockKey())
        Assert.False(main.PanelRegistered.Visible)
    End Sub

    <Fact>
    Public Sub TrialPastItsEndAsksToRegisterAndEndsUnregistered()
        RegSetup.initializeRegisteration()
        Dim pid = RegSetup.ReadValue("PID")
        ' Both copies of the trial data agree on the id, the key and a count of 30, so the trial
        ' is past its end.
        RegSetup.WriteValue("Counter", "30")
        Using w As New BinaryWriter(File.Create(Ui.TrialFile))
            w.Write(pid) : w.Write(RegSetup.ReadValue("Key")) : w.Write(CByte(30))
        End Using
        Dim shown = ""
        Ui.AnswerMessage(DialogResult.OK)
        ' Cancelling the registration form leaves it unregistered, so initialisation gives False
        ' and the count stays at 30.
        Ui.Answer(Of frmRegisteration)(Sub(f)
                                           shown = f.lblPID.Text
                                           Ui.Raise(f.btnCancel, "OnClick", EventArgs.Empty)
                                       End Sub)
        Assert.False(RegSetup.initializeRegisteration())
        Assert.StartsWith("Your Trial Period has expired", Ui.Messages(0))
        Assert.Equal("Product ID: " & pid, shown)
        Assert.Equal("30", RegSetup.ReadValue("Counter"))
    End Sub

    <Fact>
    Public Sub CopiesThatDisagreeEndTheTrial()
        RegSetup.initializeRegisteration()
        RegSetup.initializeRegisteration()
        ' Resetting only the registry count to 0 makes it disagree with the other copy. The trial
        ' must then end, with the count set back to 30.
        RegSetup.WriteValue("Counter", "0")
        Ui.AnswerMessage(DialogResult.Cancel)
        Assert.False(RegSetup.initializeRegisteration())
        Assert.Equal("30", RegSetup.ReadValue("Counter"))
        Ui.AnswerMessage(DialogResult.Cancel)
        ' A second start after that must still refuse.
        Assert.False(RegSetup.initializeRegisteration())
    End Sub
End Class

Public Class WindowTests
    Inherits FreshAppTest

    <Fact>
    Public Sub CloseBoxHidesToTrayAndTrayMenuShowsSizesAndEnds()
        Dim main = StartMain()
        ' The settings file is removed first, so its reappearance shows that closing to the tray
        ' saved the settings.
        File.Delete(DataFile("ASData.ezz"))
        main.Close()
        ' The close box only hides the form: it is neither disposed nor visible.
        Assert.False(main.IsDisposed Or main.Visible)
        Assert.Equal("Show", main.miHideShow.Text)
        Assert.True(File.Exists(DataFile("ASData.ezz")))
        Pick(main.miHideShow)
        Assert.True(main.Visible)
        Pick(main.miMaximize)
        Pick(main.miNormal)
        Pick(main.miMinimize)
        ' Once the form is minimised, the Minimize item is disabled.
        Assert.False(main.miMinimize.Enabled)
        Pick(main.miHideShow)
        Assert.False(main.Visible)
        Ui.Raise(main.NotifyIconApp, "OnDoubleClick", EventArgs.Empty)
        Assert.True(main.Visible)
        Dim trayIconDisposed = False
        AddHandler main.NotifyIconApp.Disposed, Sub() trayIconDisposed = True
        File.Delete(DataFile("ASData.ezz"))
        Pick(main.miClose)
        ' Close from the tray menu really ends the form and disposes the tray icon, and it saves
        ' the settings again.
        Assert.True(main.IsDisposed)
        Assert.True(trayIconDisposed)
        Assert.True(File.Exists(DataFile("ASData.ezz")))
    End Sub

    Private Shared Sub Pick(ByVal item As MenuItem)
        Assert.True(item.Enabled)
        Ui.Raise(item, "OnClick", EventArgs.Empty)
    End Sub
End Class

Public Class MenuTests
    Inherits FreshAppTest

    <Fact>
    Public Sub AboutUsFromMenuAndTrayOpensAndOkCloses()
        Dim main = StartMain(), seen = 0
        For i = 1 To 2
            ' Two answers are armed, one for each About form that opens from the main menu and
            ' from the tray menu.
            Ui.Answer(Of frmAbout)(Sub(f)
                                       seen += 1
                                       Ui.Raise(f.btnOK, "OnClick", EventArgs.Empty)
                                   End Sub)
        Next
        Ui.Raise(main.miMainAboutUs, "OnClick", EventArgs.Empty)
        Ui.Raise(main.miAboutUs, "OnClick", EventArgs.Empty)
        Assert.Equal(2, seen)
        ' Pressing OK must close each About form, so none stays open.
        Assert.Empty(Application.OpenForms.OfType(Of frmAbout)())
    End Sub

    <Fact>
    Public Sub ContactButtonsFillTheStatusBarAndLaunchersPassOverMissingPrograms()
        Dim main = StartMain()
        Ui.Press(main.tbar_Commands, 7)
        Assert.Equal("Fax No: 1.800.555.0100", main.StatusBar.Panels(0).Text)
        Ui.Press(main.tbar_Commands, 8)
        Assert.Equal("Email: software@vendor.example", main.StatusBar.Panels(0).Text)
        Ui.Press(main.tbar_Commands, 9)
        Assert.Equal("Web Site: http:\\www.vendor.example", main.StatusBar.Panels(0).Text)
        ' These items start programs or files that may be missing. The test passes only if no
        ' exception escapes.
        For Each item In {main.miMainHelp, main.miHelp, main.miMainSupport, main.miMainCalculator}
            Ui.Raise(item, "OnClick", EventArgs.Empty)
        Next
    End Sub
End Class

Public Class SoundTests
    Inherits FreshAppTest

    ''' <summary>
    ''' The effect waves are shorter than ALSA's buffer and Mono's player never drains it, so they
    ''' reach the file without bytes: a sound is heard here as the file being opened.
    ''' </summary>
    <Fact>
    Public Sub EffectsPlayOnTabToolbarAndNewBillOnlyWhileOn()
        Dim main = StartMain()
        Try
            Environment.SetEnvironmentVariable("BR_SOUND_FILE", DataFile("fx.raw"))
            ' Effects are tested once on and once off. The tab index differs between the two
            ' passes so that the selection really changes and its handler runs.
            For Each turnedOn In {True, False}
                main.chk_PlayAppSoundEffects.Checked = turnedOn
                main.tabControl_Main.SelectedIndex = If(turnedOn, 1, 0)
                Assert.Equal(turnedOn, Heard(turnedOn))
                Ui.Press(main.tbar_Commands, 7)
                Assert.Equal(turnedOn, Heard(turnedOn))
                Ui.Answer(Of frmAdd)(Sub(f)
                                         ' Any sound made when the add form opens is consumed
                                         ' here, so the next check sees only the sound that
                                         ' follows Done.
                                         Heard(turnedOn)
                                         f.txtbox_ToOrFrom.Text = "Acme"
                                         f.txtbox_Particular.Text = "Repair"
                                         f.txtbox_Amount.Text = "10"
                                         Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
                                     End Sub)
                Ui.Press(main.tbar_Commands, 0)
                Assert.Equal(turnedOn, Heard(turnedOn))
            Next
        Finally
            Environment.SetEnvironmentVariable("BR_SOUND_FILE", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Whether a sound opened the file within a bounded wait (short when none is expected).
    ''' </summary>
    Private Shared Function Heard(ByVal expected As Boolean) As Boolean
        ' The wait is 3000 ms when a sound is expected and 500 ms when none is, so the off case
        ' stays short.
        Dim until = Date.Now.AddMilliseconds(If(expected, 3000, 500))
        Do Until File.Exists(DataFile("fx.raw")) Or Date.Now > until
            ' DoEvents keeps the form's messages flowing while the loop waits.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Heard = File.Exists(DataFile("fx.raw"))
        ' The file is removed so that each check starts with no sound recorded.
        File.Delete(DataFile("fx.raw"))
    End Function
End Class
