' Keeps a trial and registration record in two copies: PID, Key and Counter values under
' HKEY_LOCAL_MACHINE\Software\BRVer1.0, and the same three values in a binary file in the system
' folder. Use is allowed only while the two copies agree. On first run initializeRegisteration
' creates both copies. On later runs it accepts a key that KeyLock.MatchCode approves, counts one
' more trial start, or asks the user to register once the counter reaches 30. The module fields
' rPID, rKey and rCounter hold the file copy that readFromFile last loaded, so every check reads
' the file before comparing. Roll_Back_ListItems keeps one ListView change so it can be undone and
' redone.
Imports System
Imports Microsoft.Win32
Imports System.io
Module RegSetup
    ''' <summary>
    ''' All the registry helpers share this field. ReadValue and WriteValue leave their key open.
    ''' </summary>
    Private regKey As RegistryKey
    Private Const TrialPeriod As Byte = 30
    Private rPID As String = ""
    Private rKey As String = ""
    Private rCounter As Byte = 0

    Public Sub CreateKey(ByVal value As String)
        Try
            ' Any failure here, such as lacking write access to LocalMachine, is swallowed, so
            ' callers cannot tell whether the key exists.
            regKey = Registry.LocalMachine.OpenSubKey("Software", True)
            regKey.CreateSubKey(value)
            regKey.Close()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub DeleteKey(ByVal value As String)
        Try
            regKey = Registry.LocalMachine.OpenSubKey("Software", True)
            ' DeleteSubKey with True throws when the key is absent. The Catch turns that case into
            ' a no-op.
            regKey.DeleteSubKey(value, True)
            regKey.Close()
        Catch ex As Exception
        End Try
    End Sub

    Public Function ReadValue(ByVal KeyName As String) As String
        Try
            ReadValue = ""
            regKey = Registry.LocalMachine.OpenSubKey("Software\BRVer1.0", True)
            ' A missing value yields the "" default. A missing key makes OpenSubKey return
            ' Nothing, the call throws, and the Catch also yields "". So "" means either absent or
            ' unreadable.
            ReadValue = CStr(regKey.GetValue(KeyName, ""))
        Catch ex As Exception
            ReadValue = ""
        End Try
    End Function

    Public Sub WriteValue(ByVal KeyName As String, ByVal Value As String)
        Try
            regKey = Registry.LocalMachine.OpenSubKey("Software\BRVer1.0", True)
            regKey.SetValue(KeyName, Value)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes PID and Key as length-prefixed strings, then Counter as one byte. readFromFile must
    ''' read them back in this order. FileMode.Create replaces any older file.
    ''' </summary>
    Private Function writeToFile(ByVal PID As String, ByVal Key As String, ByVal Counter As Byte) As Boolean
        Try
            writeToFile = True
            Dim bWriter As BinaryWriter
            Dim sysPath As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
            Dim fStream As New FileStream(sysPath & "\dvsbrver1.dll", FileMode.Create, FileAccess.Write)
            bWriter = New BinaryWriter(fStream)
            bWriter.Write(PID)
            bWriter.Write(Key)
            bWriter.Write(Counter)
            bWriter.Flush()
            bWriter.Close()
            fStream.Close()
        Catch ex As Exception
            writeToFile = False
        End Try
    End Function

    ''' <summary>
    ''' Returns False on any failure. When it fails partway, the r fields may keep values from an
    ''' earlier read.
    ''' </summary>
    Private Function readFromFile() As Boolean
        Try
            readFromFile = True
            Dim bReader As BinaryReader
            Dim sysPath As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
            Dim fStream As New FileStream(sysPath & "\dvsbrver1.dll", FileMode.Open, FileAccess.Read)
            bReader = New BinaryReader(fStream)
            bReader.BaseStream.Seek(0, SeekOrigin.Begin)
            rPID = bReader.ReadString()
            rKey = bReader.ReadString()
            rCounter = bReader.ReadByte()
            bReader.Close()
            fStream.Close()
        Catch ex As Exception
            readFromFile = False
        End Try
    End Function

    Private Function deleteFile()
        Try
            Dim sysPath As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
            Kill(sysPath & "\dvsbrver1.dll")
        Catch ex As Exception
        End Try
    End Function

    Public Function initializeRegisteration() As Boolean
        Try
            initializeRegisteration = True
            ' VB's And does not short-circuit, so readFromFile runs even when the registry PID
            ' exists. A fresh record is made only when the registry PID is empty and the file
            ' cannot be read.
            If ReadValue("PID") = "" And Not readFromFile() Then
                deleteFile()
                DeleteKey("BRVer1.0")
                rPID = KeyLock.GenerateId()
                rKey = "ZZZZZ-ZZZZZ-ZZZZZ-ZZZZZ-ZZZZZ"
                rCounter = 0
                CreateKey("BRVer1.0")
                WriteValue("PID", rPID)
                WriteValue("Key", rKey)
                WriteValue("Counter", CStr(rCounter))
                writeToFile(rPID, rKey, rCounter)
                initializeRegisteration = True
            Else
                readFromFile()
                ' The registry holds the counter as text, so both sides are compared as trimmed
                ' strings.
                If ReadValue("PID") = rPID And ReadValue("Key") = rKey And ReadValue("Counter").Trim() = CStr(rCounter).Trim() Then
                    If KeyLock.MatchCode(rPID, rKey) Then
                        initializeRegisteration = True
                    ElseIf rCounter < TrialPeriod Then
                        rCounter = rCounter + 1
                        writeToFile(rPID, rKey, rCounter)
                        WriteValue("Counter", CStr(rCounter))
                        initializeRegisteration = True
                    Else
                        If MessageBox.Show("Your Trial Period has expired, Do you wish to register?", "Bill Reminder Ver1.0", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                            Dim frmReg As New frmRegisteration
                            frmReg.ShowDialog()
                            ' If the form's action is neither text, the result stays True from the
                            ' start of the function.
                            If frmReg.action = "Registered" Then
                                initializeRegisteration = True
                            ElseIf frmReg.action = "Unregistered" Then
                                initializeRegisteration = False
                            End If
                        Else
                            initializeRegisteration = False
                        End If
                    End If
                Else
                    ' The copies disagree, so the counter is forced to TrialPeriod and the trial
                    ' ends at once. The file's PID and key are kept when the file is readable;
                    ' otherwise a new PID is generated. Both copies are then rewritten to match.
                    initializeRegisteration = False
                    If readFromFile() Then
                        rCounter = TrialPeriod
                    Else
                        rPID = KeyLock.GenerateId()
                        rKey = "ZZZZZ-ZZZZZ-ZZZZZ-ZZZZZ-ZZZZZ"
                        rCounter = TrialPeriod
                    End If
                    deleteFile()
                    DeleteKey("BRVer1.0")
                    rCounter = TrialPeriod
                    CreateKey("BRVer1.0")
                    WriteValue("PID", rPID)
                    WriteValue("Key", rKey)
                    WriteValue("Counter", CStr(rCounter))
                    writeToFile(rPID, rKey, rCounter)
                    ' isRegistered rereads the file just written, so a key that MatchCode already
                    ' accepts still lets the program run.
                    If Not isRegistered() Then
                        If MessageBox.Show("Your Trial Period has expired, Do you wish to register?", "Bill Reminder Ver1.0", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                            Dim frmReg As New frmRegisteration
                            frmReg.ShowDialog()
                            If frmReg.action = "Registered" Then
                                initializeRegisteration = True
                            ElseIf frmReg.action = "Unregistered" Then
                                initializeRegisteration = False
                            End If
                        Else
                            initializeRegisteration = False
                        End If
                    Else
                        initializeRegisteration = True
                    End If
                End If
            End If
        Catch ex As Exception
            initializeRegisteration = False
        End Try
    End Function

    Public Function Register(ByVal Key As String) As Boolean
        ' No Try here: a non-numeric registry counter makes CByte throw to the caller. When the
        ' copies disagree, nothing is assigned and the function returns False.
        If ReadValue("PID") = "" Then
            Register = False
        Else
            readFromFile()
            If ReadValue("PID") = rPID And ReadValue("Key") = rKey And CByte(ReadValue("Counter").Trim()) = rCounter Then
                If KeyLock.MatchCode(rPID, Key) Then
                    Register = True
                    ' Only the key changes. PID and counter are kept, and both copies are updated
                    ' so they still agree.
                    rKey = Key
                    WriteValue("Key", rKey)
                    writeToFile(rPID, rKey, rCounter)
                Else
                    Register = False
                End If
            End If
        End If
    End Function

    Public Function getProductID() As String
        If ReadValue("PID") = "" Then
            initializeRegisteration()
            ' Calls itself after initializeRegisteration, expecting the record to exist and match
            ' by then.
            Return getProductID()
        Else
            readFromFile()
            If ReadValue("PID") = rPID And ReadValue("Key") = rKey And CByte(ReadValue("Counter").Trim()) = rCounter Then
                Return rPID
            Else
                initializeRegisteration()
                Return getProductID()
            End If
        End If
    End Function

    Public Function getUnLockKey() As String
        If ReadValue("PID") = "" Then
            initializeRegisteration()
            Return getUnLockKey()
        Else
            readFromFile()
            If ReadValue("PID") = rPID And ReadValue("Key") = rKey And CByte(ReadValue("Counter").Trim()) = rCounter Then
                Return rKey
            Else
                initializeRegisteration()
                Return getUnLockKey()
            End If
        End If
    End Function

    ''' <summary>
    ''' Checks only the file copy. The registry is not consulted.
    ''' </summary>
    Public Function isRegistered() As Boolean
        readFromFile()
        If KeyLock.MatchCode(rPID, rKey) Then
            Return True
        Else
            Return False
        End If
    End Function
