Imports System.Reflection

<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

''' <summary>
''' Works the program's forms as a user would, on the test's own thread: a timer that ticks inside
''' a modal dialog's message loop answers it, and clicks reach the same protected On... methods
''' that a real click reaches. Each test gets a fresh data folder, registry and trial, and the
''' machine's trial file is put back as it was when the run ends.
''' </summary>
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly pending As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private pump As Timer
    Private started As Boolean
    Private trialBackup As Byte()

    Public ReadOnly Property TrialFile() As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.System) & "\dvsbrver1.dll"
        End Get
    End Property

    Public Function DataFile(ByVal name As String) As String
        Return Path.Combine(Application.StartupPath, name)
    End Function

    Public Sub Fresh()
        If Not started Then
            started = True
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", DataFile("registry"))
            Environment.SetEnvironmentVariable("HOME", DataFile("home"))
            If File.Exists(TrialFile) Then trialBackup = File.ReadAllBytes(TrialFile)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                 File.Delete(TrialFile)
                                                                 If trialBackup IsNot Nothing Then File.WriteAllBytes(TrialFile, trialBackup)
                                                             End Sub
        End If
        For Each f In Directory.GetFiles(Application.StartupPath).Where(Function(n) n.EndsWith(".ezz") Or n.EndsWith(".xml"))
            File.Delete(f)
        Next
        RegSetup.DeleteKey("BRVer1.0")
        File.Delete(TrialFile)
        ApplicationSettings.loadSettingsFromFile()
        File.Delete(DataFile("ASData.ezz"))
        BillsCommon.listBackup.destroyBackup()
        pending.Clear()
        If pump IsNot Nothing Then pump.Dispose()
        pump = Nothing
        Messages.Clear()
    End Sub

    ''' <summary>
    ''' Starts the program's main window the way frmMain.Main does, short of its message loop, and
    ''' holds its timers so that only a test's own ticks run them.
    ''' </summary>
    Public Function StartMain() As frmMain
        Dim main As New frmMain()
        main.Show()
        main.Timer_Loading.Stop()
        main.Timer_Reminder.Stop()
        main.Timer_Schedule.Stop()
        Return main
    End Function

    ''' <summary>
    ''' A list holding these rows, each given as its column texts, for the program's own file writers.
    ''' </summary>
    Public Function Rows(ByVal ParamArray texts As String()()) As ListView
        Dim lstv As New ListView()
        For Each row In texts
            lstv.Items.Add(New ListViewItem(row))
        Next
        Return lstv
    End Function

    ''' <summary>
    ''' Closes every form the test left open.
    ''' </summary>
    Public Sub CloseAll()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Answers the next form of type T that shows, in the order the answers were given.
    ''' </summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        Enqueue(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T)))
    End Sub

    ''' <summary>
    ''' Answers the next message box with result and keeps its text in Messages.
    ''' </summary>
    Public Sub AnswerMessage(ByVal result As DialogResult)
        Enqueue(Function(f) MessageText(f) IsNot Nothing, Sub(f)
                                                              Messages.Add(MessageText(f))
                                                              f.DialogResult = result
                                                          End Sub)
    End Sub

    Private Function MessageText(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, Nothing, CStr(field.GetValue(f)))
    End Function

    Private Sub Enqueue(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        pending.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(match, act))
        If pump Is Nothing Then
            pump = New Timer With {.Interval = 50}
            AddHandler pump.Tick, AddressOf Pump_Tick
            pump.Start()
        End If
    End Sub

    Private Sub Pump_Tick(ByVal sender As Object, ByVal e As EventArgs)
        If pending.Count = 0 Then
            pump.Dispose()
            pump = Nothing
            Return
        End If
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso pending.Peek().Key(f) Then
                pending.Dequeue().Value.Invoke(f)
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicks the toolbar button that the program tells apart by this ImageIndex.
    ''' </summary>
    Public Sub Press(ByVal bar As ToolBar, ByVal imageIndex As Integer)
        Dim button = bar.Buttons.Cast(Of ToolBarButton)().First(Function(b) b.ImageIndex = imageIndex)
        Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

    ''' <summary>
    ''' Calls a control's protected On... method, as the user's action or a timer would.
    ''' </summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        Dim m = target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing)
        Try
            m.Invoke(target, {args})
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub
End Module

''' <summary>
''' Each test starts on a fresh data folder, registry and trial, and closes its forms at the end.
''' </summary>
Public MustInherit Class FreshAppTest
    Implements IDisposable

    Public Sub New()
        Ui.Fresh()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseAll()
    End Sub
End Class
