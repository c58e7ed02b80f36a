' Stands in for the Crystal Reports viewer control, which cannot be had here.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' Shows one page of its ReportSource at a time, with paging, zoom, find, print and export.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        Private source As Object
        Private zoomValue As Integer = 1
        Friend CurrentPage As Integer = 1
        ''' <summary>The line last found: its page (from 1) and its index in that page's lines.</summary>
        Friend MatchPage, MatchLine As Integer

        ''' <summary>
        ''' These flags are only stored: this stub draws no toolbar or group tree, so setting them
        ''' changes nothing on screen, unlike Crystal's viewer, where they show or hide those parts.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property DisplayToolbar As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowGotoPageButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowPageNavigateButtons As Boolean
        Public Property ShowPrintButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ShowZoomButton As Boolean

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
        End Sub

        ''' <summary>Setting it renders again, from the first page.</summary>
        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                MatchPage = 0
                ShowNthPage(1)
            End Set
        End Property

        Friend ReadOnly Property Report As ReportClass
            Get
                ' Only a ReportClass is shown here. A report file path, which Crystal's viewer
                ' accepts as ReportSource, gives Nothing, so PageCount is 0 and nothing is
                ' painted.
                Return TryCast(source, ReportClass)
            End Get
        End Property

        Friend Function PageCount() As Integer
            If Report Is Nothing Then Return 0
            Return Report.Pages().Count
        End Function

        Public Sub ShowFirstPage()
            ShowNthPage(1)
        End Sub

        Public Sub ShowPreviousPage()
            ShowNthPage(CurrentPage - 1)
        End Sub

        Public Sub ShowNextPage()
            ShowNthPage(CurrentPage + 1)
        End Sub

        Public Sub ShowLastPage()
            ShowNthPage(PageCount())
        End Sub

        Public Sub ShowNthPage(ByVal n As Integer)
            CurrentPage = Math.Max(1, Math.Min(n, PageCount()))
            AutoScrollPosition = Point.Empty
            UpdateView()
        End Sub

        ''' <summary>1 fits the page width, 2 the whole page; other values are percentages.</summary>
        Public Sub Zoom(ByVal n As Integer)
            zoomValue = n
            UpdateView()
        End Sub

        Friend Function ZoomScale() As Single
            If zoomValue = 1 Then Return Math.Max(ClientSize.Width - 40, 40) / ReportClass.PageWidth
            If zoomValue = 2 Then Return Math.Max(Math.Min((ClientSize.Width - 40) / ReportClass.PageWidth, (ClientSize.Height - 40) / ReportClass.PageHeight), 0.05)
            Return zoomValue / 100
        End Function

        Private Sub UpdateView()
            Dim s As Single = ZoomScale()
            AutoScrollMinSize = New Size(CInt(ReportClass.PageWidth * s) + 20, CInt(ReportClass.PageHeight * s) + 20)
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateView()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Report Is Nothing Then Return
            Dim s As Single = ZoomScale()
            e.Graphics.TranslateTransform(AutoScrollPosition.X + 10, AutoScrollPosition.Y + 10)
            e.Graphics.ScaleTransform(s, s)
            Report.DrawPage(e.Graphics, CurrentPage, If(MatchPage = CurrentPage, MatchLine, -1))
        End Sub

        ''' <summary>Finds the next line after the last match that holds text, wrapping round.</summary>
        Public Function SearchForText(ByVal text As String) As Boolean
            If Report Is Nothing Then Return False
            Dim pages As List(Of List(Of String())) = Report.Pages()
            Dim lines As New List(Of Integer())
            Dim start As Integer = -1
            For p As Integer = 1 To pages.Count
                For l As Integer = 0 To pages(p - 1).Count - 1
                    If p = MatchPage And l = MatchLine Then start = lines.Count
                    lines.Add(New Integer() {p, l})
                Next
            Next
            For k As Integer = 1 To lines.Count
                Dim at As Integer() = lines((start + k) Mod lines.Count)
                If String.Join(" ", pages(at(0) - 1)(at(1))).IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    MatchPage = at(0)
                    MatchLine = at(1)
                    ShowNthPage(MatchPage)
                    Return True
                End If
            Next
            Return False
        End Function

        Public Sub PrintReport()
            If Report Is Nothing Then Return
            Dim doc As New PrintDocument
            Dim pageNo As Integer = 1
            AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                          ' Drawn through a bitmap: Mono places text on a printer's page apart from shapes.
                                          Using bmp As New Bitmap(ReportClass.PageWidth * 2, ReportClass.PageHeight * 2), g As Graphics = Graphics.FromImage(bmp)
                                              g.ScaleTransform(2, 2)
                                              Report.DrawPage(g, pageNo, -1)
                                              Dim s As Single = Math.Min(e.MarginBounds.Width / ReportClass.PageWidth, e.MarginBounds.Height / ReportClass.PageHeight)
                                              e.Graphics.DrawImage(bmp, e.MarginBounds.X, e.MarginBounds.Y, ReportClass.PageWidth * s, ReportClass.PageHeight * s)
                                          End Using
                                          pageNo += 1
                                          e.HasMorePages = pageNo <= PageCount()
                                      End Sub
            Using dlg As New PrintDialog
                dlg.Document = doc
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                Try
                    doc.Print()
                Catch ex As InvalidPrinterException
                    MessageBox.Show(ex.Message, "Print", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End Using
        End Sub

        ''' <summary>Writes every page's lines, cells split by tabs, to a text file.</summary>
        Public Sub ExportReport()
            ' This stub can export only tab-separated text through a save dialog, while Crystal's
            ' viewer offers its own export formats, such as PDF.
            If Report Is Nothing Then Return
            Using dlg As New SaveFileDialog
                dlg.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                Dim text As New List(Of String)
                For Each page As List(Of String()) In Report.Pages()
                    For Each line As String() In page
                        text.Add(String.Join(ChrW(9), line))
                    Next
                    text.Add("")
                Next
                System.IO.File.WriteAllLines(dlg.FileName, text)
            End Using
        End Sub
    End Class

End Namespace
