''' <summary>
''' Opens the report viewer on XML built from list rows, then checks the lines of the page it shows,
''' its paging, its customize dialog and the main window's report button. Open sets the report type
''' and source before showing the viewer. Shown reads the current page as text lines. Dialogs are
''' answered before the toolbar press that opens them.
''' </summary>
Public Class ReportTests
    Inherits FreshAppTest

    Private Function Open(ByVal type As ReportTypes, ByVal source As String) As frmReportViewer
        Dim viewer As New frmReportViewer
        viewer.reportType = type
        viewer.reportsource = source
        viewer.Show()
        Return viewer
    End Function

    ''' <summary>
    ''' The lines of the page the viewer shows, cells joined by "|".
    ''' </summary>
    Private Function Shown(ByVal viewer As frmReportViewer) As List(Of String)
        ' CurrentPage counts from 1 while Pages() is indexed from 0, hence the minus one.
        Dim page = viewer.CRprtViewer.Report.Pages()(viewer.CRprtViewer.CurrentPage - 1)
        Return page.Select(Function(cells) String.Join("|", cells)).ToList()
    End Function

    <Fact>
    Public Sub PayablesReportShowsTitleRowsAndTotal()
        Dim viewer = Open(ReportTypes.Payable, xmlData.writeBPBR(Rows({"Gas Co", "Gas", "$ 12.50", "Jan-20-2030"},
                                                                      {"Water Co", "Water", "$ 1,030.00", "Jan-22-2030"})))

        ' Title, header, amounts without the "$ " prefix, then a total row: 12.50 + 1,030.00 =
        ' 1,042.50, with the other total cells blank.
        Assert.Equal({"Bills Payable Report", "Payable to|Subject|Amount|Due Date", "Gas Co|Gas|12.50|Jan-20-2030",
                      "Water Co|Water|1,030.00|Jan-22-2030", "Total||1,042.50|"}, Shown(viewer))
    End Sub

    <Fact>
    Public Sub NextAndGoToPageMoveThroughTheReport()
        Dim bills = Enumerable.Range(1, 81).Select(Function(i) {"Payee " & i, "Bill", "$ 1.00", "Jan-20-2030"}).ToArray()
        Dim viewer = Open(ReportTypes.Payable, xmlData.writeBPBR(Rows(bills)))

        ' Button 2 moves to the next page; with 40 bills a page, page 2 starts at Payee 41 after
        ' its title and header lines.
        Press(viewer.tbarControls, 2)
        Assert.Equal("Payee 41|Bill|1.00|Jan-20-2030", Shown(viewer)(2))

        Answer(Of frmGoTo)(Sub(f)
                               f.txtboxPgNo.Text = "3"
                               Ui.Raise(f.btnGo, "OnClick", EventArgs.Empty)
                           End Sub)
        ' Button 4 opens go-to; page 3 holds the 81st bill and the total of 81.00.
        Press(viewer.tbarControls, 4)
        Assert.Equal({"Payee 81|Bill|1.00|Jan-20-2030", "Total||81.00|"}, Shown(viewer).Skip(2))

        Answer(Of frmGoTo)(Sub(f)
                               f.txtboxPgNo.Text = "$"
                               Ui.Raise(f.btnGo, "OnClick", EventArgs.Empty)
                           End Sub)
        ' A non-numeric page number leaves the viewer on page 3.
        Press(viewer.tbarControls, 4)
        Assert.Equal(3, viewer.CRprtViewer.CurrentPage)
    End Sub

    <Fact>
    Public Sub CustomizeChangesTitleAndFooterColour()
        Dim viewer = Open(ReportTypes.Receivable, xmlData.writeBPBR(Rows({"Acme", "Repair", "$ 1,000.00", "Jan-25-2030"})))
        Dim greenShown = Function()
                             ' Renders the viewer and looks for a light green pixel down its
                             ' middle column.
                             Dim bmp As New Bitmap(viewer.CRprtViewer.Width, viewer.CRprtViewer.Height)
                             viewer.CRprtViewer.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
                             Return Enumerable.Range(0, bmp.Height).Any(Function(y) bmp.GetPixel(bmp.Width \ 2, y).ToArgb() = Color.LightGreen.ToArgb())
                         End Function
        Assert.False(greenShown())

        Answer(Of frmCustomizeReport)(Sub(f)
                                          f.txtTitle.Text = "Money owed to me"
                                          f.lblColorSample.BackColor = Color.LightGreen
                                          Ui.Raise(f.btnApply, "OnClick", EventArgs.Empty)
                                      End Sub)
        ' Button 11 opens the customize dialog; after Apply, the title line changes and the chosen
        ' colour appears.
        Press(viewer.tbarControls, 11)

        Assert.Equal("Money owed to me", Shown(viewer)(0))
        Assert.True(greenShown())
    End Sub

    <Fact>
    Public Sub ReportButtonShowsHistoryOrSaysThereIsNoData()
        BillHistory.writeToFileFromList(Rows({"Jan-05-2030", "Jan-04-2030", "Paid to Power Co", "$ 40.00", "", "", "Bill Payable", "7", "Power", "Power Co"}))
        Dim main = StartMain()
        Ui.AnswerMessage(DialogResult.OK)
        ' Tab 0 is selected and no payable rows were written, so the report button shows only the
        ' no-data message, even though history has a row.
        Ui.Press(main.tbar_Commands, 4)
        Assert.Equal("No data for reports. The data sheet is empty.", Ui.Messages.Single())

        Dim shownLines As List(Of String) = Nothing
        ' The viewer answer reads the page before pressing the viewer's button 5.
        Answer(Of frmReportViewer)(Sub(f)
                                       shownLines = Shown(f)
                                       Press(f.tbarControls, 5)
                                   End Sub)
        main.tabControl_Main.SelectedIndex = 3
        Ui.Press(main.tbar_Commands, 4)

        ' The history report shows "-" for the empty received cell, and its totals are 40.00 paid
        ' and 0.00 received.
        Assert.Equal({"Bill Reminder - History Report", "Due Date|Clearance Date|Subject|Payment|Received",
                      "Jan-05-2030|Jan-04-2030|Paid to Power Co|40.00|-", "Total|||40.00|0.00"}, shownLines)
        ' No HistoryData.xml file is left in the data folder afterward.
        Assert.False(File.Exists(DataFile("HistoryData.xml")))
    End Sub
End Class
