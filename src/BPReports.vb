''' <summary>
''' The Bills Payable report: one line per bill, and Section4 totals the Amount column.
''' </summary>
Public Class BPReports
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New(New String() {"ToFrom", "Particular", "Amount", "DueDate"}, _
                   New String() {"Payable to", "Subject", "Amount", "Due Date"}, "Amount")
    End Sub
End Class
