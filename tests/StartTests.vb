''' <summary>
''' Seeds all four data files through the program's own writers, starts the main window and checks
''' that loading filled each list, summed each total and set up the trial counter, product ID, data
''' file and tray icon.
''' </summary>
Public Class StartTests
    Inherits FreshAppTest

    <Fact>
    Public Sub StartLoadsListsAndTotalsBehindTheTrialCheck()
        BillsPayable.writeToFileFromList(Rows({"Gas Co", "Gas", "$ 12.50", "Jan-20-2030", "Bill Payable", "", "No", "7"},
                                              {"Water Co", "Water", "$ 30.00", "Jan-22-2030", "Bill Payable", "", "Yes", "7"}))
        BillsReceivable.writeToFileFromList(Rows({"Acme", "Repair", "$ 1,000.00", "Jan-25-2030", "Bill Receivable", "", "No", "7"}))
        BillSchedule.writeToFileFromList(Rows({"Mar-05-2030", "Landlord", "Rent", "$ 350.00", "Bill Payable", "", "Yes", "7"}))
        BillHistory.writeToFileFromList(Rows({"Jan-05-2030", "Jan-04-2030", "Paid to Power Co", "$ 40.00", "", "", "Bill Payable", "7", "Power", "Power Co"}))

        Dim main = StartMain()

        Assert.Equal(2, main.lstv_BP.Items.Count)
        Assert.Equal("Water Co", main.lstv_BP.Items(1).Text)
        ' Water Co's reminder flag is Yes, and such rows are expected in Lavender.
        Assert.Equal(Color.Lavender, main.lstv_BP.Items(1).BackColor)
        ' $ 12.50 + $ 30.00 = $ 42.50.
        Assert.Equal("$ 42.50", main.lbl_BP_TBP.Text)
        Assert.Equal("$ 1,000.00", main.lbl_BR_TBR.Text)
        Assert.True(main.lstv_Schedulling.Items(0).Checked)
        Assert.Equal("$ 40.00", main.lbl_History_TBP.Text)
        ' The history row has no received amount, so its received total is $ 0.00.
        Assert.Equal("$ 0.00", main.lbl_History_TBR.Text)
        Assert.Equal("0", RegSetup.ReadValue("Counter"))
        Assert.Matches("^Product ID: \d{5}(-\d{5}){4}$", main.lbl_PID.Text)
        Assert.True(File.Exists(DataFile("ASData.ezz")))
        Assert.True(main.NotifyIconApp.Visible)
        Assert.NotNull(main.NotifyIconApp.Icon)
        ' Opacity is expected to be below 1 right after Show.
        Assert.True(main.Opacity < 1)
    End Sub
End Class