End Module

''' <summary>
''' Keeps one ListView change. restoreList undoes it, and a second call redoes it, because each
''' branch flips cAction to its opposite (DELETE and ADD, EDIT and REPLACE). setTabControl must be
''' set before backupList, which reads its SelectedIndex.
''' </summary>
Public Class Roll_Back_ListItems
    Private cListItem As ListViewItem
    Private ReplacedListViewItem As ListViewItem
    Private cListView As ListView
    Private cIndex As Integer
    Private cUndo As Boolean
    Private cTabControl As TabControl
    Private cTabIndex As Byte
    Private cAction As BRaction = BRaction.NoAction
    Public ReadOnly Property undoState() As BRaction
        Get
            Return cAction
        End Get
    End Property
    Public Property setTabControl()
        Get
            Return cTabControl
        End Get
        Set(ByVal Value)
            cTabControl = Value
            cTabIndex = cTabControl.SelectedIndex
        End Set
    End Property
    ''' <summary>
    ''' Builds a new item from the text of every subitem plus the colours. The EDIT restore puts
    ''' this item back in place.
    ''' </summary>
    Public Function setReplacementItem(ByRef lstvItem As ListViewItem)
        ReplacedListViewItem = New ListViewItem(lstvItem.SubItems(0).Text)
        If lstvItem.SubItems.Count < 1 Then
            Exit Function
        Else
            For b As Integer = 1 To lstvItem.SubItems.Count - 1
                ReplacedListViewItem.SubItems.Add(lstvItem.SubItems(b).Text)
            Next
            ReplacedListViewItem.ForeColor = lstvItem.ForeColor
            ReplacedListViewItem.BackColor = lstvItem.BackColor
        End If
    End Function
    ''' <summary>
    ''' Clears the backup so restoreList does nothing. cTabControl and ReplacedListViewItem are
    ''' kept.
    ''' </summary>
    Public Function destroyBackup()
        cUndo = False
        cListView = Nothing
        cListItem = Nothing
        cAction = BRaction.NoAction
        cIndex = -1
        Exit Function
    End Function
    ''' <summary>
    ''' Stores a reference to the item itself, not a copy, along with its index at the time of
    ''' backup.
    ''' </summary>
    Public Function backupList(ByVal blistitem As ListViewItem, ByRef blistview As ListView, ByVal baction As BRaction)
        cUndo = True
        cListView = Nothing
        cListView = blistview
        cListItem = Nothing
        cListItem = blistitem
        cAction = baction
        cIndex = blistitem.Index
        cTabIndex = cTabControl.SelectedIndex
        Exit Function
    End Function
    Public Function restoreList() As Boolean
        ' With no backup, returns False, the default value.
        If (Not cUndo) Then Exit Function
        restoreList = False
        If cAction = BRaction.DELETE Then
            cTabControl.SelectedIndex = cTabIndex
            ' Reinserts the deleted item at its old index. The action becomes ADD, so the next
            ' call removes the item again.
            cListView.Items.Insert(cIndex, cListItem).Selected = False
            restoreList = True
            cAction = BRaction.ADD
        ElseIf cAction = BRaction.ADD Then
            cTabControl.SelectedIndex = cTabIndex
            cIndex = cListView.Items.IndexOf(cListItem)
            cListView.Items.RemoveAt(cIndex)
            restoreList = True
            cAction = BRaction.DELETE
        ElseIf cAction = BRaction.EDIT Then
            cTabControl.SelectedIndex = cTabIndex
            cIndex = cListView.Items.IndexOf(cListItem)
            cListView.Items.RemoveAt(cIndex)
            ' Removes cListItem and puts ReplacedListViewItem at the same position.
            cIndex = cListView.Items.Insert(cIndex, ReplacedListViewItem).Index
            restoreList = True
            cAction = BRaction.REPLACE
        ElseIf cAction = BRaction.REPLACE Then
            cTabControl.SelectedIndex = cTabIndex
            cIndex = cListView.Items.IndexOf(ReplacedListViewItem)
            cListView.Items.RemoveAt(cIndex)
            cListView.Items.Insert(cIndex, cListItem)
            restoreList = True
            cAction = BRaction.EDIT
        End If
    End Function


End Class
