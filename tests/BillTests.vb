''' <summary>
''' Drives the add dialog from the main window for a payable bill, then checks the list cell, the
''' total label and the saved file. The dialog answer is set up before toolbar button 0 is pressed,
''' because that press opens the dialog.
''' </summary>
Public Class BillTests
    Inherits FreshAppTest

    <Fact>
    Public Sub AddPayableBillKeepsBlankFieldsOpenThenAddsRowTotalAndFile()
        Dim main = StartMain()
        Ui.Answer(Of frmAdd)(Sub(f)
                                 f.txtbox_ToOrFrom.Text = "Gas Co"
                                 ' With only the payee filled in, Done must leave the dialog open.
                                 Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
                                 Assert.True(f.Visible)
                                 f.txtbox_Particular.Text = "Gas"
                                 f.txtbox_Amount.Text = "1234"
                                 f.txtbox_Amount_decimals.Text = "50"
                                 Ui.Raise(f.btnDone, "OnClick", EventArgs.Empty)
                             End Sub)
        Ui.Press(main.tbar_Commands, 0)

        ' The amount 1234 with decimals 50 is shown as $ 1,234.50.
        Assert.Equal("$ 1,234.50", main.lstv_BP.Items(0).SubItems(2).Text)
        Assert.Equal("$ 1,234.50", main.lbl_BP_TBP.Text)
        Dim saved As New ListView()
        BillsPayable.populateListFromFile(saved)
        Assert.Equal("Gas Co", saved.Items(0).Text)
    End Sub
End Class
