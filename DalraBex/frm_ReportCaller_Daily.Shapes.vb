' Declares this form's drawing fields: three PowerPacks shape containers with rectangle and line
' shapes, plus one radio button that is Friend, so other code in the assembly can reach it. Every
' field is WithEvents, so methods with Handles clauses can bind to their events.
Partial Public Class frm_ReportCaller_Daily
    Inherits System.Windows.Forms.Form

    Private WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents Rectangle_2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents Line_Rect2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents Line_Rect1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Private WithEvents Rectangle_1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Private WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Private WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents rbtn_DelhiveryRep As System.Windows.Forms.RadioButton
End Class
