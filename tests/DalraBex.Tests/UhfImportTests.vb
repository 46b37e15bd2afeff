Imports DalraBex
Imports Xunit

''' <summary>A UHF door reader's log imported as punches (frmAccessCtrl).</summary>
<Collection("Database")>
Public Class UhfImportTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        m_Variable.blnSqlServer = True
        m_Variable.intGlobalUserID = 1
    End Sub

    Private Function Scalar(ByVal strSql As String) As String
        Dim dt As DataTable = db.Query(strSql)
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0).ToString)
    End Function

    Private Shared Sub SetText(ByVal parent As Control, ByVal strName As String, ByVal strText As String)
        Ui.Find(Of Control)(parent, strName).Text = strText
    End Sub

    <Fact>
    Public Sub UhfLogIsImportedAsPunches()
        db.Execute("delete from Tran_DeviceAttRec")
        db.Execute("delete from tmpDoorImport")
        Dim strFile As String = IO.Path.GetTempFileName
        IO.File.WriteAllLines(strFile, {"Card,Time,Reader", "4401,2024-03-05 09:02:00,D1", "4402,2024-03-05 09:10:00,D1"})
        Ui.Run(Sub()
                   Dim frm As frmAccessCtrl = Ui.Open(New frmAccessCtrl("SQL"))
                   SetText(frm, "txt_File", strFile)
                   frm.Load_File()
                   Ui.Click(frm, "btn_Import")
               End Sub)
        IO.File.Delete(strFile)
        Assert.Equal("4401,4402", String.Join(",", db.Query("select Card_Number from Tran_DeviceAttRec order by Card_Number").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
        Assert.Equal("0", Scalar("select count(*) from tmpDoorImport"))
    End Sub
End Class
