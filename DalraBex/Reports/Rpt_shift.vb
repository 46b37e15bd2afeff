''' <summary>
''' Typed report Rpt_shift.rpt. Its design is missing, so its layout is a blank
''' placeholder that shows the tables and parameter values handed to it.
''' </summary>
Public Class Rpt_shift
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
