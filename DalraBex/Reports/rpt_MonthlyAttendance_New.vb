''' <summary>
''' Typed report rpt_MonthlyAttendance_New.rpt. Its design is missing, so its layout is a blank
''' placeholder that shows the tables and parameter values handed to it.
''' </summary>
Public Class rpt_MonthlyAttendance_New
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
