' Entry point and window-level plumbing for the application's main form, whose controls sit in the
' Friend WithEvents fields below. Main hooks an idle handler and then runs the message loop with a
' new frmMain, so the handler runs each time the loop runs out of messages for the rest of the
' program's life. That handler walks the open forms from the most recently opened and re-enables
' the first one still visible, undoing the disabling that a hidden modal dialog leaves behind.
' Dispose releases the component container and the tray icon separately before handing off to the
' base form.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Holds components that are disposed together in Dispose; a component left out of it must be
    ''' disposed by hand, as the tray icon is.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent, so this Sound object
    ''' already exists when the controls are built.
    ''' </summary>
    Dim snd As New Sound()
    ''' <summary>
    ''' A Byte, so it can only hold 0 to 255; assigning a value outside that range throws an
    ''' OverflowException.
    ''' </summary>
    Dim presentIndex As Byte = 0
    Dim stateflag As Byte = 0
    ''' <summary>
    ''' Not initialized here, so it starts at the default value of its type.
    ''' </summary>
    Dim ListsFilterState As FilterState
    Dim ListsHighLight As Byte = 0

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for COM-based features such
    ''' as the clipboard, drag and drop and common dialogs.
    ''' </summary>
    <System.STAThread()> _
    Public Shared Sub Main()
        ' The handler is attached before Run, so it sees the very first idle of the loop; it is
        ' shared and never removed, which is harmless because it only lives as long as the
        ' process.
        AddHandler System.Windows.Forms.Application.Idle, AddressOf enableShownForm
        ' Blocks until this form closes, which ends the message loop and lets Main return.
        System.Windows.Forms.Application.Run(New frmMain())
    End Sub

    ''' <summary>
    ''' Mono enables the windows that a modal dialog disabled only when the dialog closes, and the
    ''' dialogs here end by hiding, so the last window still shown is enabled again when idle.
    ''' </summary>
    Private Shared Sub enableShownForm(ByVal sender As Object, ByVal e As System.EventArgs)
        ' OpenForms lists forms in the order they were opened, so counting down reaches the newest
        ' form first; hidden dialogs are skipped because their Visible is False.
        For i As Integer = System.Windows.Forms.Application.OpenForms.Count - 1 To 0 Step -1
            If System.Windows.Forms.Application.OpenForms(i).Visible Then
                System.Windows.Forms.Application.OpenForms(i).Enabled = True
                ' Stops after one form, so at most one form is enabled per idle pass; with no
                ' visible form the loop ends and nothing changes. Idle keeps firing, so a form
                ' disabled again later is re-enabled on a later pass.
                Exit Sub
            End If
        Next
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' disposing is True when called through Dispose() and False from the finalizer, in which case
    ''' the managed objects below are left alone because they may already have been finalized.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            ' Mono's NotifyIcon does not join the container it is given. Left to its finalizer, it
            ' takes the tray icon down after the message loop has ended and the exit hangs.
            NotifyIconApp.Dispose()
        End If
        ' Runs for both values of disposing so the base form always releases its window handle.
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' Friend makes each field below reachable from anywhere in the assembly, and WithEvents lets
    ''' methods subscribe through a Handles clause; assigning a new object to such a field moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents Timer_Reminder As System.Windows.Forms.Timer
    Friend WithEvents Timer_Loading As System.Windows.Forms.Timer
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuNotifyIcon As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Dispose calls Dispose on this field without a null check, so it must hold an object by the
    ''' time the form is disposed.
    ''' </summary>
    Friend WithEvents NotifyIconApp As System.Windows.Forms.NotifyIcon
    Friend WithEvents Seperator5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbtnFilter As System.Windows.Forms.ToolBarButton
    Friend WithEvents textbox_Message As System.Windows.Forms.TextBox
    Friend WithEvents lstv_History As System.Windows.Forms.ListView
    Friend WithEvents Seperator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents miCMenuDHeading As System.Windows.Forms.MenuItem
    Friend WithEvents tbbtnReceived As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbtnPaid As System.Windows.Forms.ToolBarButton
    Friend WithEvents miMainCalculator As System.Windows.Forms.MenuItem
    Friend WithEvents btn_Register As System.Windows.Forms.Button
    Friend WithEvents ColHdr_SchAmnt As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColHdr_SchParticular As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColHdr_SchFrmTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColHdr_SchDueDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents miNormal As System.Windows.Forms.MenuItem
    Friend WithEvents miMaximize As System.Windows.Forms.MenuItem
    Friend WithEvents ColHdr_HRecovery As System.Windows.Forms.ColumnHeader
    Friend WithEvents miHelp As System.Windows.Forms.MenuItem
    Friend WithEvents miAboutUs As System.Windows.Forms.MenuItem
    Friend WithEvents miHideShow As System.Windows.Forms.MenuItem
    Friend WithEvents miClose As System.Windows.Forms.MenuItem
    Friend WithEvents miMinimize As System.Windows.Forms.MenuItem
    Friend WithEvents Timer_Schedule As System.Windows.Forms.Timer
    Friend WithEvents PanelRegistered As System.Windows.Forms.Panel
    Friend WithEvents lbl_UnlockCode As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PanelUnRegistered As System.Windows.Forms.Panel
    Friend WithEvents chk_PlayAppSoundEffects As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialogWav As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tbbtnUndo As System.Windows.Forms.ToolBarButton
    Friend WithEvents ColHdr_HPayment As System.Windows.Forms.ColumnHeader
    Friend WithEvents tbbtnRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList_Buttons As System.Windows.Forms.ImageList
    Friend WithEvents ImageList_Tab As System.Windows.Forms.ImageList
    Friend WithEvents tabControl_Main As System.Windows.Forms.TabControl
    Friend WithEvents tbar_Commands As System.Windows.Forms.ToolBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents miMainHelp As System.Windows.Forms.MenuItem
    Friend WithEvents miMainAboutUs As System.Windows.Forms.MenuItem
    Friend WithEvents miMainSupport As System.Windows.Forms.MenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lstv_Schedulling As System.Windows.Forms.ListView
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColHdr_HParticular As System.Windows.Forms.ColumnHeader
    Friend WithEvents tbpg_BillsPayable As System.Windows.Forms.TabPage
    Friend WithEvents tbpg_BillsReceivable As System.Windows.Forms.TabPage
    Friend WithEvents tbpg_History As System.Windows.Forms.TabPage
    Friend WithEvents tbpg_Schedulling As System.Windows.Forms.TabPage
    Friend WithEvents tbpg_Settings As System.Windows.Forms.TabPage
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents chkbox_Remind As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_BP_TBP As System.Windows.Forms.Label
    Friend WithEvents lstv_BP As System.Windows.Forms.ListView
    Friend WithEvents lbl_BR_TBR As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ColHdr_HActualDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstv_BR As System.Windows.Forms.ListView
    Friend WithEvents lbl_History_TBR As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_History_TBP As System.Windows.Forms.Label
    Friend WithEvents lbl_Headding As System.Windows.Forms.Label
    Friend WithEvents Panel_RegInfo As System.Windows.Forms.Panel
    Friend WithEvents lbl_CopyRight As System.Windows.Forms.Label
    Friend WithEvents pb_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_PID As System.Windows.Forms.Label
    Friend WithEvents txtbox_UnlockCode As System.Windows.Forms.TextBox
    Friend WithEvents gb_Settings As System.Windows.Forms.GroupBox
    Friend WithEvents chkbox_AlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents ColHdr_HDueDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkbox_MinOnStart As System.Windows.Forms.CheckBox
    Friend WithEvents chk_LoadOnStart As System.Windows.Forms.CheckBox
    Friend WithEvents gb_Reminder As System.Windows.Forms.GroupBox
    Friend WithEvents chkbox_PlayWave As System.Windows.Forms.CheckBox
    Friend WithEvents gb_PlayWave As System.Windows.Forms.GroupBox
    Friend WithEvents btnPlayWave As System.Windows.Forms.Button
    Friend WithEvents btnBrowseWave As System.Windows.Forms.Button
    Friend WithEvents txtbox_Play As System.Windows.Forms.TextBox
    Friend WithEvents chkbox_popup As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A NumericUpDown stores its Value as a Decimal and keeps it within its Minimum and Maximum,
    ''' so code that reads it as a day count has to convert it.
    ''' </summary>
    Friend WithEvents numUpDwn_Days As System.Windows.Forms.NumericUpDown
    Friend WithEvents Seperator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Seperator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ColHdr_RcvrDueDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents tbbtnADD As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbtnEdit As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbtnDetails As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents tbbtnDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbbtnReport As System.Windows.Forms.ToolBarButton
    Friend WithEvents Seperator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbtnCall As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbtnEmail As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbbtnWeb As System.Windows.Forms.ToolBarButton
    Friend WithEvents ColHdr_RcvrAmnt As System.Windows.Forms.ColumnHeader
    Friend WithEvents sbpanel_Info As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpanel_Logo As System.Windows.Forms.StatusBarPanel
    ''' <summary>
    ''' Like the other column headers here, these only describe a column; the rows themselves belong
    ''' to the ListView that owns the header.
    ''' </summary>
    Friend WithEvents ColHdr_PaPayTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColHdr_PaParticular As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColHdr_PaAmnt As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColHdr_PaDueDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColHdr_RcvrFrm As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColHdr_RcvrParticular As System.Windows.Forms.ColumnHeader
End Class
