' Writes the rows of a ListView to an XML file in the application's startup folder, one ReportData
' element per row with fixed child names. writeBPBR reads four columns and writeHistory reads
' five. Each overwrites its file and returns the full path, or closes the writer and returns "" on
' any error. removeXML deletes such a file by name from the same folder. Both exports share the
' module-level writer.
Imports System.Xml
Imports System.io
Module xmlData
    Private mywriter As XmlTextWriter
    Private myreader As New XmlDocument
    Public Function writeBPBR(ByRef Lstv As System.Windows.Forms.ListView) As String
        Try
            ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8.
            mywriter = New XmlTextWriter(Application.StartupPath & "\BPBRData.xml", Nothing) 'overwrites
            ' The path is set before writing. On error the Catch replaces it with "".
            writeBPBR = Application.StartupPath & "\BPBRData.xml"
            ' A Short index limits the export to 32767 rows. A larger list overflows, and the
            ' function returns "".
            Dim index As Short
            With mywriter
                .Indentation = 4
                .IndentChar = " "
                .Formatting = Formatting.Indented

                .WriteStartDocument()
                .WriteComment("This Is A List of Things To Do") 'Writes comment
                .WriteStartElement("XMLDataList") 'Writes parent nodo
                For index = 0 To Lstv.Items.Count - 1
                    .WriteStartElement("ReportData") 'Writes firs child
                    ' Takes subitems 0 to 3 in order. A row with fewer than four subitems throws,
                    ' and the export returns "".
                    .WriteElementString("ToFrom", Lstv.Items.Item(index).SubItems(0).Text)
                    .WriteElementString("Particular", Lstv.Items.Item(index).SubItems(1).Text)

                    ' Drops the first two characters of the shown amount. An amount shorter than
                    ' two characters throws, and the function then closes the file and returns "".
                    .WriteElementString("Amount", Lstv.Items.Item(index).SubItems(2).Text.Substring(2))
                    .WriteElementString("DueDate", Lstv.Items.Item(index).SubItems(3).Text)

                    .WriteEndElement() 'Close child
                Next
                .WriteEndElement() 'Close Parent Node
                .WriteEndDocument()
            End With
            mywriter.Flush()
            mywriter.Close()
        Catch ex As Exception
            If Not mywriter Is Nothing Then mywriter.Close()
            writeBPBR = ""
        End Try
    End Function
    Public Function writeHistory(ByRef Lstv As System.Windows.Forms.ListView) As String
        Try
            mywriter = New XmlTextWriter(Application.StartupPath & "\HistoryData.xml", Nothing) 'overwrites
            writeHistory = Application.StartupPath & "\HistoryData.xml"
            Dim index As Short
            With mywriter
                .Indentation = 4
                .IndentChar = " "
                .Formatting = Formatting.Indented

                .WriteStartDocument()
                .WriteComment("This Is A List of Things To Do") 'Writes comment
                .WriteStartElement("XMLDataList") 'Writes parent nodo
                For index = 0 To Lstv.Items.Count - 1
                    .WriteStartElement("ReportData") 'Writes firs child
                    .WriteElementString("DueDate", Lstv.Items.Item(index).SubItems(0).Text)
                    .WriteElementString("ClearenceDate", Lstv.Items.Item(index).SubItems(1).Text)
                    .WriteElementString("Particular", Lstv.Items.Item(index).SubItems(2).Text)
                    ' An empty payment or recovery is written as "-", so Substring(2) only runs on
                    ' non-empty text. A one-character text still throws.
                    If Lstv.Items.Item(index).SubItems(3).Text = "" Then
                        .WriteElementString("Payment", "-")
                    Else
                        .WriteElementString("Payment", Lstv.Items.Item(index).SubItems(3).Text.Substring(2))
                    End If
                    If Lstv.Items.Item(index).SubItems(4).Text = "" Then
                        .WriteElementString("Recovery", "-")
                    Else
                        .WriteElementString("Recovery", Lstv.Items.Item(index).SubItems(4).Text.Substring(2))
                    End If

                    .WriteEndElement() 'Close child
                Next
                .WriteEndElement() 'Close Parent Node
                .WriteEndDocument()
            End With
            mywriter.Flush()
            mywriter.Close()
        Catch ex As Exception
            If Not mywriter Is Nothing Then mywriter.Close()
            writeHistory = ""
        End Try
    End Function
    ''' <summary>
    ''' fileName is relative to the startup folder, e.g. "HistoryData.xml". The error for a missing
    ''' file is swallowed.
    ''' </summary>
    Public Function removeXML(ByVal fileName As String)
        Try
            Kill(Application.StartupPath & "\" & fileName)
        Catch ex As Exception

        End Try
    End Function
End Module
