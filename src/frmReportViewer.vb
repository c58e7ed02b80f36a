''' <summary>
''' Shows one of three bill reports in a viewer and lets the user page, zoom, search, print, export
''' and restyle it. The caller sets reportsource and reportType before the form loads. Load then
''' reads the XML into a DataSet, binds it to the matching report object, and sets the title
''' parameter and the Section4 background. The report object, title, colour, last search text and
''' effectGT flag stay in fields, so Refresh, Customize and the search handlers can reapply or reuse
''' them later. The toolbar is enabled only once the report reports itself loaded.
''' </summary>
Public Class frmReportViewer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Passed to DataSet.ReadXml in Load, so it must name readable XML before the form is shown.
    ''' </summary>
    Public reportsource As String
    Public reportType As ReportTypes
    ''' <summary>
    ''' Empty means no search has been made yet; the Find button and Find Next do nothing while it
    ''' is empty.
    ''' </summary>
    Dim lastSearchString As String = ""
    ''' <summary>
    ''' Sent as parameter 0 on Load, on Refresh and after a confirmed Customize.
    ''' </summary>
    Dim sReportTitle As String = ""
    ''' <summary>
    ''' Typed Object, so every member used on it is bound at run time; each report class built in
    ''' Load must offer SetDataSource, Section4, SetParameterValue and IsLoaded.
    ''' </summary>
    Dim rptObj As Object
    ''' <summary>
    ''' Background for Section4; History reports also receive its R, G and B as parameters 1 to 3.
    ''' </summary>
    Dim sColor As Color
    ''' <summary>
    ''' 1 paints Section4 with sColor and 0 with the fixed 235 grey; it starts at 1 and only the
    ''' Customize checkbox changes it.
    ''' </summary>
    Dim effectGT As Byte = 1

    Private Sub frmReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each branch builds a new report object, binds the data and starts with the same 235
        ' grey; only the title and History's extra parameters differ.
        If (reportType = ReportTypes.Payable) Then
            rptObj = New BPReports
            Dim mds As New DataSet
            mds.ReadXml(Me.reportsource)
            rptObj.SetDataSource(mds)
            sReportTitle = "Bills Payable Report"
            sColor = Color.FromArgb(235, 235, 235)
            rptObj.Section4.SectionFormat.BackgroundColor = sColor
            rptObj.SetParameterValue(0, sReportTitle)
            Me.CRprtViewer.ReportSource = rptObj
            Me.CRprtViewer.Zoom(1)
        ElseIf (reportType = ReportTypes.Receivable) Then
            rptObj = New BRReports
            Dim mds As New DataSet
            mds.ReadXml(Me.reportsource)
            rptObj.SetDataSource(mds)
            sReportTitle = "Bills Receivable Report"
            sColor = Color.FromArgb(235, 235, 235)
            rptObj.Section4.SectionFormat.BackgroundColor = sColor
            rptObj.SetParameterValue(0, sReportTitle)
            Me.CRprtViewer.ReportSource = rptObj
            Me.CRprtViewer.Zoom(1)
        ElseIf (reportType = ReportTypes.History) Then
            rptObj = New BRHReports
            Dim mds As New DataSet
            mds.ReadXml(Me.reportsource)
            rptObj.SetDataSource(mds)
            sReportTitle = "Bill Reminder - History Report"
            sColor = Color.FromArgb(235, 235, 235)
            rptObj.Section4.SectionFormat.BackgroundColor = sColor
            rptObj.SetParameterValue(0, sReportTitle)
            ' With the default colour, History receives 235, 235 and 235 here.
            rptObj.SetParameterValue(1, sColor.R)
            rptObj.SetParameterValue(2, sColor.G)
            rptObj.SetParameterValue(3, sColor.B)
            Me.CRprtViewer.ReportSource = rptObj
            Me.CRprtViewer.Zoom(1)
        ElseIf (reportType = ReportTypes.HistoryGraph) Then

        End If
        ' The toolbar is enabled only after this loop sees IsLoaded become True.
        While rptObj.IsLoaded = False

        End While
        Me.tbarControls.Enabled = True

    End Sub

    Private Sub tbarControls_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbarControls.ButtonClick
        ' Buttons are told apart by ImageIndex, so reordering the toolbar images changes which
        ' action each button runs.
        If (e.Button.ImageIndex = 0) Then    'First Page Button 
            Me.CRprtViewer.ShowFirstPage()
        ElseIf (e.Button.ImageIndex = 1) Then    'Previous Page Button
            Me.CRprtViewer.ShowPreviousPage()
        ElseIf (e.Button.ImageIndex = 2) Then    'Next Page Button
            Me.CRprtViewer.ShowNextPage()
        ElseIf (e.Button.ImageIndex = 3) Then    'Last Page Button
            Me.CRprtViewer.ShowLastPage()
        ElseIf (e.Button.ImageIndex = 4) Then    'Go To Page Button
            Dim frmgotopg As New frmGoTo
            frmgotopg.ShowDialog(Me)
            ' An empty box, 0 or text that is no number, such as "$", leaves the current page showing.
            If IsNumeric(frmgotopg.txtboxPgNo.Text) Then
                If CInt(frmgotopg.txtboxPgNo.Text) <> 0 Then
                    ' CInt rounds, so "2.6" shows page 3, and a negative number is still passed to
                    ' ShowNthPage.
                    Me.CRprtViewer.ShowNthPage(CInt(frmgotopg.txtboxPgNo.Text))
                End If
            End If
            frmgotopg.Dispose()
        ElseIf (e.Button.ImageIndex = 5) Then 'Close Button
            ' Disposing the form closes it together with its viewer.
            Me.Dispose()
        ElseIf (e.Button.ImageIndex = 6) Then 'Print Button
            Me.CRprtViewer.PrintReport()
        ElseIf (e.Button.ImageIndex = 7) Then 'Refresh Button
            ' Refresh reapplies the stored title, colour and RGB parameters and reassigns the
            ' source so the viewer draws them; the background is grey only for a History report
            ' with effectGT at 0.
            If (reportType = ReportTypes.History) Then
                rptObj.SetParameterValue(1, sColor.R)
                rptObj.SetParameterValue(2, sColor.G)
                rptObj.SetParameterValue(3, sColor.B)
            End If
            If (effectGT = 0 And reportType = ReportTypes.History) Then
                rptObj.Section4.SectionFormat.BackgroundColor = Color.FromArgb(235, 235, 235)
            Else
                rptObj.Section4.SectionFormat.BackgroundColor = sColor
            End If
            rptObj.SetParameterValue(0, sReportTitle)
            Me.CRprtViewer.ReportSource = rptObj
            Me.CRprtViewer.Zoom(1)
        ElseIf (e.Button.ImageIndex = 8) Then 'Export Button
            Me.CRprtViewer.ExportReport()
        ElseIf (e.Button.ImageIndex = 9) Then 'Zoom Button
            Me.CRprtViewer.Zoom(1)
        ElseIf (e.Button.ImageIndex = 10) Then 'Find Button
            If (lastSearchString <> "") Then
                Me.CRprtViewer.SearchForText(lastSearchString)
            End If
        ElseIf (e.Button.ImageIndex = 11) Then 'Customize Report Button
            ' The dialog opens with the current title, colour and checkbox state; nothing changes
            ' unless it returns response 1.
            Dim frmCustomReport As New frmCustomizeReport
            frmCustomReport.txtTitle.Text = sReportTitle
            frmCustomReport.lblColorSample.BackColor = sColor
            If (Me.reportType = ReportTypes.History) Then
                ' The colour checkbox is made visible here only for History reports; its checked
                ' state is set from effectGT for every type.
                frmCustomReport.chkGTColor.Visible = True
            End If
            If (effectGT = 0) Then
                frmCustomReport.chkGTColor.Checked = False
            Else
                frmCustomReport.chkGTColor.Checked = True
            End If
            frmCustomReport.ShowDialog(Me)
            If (frmCustomReport.response = 1) Then
                sReportTitle = frmCustomReport.txtTitle.Text
                sColor = frmCustomReport.lblColorSample.BackColor
                If (reportType = ReportTypes.History) Then
                    rptObj.SetParameterValue(1, sColor.R)
                    rptObj.SetParameterValue(2, sColor.G)
                    rptObj.SetParameterValue(3, sColor.B)
                End If
                ' Checked sets effectGT to 1 and paints the chosen colour; unchecked paints the
                ' grey and sets 0, which Refresh keeps for History reports.
                If (frmCustomReport.chkGTColor.Checked = True) Then
                    effectGT = 1
                    rptObj.Section4.SectionFormat.BackgroundColor = sColor
                Else
                    rptObj.Section4.SectionFormat.BackgroundColor = Color.FromArgb(235, 235, 235)
                    effectGT = 0
                End If
                rptObj.SetParameterValue(0, sReportTitle)
                Me.CRprtViewer.ReportSource = rptObj
                Me.CRprtViewer.Zoom(1)
            End If
            frmCustomReport.Dispose()
        End If

    End Sub

    Private Sub miPageWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPageWidth.Click
        ' Same Zoom(1) used after Load, Refresh, Customize and the Zoom button, so those all
        ' return to this view.
        Me.CRprtViewer.Zoom(1)
    End Sub

    Private Sub miWholePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miWholePage.Click
        Me.CRprtViewer.Zoom(2)
    End Sub

    Private Sub miZoom400_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miZoom400.Click
        Me.CRprtViewer.Zoom(400)
    End Sub

    Private Sub miZoom300_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miZoom300.Click
        Me.CRprtViewer.Zoom(300)
    End Sub

    Private Sub miZoom200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miZoom200.Click
        Me.CRprtViewer.Zoom(200)
    End Sub

    Private Sub miZoom150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miZoom150.Click
        Me.CRprtViewer.Zoom(150)
    End Sub

    Private Sub miZoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miZoom100.Click
        Me.CRprtViewer.Zoom(100)
    End Sub

    Private Sub miZoom75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miZoom75.Click
        Me.CRprtViewer.Zoom(75)
    End Sub

    Private Sub miZoom50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miZoom50.Click
        Me.CRprtViewer.Zoom(50)
    End Sub

    Private Sub miZoom25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miZoom25.Click
        Me.CRprtViewer.Zoom(25)
    End Sub

    Private Sub miFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFindNext.Click
        ' Repeats the stored text; it uses no dialog, so it works only after Find New has stored
        ' non-empty text.
        If (lastSearchString <> "") Then
            Me.CRprtViewer.SearchForText(lastSearchString)
        End If
    End Sub

    Private Sub miFindNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFindNew.Click
        ' The box opens with the previous search text, so the user can reuse or edit it.
        Dim frmSearchRpt As New frmSearchReport
        frmSearchRpt.txtboxFindText.Text = Me.lastSearchString
        frmSearchRpt.ShowDialog(Me)
        If (frmSearchRpt.txtboxFindText.Text <> "") Then
            Me.CRprtViewer.SearchForText(frmSearchRpt.txtboxFindText.Text)
        End If
        ' Stored even when empty, so clearing the box turns Find and Find Next into no-ops until
        ' text is entered again.
        lastSearchString = frmSearchRpt.txtboxFindText.Text
        frmSearchRpt.Dispose()
    End Sub

End Class
