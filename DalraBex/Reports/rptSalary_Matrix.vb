''' <summary>
''' Typed report rptSalary_Matrix.rpt. Its design is missing, so its layout is a blank
''' placeholder that shows the tables and parameter values handed to it.
''' </summary>
Public Class rptSalary_Matrix
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
