''' <summary>
''' Typed report rptDailyAtt3MIndia.rpt. Its design is missing, so its layout is a blank
''' placeholder that shows the tables and parameter values handed to it.
''' </summary>
Public Class rptDailyAtt3MIndia
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
