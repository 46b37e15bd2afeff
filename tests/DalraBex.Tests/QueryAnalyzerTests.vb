Imports DalraBex
Imports Xunit

''' <summary>
''' The Query Analyzer (support tool), opened directly behind the licence gate and its own password:
''' a query's rows, a bad query's error, the log report and the reset to trial.
''' </summary>
<Collection("Database")>
Public Class QueryAnalyzerTests
    Private ReadOnly db As Database

    Public Sub New(ByVal db As Database)
        Me.db = db
        m_Variable.blnSqlServer = True
    End Sub

    Private Function Column(ByVal strSql As String) As String
        Return String.Join(",", db.Query(strSql).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Function

    ''' <summary>Answers the Query Analyzer's password prompt with strPassword.</summary>
    Private Shared Function AnswerPassword(ByVal f As Form, ByVal strPassword As String) As Boolean
        If Not TypeOf f Is frmQueryLogin Then Return False
        Ui.Find(Of TextBox)(f, "txt_Password").Text = strPassword
        Ui.Click(f, "btn_Ok")
        Return True
    End Function

    <Fact>
    Public Sub QueryAnalyzerShowsAQuerysRowsABadQuerysErrorAndTheLog()
        db.Execute("delete from employees where employee_id in (781, 782)")
        db.Execute("insert into employees (employee_id, employee_code, employee_fname, gender) values (781, 'Q781', 'Ravi', 'Male')")
        db.Execute("insert into employees (employee_id, employee_code, employee_fname, gender) values (782, 'Q782', 'Mala', 'Female')")
        Dim results As New List(Of String)
        Ui.Run(
            Sub()
                Dim frm As frmQueryAnalyzer = Ui.Open(New frmQueryAnalyzer("SQL"))
                Dim txt As RichTextBox = Ui.Find(Of RichTextBox)(frm, "txtQuery")
                txt.Text = "select employee_code, employee_fname from employees where employee_id in (781, 782) order by employee_code"
                Ui.Click(frm, "btnExecute")
                Dim dt As DataTable = CType(Ui.Find(Of DataGridView)(frm, "dgvResult").DataSource, DataTable)
                results.Add(String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString & " " & r(1).ToString)))
                results.Add(Ui.Find(Of Label)(frm, "lblError").Text)
                txt.Text = "select * from no_such_table"
                Ui.Click(frm, "btnExecute")
                results.Add(Ui.Find(Of Label)(frm, "lblError").Text)
                Ui.Click(frm, "btn_ViewLog")
                frm.Close()
            End Sub,
            Function(f)
                If TypeOf f Is frm_logReport Then
                    results.Add(f.Text)
                    f.Close()
                    Return True
                End If
                Return AnswerPassword(f, m_Variable.strQueryAnalyzerPassword)
            End Function)
        Assert.Equal("Q781 Ravi,Q782 Mala", results(0))
        Assert.Equal("Total Row = 2  And Total Columns =  2", results(1))
        Assert.Contains("no_such_table", results(2))
        Assert.Equal("Log Report (Master/Transaction)", results(3))
    End Sub

    <Fact>
    Public Sub TrialResetTakesTheLicenceAwayEverywhere()
        Dim strAplPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "dalrabex_trial_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strAplPath)
        Dim strOld() As String = {m_Variable.G_AplPath, m_Variable.strWindowPath}
        Try
            m_Variable.G_AplPath = strAplPath
            m_Variable.strWindowPath = IO.Path.Combine(strAplPath, "system_copy")
            For Each strFile As String In {"Read.txt", "Lic.ini", "system_copy"}
                IO.File.WriteAllText(IO.Path.Combine(strAplPath, strFile), "x")
            Next
            db.Execute("delete from company_rules where id=1")
            db.Execute("insert into company_rules (id, value) values (1, 'A^31/12/2099^V')")
            Dim seen As List(Of String) = Ui.Run(
                Sub()
                    Dim frm As frmQueryAnalyzer = Ui.Open(New frmQueryAnalyzer("SQL"))
                    Ui.Click(frm, "btn_Trial")
                    frm.Close()
                End Sub, Function(f) AnswerPassword(f, m_Variable.strQueryAnalyzerPassword))
            Assert.Contains(seen, Function(m) m.Contains("License updated in Trial mode"))
            Assert.Empty(IO.Directory.GetFiles(strAplPath))
            Assert.Equal("", Column("select value from company_rules where id=1"))
        Finally
            m_Variable.G_AplPath = strOld(0)
            m_Variable.strWindowPath = strOld(1)
            IO.Directory.Delete(strAplPath, True)
        End Try
    End Sub
End Class
