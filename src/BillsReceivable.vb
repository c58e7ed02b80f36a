' Saves the receivable bills list view to BRData.ezz in the application's startup folder and reads
' it back, using the same record layout as the payable file. A record is eight length-prefixed
' strings taken from subitems 0 through 7, with nothing marking where rows begin, so writer and
' reader must keep the same field order and count. Both methods report any exception as False;
' checkBillsToRemind in BillsCommon calls writeToFileFromList after a receivable reminder.
Imports System.Windows.Forms
Imports System.IO

Module BillsReceivable

#Region "Write to File"

    '<SUMMARY>
    'This method is use to write information to file from listview control
    'Syntax : writeToFileFromList(ByVal lstv as listview) as boolean
    'param  1 : Listview control.
    'returns  : Boolean
    '</SUMMARY>
    Public Function writeToFileFromList(ByRef lstv As ListView) As Boolean
        Dim filestr As FileStream = Nothing
        Try
            writeToFileFromList = True
            Dim writer As BinaryWriter
            ' FileMode.Create truncates the old file, so the list saved here fully replaces
            ' whatever was stored before.
            filestr = New FileStream(Application.StartupPath & "\BRData.ezz", FileMode.Create, FileAccess.ReadWrite)
            writer = New BinaryWriter(filestr)

            Dim i As Integer
            Dim loopend As Integer = lstv.Items.Count - 1


            ' A row with fewer than eight subitems throws, which makes the method return False
            ' after writing only the earlier rows.
            For i = 0 To loopend
                writer.Write(lstv.Items(i).SubItems(0).Text)
                writer.Write(lstv.Items(i).SubItems(1).Text)
                writer.Write(lstv.Items(i).SubItems(2).Text)
                writer.Write(lstv.Items(i).SubItems(3).Text)
                writer.Write(lstv.Items(i).SubItems(4).Text)
                writer.Write(lstv.Items(i).SubItems(5).Text)
                writer.Write(lstv.Items(i).SubItems(6).Text)
                writer.Write(lstv.Items(i).SubItems(7).Text)
            Next
            writer.Flush()
            writer.Close()
            filestr.Close()
        Catch se As Exception
            ' The stream is closed before returning False so the file is not left open.
            If Not filestr Is Nothing Then filestr.Close()
            Return False
        End Try

    End Function
#End Region

#Region "Read From File"
    '<SUMMARY>
    'This method is used to populate listview from the file.
    'Syntax : 
    'param 1: Listview control.
    'returns : Boolean
    '</SUMMARY>
    Public Function populateListFromFile(ByRef lstv As ListView) As Boolean
        Dim filestr As FileStream = Nothing
        Try

            ' With the list emptied first, a failed open leaves nothing shown rather than old
            ' rows.
            lstv.Items.Clear()
            populateListFromFile = True
            Dim reader As BinaryReader
            filestr = New FileStream(Application.StartupPath & "\BRData.ezz", FileMode.Open, FileAccess.Read)
            reader = New BinaryReader(filestr)
            reader.BaseStream.Seek(0, 0)

            Dim i As Integer = 0

            ' Reading stops at the end of the stream; a truncated last record throws and keeps
            ' only the complete rows before it.
            While filestr.Position < filestr.Length
                With lstv.Items.Add(reader.ReadString())
                    .SubItems.Add(reader.ReadString())
                    .SubItems.Add(reader.ReadString())
                    .SubItems.Add(reader.ReadString())
                    .SubItems.Add(reader.ReadString())
                    .SubItems.Add(reader.ReadString())
                    ' "Yes" in subitem 6 colours the row Lavender and any other value WhiteSmoke,
                    ' matching addBill.
                    If .SubItems.Add(reader.ReadString()).Text = "Yes" Then
                        .BackColor = Color.Lavender
                    Else
                        .BackColor = Color.WhiteSmoke
                    End If
                    .SubItems.Add(reader.ReadString())
                End With
            End While
            reader.Close()
            filestr.Close()
        Catch se As Exception
            If Not filestr Is Nothing Then filestr.Close()
            Return False
        End Try
    End Function
#End Region


End Module
