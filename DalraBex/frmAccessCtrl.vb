Imports BCLWeldaRo
''' <summary>
''' Imports the log of a UHF (RFID) door reader: a text file of card number, punch time and device
''' code a line (comma or tab separated) is shown, put in tmpDoorImport under serial numbers from
''' GetMaxImportID, and BCLDevice.ImportUHF_Data stores it as punches.
''' </summary>
Public Class frmAccessCtrl
    Dim strDbType As String
    Dim Dt_Punch As DataTable


    Public Sub New(ByVal strDbtype As String)
        Me.strDbType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frmAccessCtrl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgv_Punch.ReadOnly = True
    End Sub

    Private Sub btn_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Browse.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Text Files|*.txt;*.csv|All Files|*.*"
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                txt_File.Text = dlg.FileName
                Load_File()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Reads txt_File: card number, punch time and device code a line. A line whose time cannot be
    ''' read (a heading, for one) is left out.
    ''' </summary>
    Public Sub Load_File()
        Try
            Dt_Punch = New DataTable
            Dt_Punch.Columns.Add("sno", GetType(Integer))
            Dt_Punch.Columns.Add("card_no", GetType(String))
            Dt_Punch.Columns.Add("punch_time", GetType(Date))
            Dt_Punch.Columns.Add("dev_code", GetType(String))
            For Each strLine As String In IO.File.ReadAllLines(txt_File.Text)
                Dim strField() As String = strLine.Split(New Char() {","c, ControlChars.Tab})
                Dim dtPunch As Date
                If strField.Length < 3 OrElse Not Date.TryParse(strField(1).Trim, dtPunch) Then Continue For
                Dt_Punch.Rows.Add(DBNull.Value, strField(0).Trim, dtPunch, strField(2).Trim)
            Next
            dgv_Punch.DataSource = Dt_Punch
            lbl_Count.Text = "Rows: " & Dt_Punch.Rows.Count.ToString
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Import.Click
        Try
            If Dt_Punch Is Nothing OrElse Dt_Punch.Rows.Count = 0 Then
                MessageBox.Show("No punch to import.", "Require", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Using objDevice As New BCLDevice(G_ConString, 0, strDbType)
                Dim intSno As Integer = objDevice.GetMaxImportID(strDbType)
                For Each dr As DataRow In Dt_Punch.Rows
                    dr("sno") = intSno
                    intSno += 1
                Next
                objDevice.BulkRecordInsert(Dt_Punch, "tmpDoorImport", strDbType)
                If objDevice.ImportUHF_Data(strDbType) Then
                    MessageBox.Show(Dt_Punch.Rows.Count.ToString & " punch(es) imported.", "Import UHF Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Dt_Punch.Rows.Clear()
                    lbl_Count.Text = "Rows: 0"
                End If
            End Using
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
