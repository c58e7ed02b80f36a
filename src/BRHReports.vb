''' <summary>
''' The History report: one line per cleared bill, and Section4 totals Payment and Recovery ("-"
''' counts as none). Parameters 1 to 3 (R, G, B) colour the header band.
''' </summary>
Public Class BRHReports
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New(New String() {"DueDate", "ClearenceDate", "Particular", "Payment", "Recovery"}, _
                   New String() {"Due Date", "Clearance Date", "Subject", "Payment", "Received"}, "Payment", "Recovery")
    End Sub
End Class
