Imports DalraBex
Imports Xunit

' The database backup and restore of the home screen (UserControl_Home.BackupRestore.vb).
Partial Public Class AdminScreenTests

    <Fact>
    Public Sub HomeBacksUpTheDatabaseAndRestoresItFromTheBackup()
        Dim strFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "dalrabex_backup_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(strFolder)
        ' Backups go to a folder of the day, which is the folder a restore is taken from.
        Dim strDay As String = IO.Path.Combine(strFolder, Date.Today.ToString("dd-MMM-yyyy"))
        Dim seen As New List(Of String)
        Try
            InMainDatabase(
                Sub()
                    db.Execute("delete from employees where employee_id=992")
                    db.Execute("insert into employees (employee_id, employee_code, employee_fname, gender) values (992, 'B992', 'Asha', 'Female')")
                    m_Variable.G_strAppMode = "Server"
                    Dim home As UserControl_Home = Nothing
                    Dim openHome As Action =
                        Sub()
                            Dim host As Form = Ui.Open(New Form With {.Width = 1100, .Height = 700})
                            home = New UserControl_Home
                            host.Controls.Add(home)
                            Application.DoEvents()
                        End Sub
                    seen.AddRange(RunPicking(Sub()
                                                 openHome()
                                                 Ui.Click(home, "btnBackup")
                                             End Sub, strFolder, ""))
                    Assert.True(IO.File.Exists(IO.Path.Combine(strDay, "DalraBex_Att.bak")))
                    ' Answered No, the restore leaves the program on the attendance database.
                    Ui.Run(Sub()
                               openHome()
                               Ui.Click(home, "btnRestore")
                           End Sub, Function(f)
                                        If f.Text <> "Please Confirm" Then Return PickPath(f, strDay, "")
                                        Ui.Answer(f, "No")
                                        Return True
                                    End Function)
                    Assert.Equal("DalraBex_Att", m_Variable.G_strDatabaseNm)
                    db.Execute("update employees set employee_code='CHANGED' where employee_id=992")
                    seen.AddRange(RunPicking(Sub()
                                                 openHome()
                                                 Ui.Click(home, "btnRestore")
                                             End Sub, strDay, ""))
                    ModGeneral.CheckSqlDatabaseConnection()
                    Assert.Equal("B992", Column("select employee_code from employees where employee_id=992"))
                End Sub)
        Finally
            IO.Directory.Delete(strFolder, True)
        End Try
        Assert.Contains(seen, Function(m) m.Contains("Database Backup Completed Successfully"))
        Assert.Contains(seen, Function(m) m.Contains("Do you want replace dataBase"))
        Assert.Contains(seen, Function(m) m.Contains("DataBase Restored Successfully"))
    End Sub
End Class
