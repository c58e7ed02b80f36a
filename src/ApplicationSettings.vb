' Holds the application's settings as public module fields with built-in defaults, and saves and
' restores them through the binary file ASData.ezz in the startup folder. writeSettingsToFile
' writes the fields in a fixed order, and loadSettingsFromFile reads them back in that same order,
' so the two sequences must change together. If loading fails for any reason, the defaults are
' restored and the file is written again. dateformat is not saved.
Option Strict On
Option Explicit On 
Imports BillReminder.Allow
Imports System.IO
Imports System.Windows.Forms.Application

Module ApplicationSettings
    Public RemindBills As Allow = Yes
    Public DaysBefore As Byte = 7
    Public ShowPopup As Allow = Yes
    Public PlayReminderBgSound As Allow = Yes
    ''' <summary>
    ''' The default sound path is built from the startup folder, and the load fallback rebuilds the
    ''' same value.
    ''' </summary>
    Public ReminderBgSoundFile As String = StartupPath & "\pop.wav"
    Public LoadOnStartUp As Allow = No
    Public MinimizeOnStart As Allow = No
    Public AlwaysOnTop As Allow = No
    Public PlayAPPSounds As Allow = Yes
    Public dateformat As String = "MMM-dd-yyyy"

    'This function writes the values to the file ASData.ezz
    Public Function writeSettingsToFile() As Boolean
        Try
            writeSettingsToFile = True
            ' FileMode.Create truncates any existing file, so each save fully replaces the
            ' previous settings.
            Dim FS As New FileStream(StartupPath & "\ASData.ezz", FileMode.Create, FileAccess.Write)
            Dim sw As New BinaryWriter(FS)
            ' Each Allow flag is stored as one byte (No = 0, Yes = 1), and DaysBefore is a byte
            ' too.
            sw.Write(CByte(RemindBills))
            sw.Write(DaysBefore)
            sw.Write(CByte(ShowPopup))
            sw.Write(CByte(PlayReminderBgSound))
            ' BinaryWriter writes a string with a length prefix, which ReadString on the load side
            ' depends on.
            sw.Write(ReminderBgSoundFile)
            sw.Write(CByte(LoadOnStartUp))
            sw.Write(CByte(MinimizeOnStart))
            sw.Write(CByte(AlwaysOnTop))
            sw.Write(CByte(PlayAPPSounds))
            sw.Flush()
            sw.Close()
            FS.Close()

        Catch ex As Exception
            writeSettingsToFile = False
        End Try
    End Function

    'The below Function reads values from the file ASData.ezz
    Public Function loadSettingsFromFile() As Boolean
        Dim FS As FileStream = Nothing
        Try
            loadSettingsFromFile = True
            ' FileMode.Open throws when the file does not exist, which sends a first run down the
            ' default-settings path.
            FS = New FileStream(StartupPath & "\ASData.ezz", FileMode.Open, FileAccess.Read)
            Dim sr As New BinaryReader(FS)
            sr.BaseStream.Seek(0, SeekOrigin.Begin)
            RemindBills = CType(sr.ReadByte(), Allow)
            DaysBefore = sr.ReadByte()
            ShowPopup = CType(sr.ReadByte(), Allow)
            PlayReminderBgSound = CType(sr.ReadByte(), Allow)
            ReminderBgSoundFile = sr.ReadString()
            LoadOnStartUp = CType(sr.ReadByte(), Allow)
            MinimizeOnStart = CType(sr.ReadByte(), Allow)
            AlwaysOnTop = CType(sr.ReadByte(), Allow)
            ' A short or older file raises an end-of-stream exception here and is handled the same
            ' way as a missing one.
            PlayAPPSounds = CType(sr.ReadByte(), Allow)
            sr.Close()
            FS.Close()
        Catch iox As Exception
            If Not FS Is Nothing Then FS.Close()
            loadSettingsFromFile = False
            ' These values must match the field initializers above.
            RemindBills = Yes
            DaysBefore = 7
            ShowPopup = Yes
            PlayReminderBgSound = Yes
            ReminderBgSoundFile = StartupPath & "\pop.wav"
            LoadOnStartUp = No
            MinimizeOnStart = No
            AlwaysOnTop = No
            PlayAPPSounds = Yes
            ' Rewriting the file lets the next load succeed; the result of this call is ignored.
            writeSettingsToFile()
        End Try
    End Function

End Module
