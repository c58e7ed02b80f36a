' Lets the user choose a report color, which is kept as the back color of a sample label, and
' records whether they applied or cancelled. The color button and a click on the label both open
' the color dialog, and a separate button restores the default grey. Apply sets response to 1 and
' Cancel sets it to 0. Both hide the form rather than closing it, so response and the label color
' can still be read afterwards.
Partial Public Class frmCustomizeReport
    Inherits System.Windows.Forms.Form

    '*******************************************************************************************
    '* Type          : Form                                                Date : January 2004* 
    '* Description   : Allows user to customize report view
    '*******************************************************************************************
    Public response As System.Byte = 0 'Dialog Reply

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub frmCustomizeReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        'Show Color Dialog
        ColorDialogRpt.Color = lblColorSample.BackColor
        ' The dialog result is ignored, but cancelling it leaves Color at the value seeded from
        ' the label, so the sample is unchanged.
        ColorDialogRpt.ShowDialog()
        lblColorSample.BackColor = ColorDialogRpt.Color
    End Sub

    Private Sub btnDefaultColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaultColor.Click
        ' The default is light grey, RGB 235, 235, 235.
        lblColorSample.BackColor = System.Drawing.Color.FromArgb(235, 235, 235)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        response = 0
        ' Hiding keeps the form and its chosen color alive for reuse.
        Me.Hide()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Apply reports 1, and the chosen color is whatever the sample label now shows.
        response = 1
        Me.Hide()
    End Sub

    Private Sub lblColorSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblColorSample.Click
        'Show Color Dialog
        ColorDialogRpt.Color = lblColorSample.BackColor
        ' Same steps as the color button, so either control opens the same picker.
        ColorDialogRpt.ShowDialog()
        lblColorSample.BackColor = ColorDialogRpt.Color
    End Sub

End Class
