''' <summary>
''' Typed report rptPaySlip.rpt. Its design is missing, so its layout is a blank
''' placeholder that shows the tables and parameter values handed to it. It keeps the three
''' sub-reports that frmReportsViewer binds by name.
''' </summary>
Public Class rptPaySlip
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        Subreports.Add("Attendance_Detail")
        Subreports.Add("Earning_Detail")
        Subreports.Add("Deduction_Detail")
    End Sub
End Class
