''' <summary>
''' Typed report rpt_Form_Summary12.rpt. Its design is missing, so its layout is a blank
''' placeholder that shows the tables and parameter values handed to it.
''' </summary>
Public Class rpt_Form_Summary12
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
