Partial Public Class frm_CustomRepExcel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the filter grids, the report and order lists (choosing the first report fills its
    ''' fields and templates) and the employee list, every employee ticked. The result page shows
    ''' only after a report is made.
    ''' </summary>
    Private Sub frm_CustomRepExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnLoad = True
            Lbl_Header.Text = strHeaderName
            Using OBJBCLWeldaRoDevice As New BCLWeldaRo.BCLDevice(G_ConString, DBLoc.Central, strDbType)
                Min_Date = OBJBCLWeldaRoDevice.GetMax_MinDate(DBLoc.Central, "MIN", strDbType)
                Max_Date = OBJBCLWeldaRoDevice.GetMax_MinDate(DBLoc.Central, "MAX", strDbType)
                Min_Date = New Date(Min_Date.Year, Min_Date.Month, 1)
                Max_Date = Custom_Date(New Date(Max_Date.Year, Max_Date.Month, 1), "M", "F")
                If Min_Date.Date > "01/01/1900" Then
                    dtp_From.MinDate = Min_Date.Date
                    dtp_From.MaxDate = Max_Date.Date
                    dtp_Till.MinDate = Min_Date.Date
                    dtp_Till.MaxDate = Max_Date.Date
                End If
            End Using
            Fill_AllGrid()
            Fill_GridEmployee()
            Fill_AllCombo()
            blnLoad = False
            chk_AllEmp.Checked = False
            chk_AllEmp.Checked = True
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

End Class
