' Stands in for the Crystal Reports engine, which cannot be had here.
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class SectionFormat
        Public BackgroundColor As Color = Color.White
    End Class

    Public Class Section
        Public SectionFormat As New SectionFormat
    End Class

    ''' <summary>
    ''' A report: a title (parameter 0), a header row, a line for each ReportData row and, on the
    ''' last page, Section4 with the totals of the summed columns.
    ''' </summary>
    Public Class ReportClass
        Friend Const PageWidth As Integer = 850
        Friend Const PageHeight As Integer = 1100
        Friend Const RowsPerPage As Integer = 40
        Private Const Margin As Integer = 50
        Private Const RowHeight As Integer = 22

        ''' <summary>The report footer, with the totals.</summary>
        Public Section4 As New Section
        Private ReadOnly columns, captions, sums As String()
        Private ReadOnly params As New Dictionary(Of Integer, Object)
        Private data As DataTable

        ''' <summary>Columns as the XML names them, their captions, and the columns to total.</summary>
        Protected Sub New(ByVal columns As String(), ByVal captions As String(), ByVal ParamArray sums As String())
            Me.columns = columns
            Me.captions = captions
            Me.sums = sums
        End Sub

        Public ReadOnly Property IsLoaded As Boolean
            Get
                ' Always True in this stub, whereas Crystal's ReportDocument gives True only once
                ' a report has been loaded.
                Return True
            End Get
        End Property

        Public Sub SetDataSource(ByVal ds As DataSet)
            ' Only the table named ReportData is read, and any other tables in the set are
            ' ignored; Crystal instead binds the set's tables to the report's own tables by name.
            data = ds.Tables("ReportData")
        End Sub

        Public Sub SetParameterValue(ByVal index As Integer, ByVal value As Object)
            params(index) = value
        End Sub

        ''' <summary>Parameters 1 to 3, when given, colour the header band.</summary>
        Friend Function HeaderColor() As Color
            If Not params.ContainsKey(3) Then Return Color.Gainsboro
            Return Color.FromArgb(CInt(params(1)), CInt(params(2)), CInt(params(3)))
        End Function

        ''' <summary>
        ''' Each page's lines as cells: the title, the header, its rows and, on the last page, the
        ''' totals. Drawing, find and export all read this.
        ''' </summary>
        Friend Function Pages() As List(Of List(Of String()))
            Dim rows As New List(Of String())
            If data IsNot Nothing Then
                For Each row As DataRow In data.Rows
                    rows.Add(Array.ConvertAll(columns, Function(c) row(c).ToString()))
                Next
            End If
            Dim title As String = ""
            If params.ContainsKey(0) Then title = CStr(params(0))
            Dim result As New List(Of List(Of String()))
            Dim i As Integer = 0
            Do
                Dim page As New List(Of String())
                page.Add(New String() {title})
                page.Add(captions)
                page.AddRange(rows.GetRange(i, Math.Min(RowsPerPage, rows.Count - i)))
                result.Add(page)
                i += RowsPerPage
            Loop While i < rows.Count
            Dim totals(columns.Length - 1) As String
            For c As Integer = 0 To columns.Length - 1
                totals(c) = ""
                If Array.IndexOf(sums, columns(c)) >= 0 Then
                    Dim sum As Double = 0
                    For Each r As String() In rows
                        If r(c) <> "" And r(c) <> "-" Then sum += CDbl(r(c))
                    Next
                    totals(c) = sum.ToString("N2")
                End If
            Next
            totals(0) = "Total"
            result(result.Count - 1).Add(totals)
            Return result
        End Function

        ''' <summary>Draws page pageNo (from 1) at 100%, marking line marked (-1 for none).</summary>
        Friend Sub DrawPage(ByVal g As Graphics, ByVal pageNo As Integer, ByVal marked As Integer)
            Dim all As List(Of List(Of String())) = Pages()
            Dim page As List(Of String()) = all(pageNo - 1)
            Dim width As Integer = PageWidth - 2 * Margin
            Dim colWidth As Single = width / columns.Length
            g.FillRectangle(Brushes.White, 0, 0, PageWidth, PageHeight)
            Using titleFont As New Font("Arial", 18, FontStyle.Bold), font As New Font("Arial", 10), bold As New Font("Arial", 10, FontStyle.Bold)
                g.DrawString(page(0)(0), titleFont, Brushes.Black, Margin, Margin)
                For l As Integer = 1 To page.Count - 1
                    Dim y As Integer = Margin + (l + 1) * RowHeight
                    Dim isFooter As Boolean = pageNo = all.Count And l = page.Count - 1
                    Dim band As Color = Color.Empty
                    If l = 1 Then band = HeaderColor()
                    If isFooter Then band = Section4.SectionFormat.BackgroundColor
                    If l = marked Then band = Color.Yellow
                    If Not band.IsEmpty Then
                        Using b As New SolidBrush(band)
                            g.FillRectangle(b, Margin, y, width, RowHeight)
                        End Using
                    End If
                    For c As Integer = 0 To page(l).Length - 1
                        g.DrawString(page(l)(c), If(l = 1 Or isFooter, bold, font), Brushes.Black, New RectangleF(Margin + c * colWidth, y + 4, colWidth, RowHeight - 4))
                    Next
                Next
                If marked = 0 Then g.DrawRectangle(Pens.Orange, Margin, Margin, width, 2 * RowHeight)
                g.DrawString("Page " & pageNo & " of " & all.Count, font, Brushes.Gray, Margin, PageHeight - Margin)
            End Using
        End Sub
    End Class

End Namespace
