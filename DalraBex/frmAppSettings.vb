Imports BCLWeldaRo

''' <summary>
''' Application configuration: the YES/NO rules of APP_RULES (table App_Config, one row a rule id)
''' that the program reads: the report scheduler menu (id 1, UserControl_Home), SMS and e-mail on a
''' punch (2, 3), punch download at the start (14, TimeMain), SMS on late arrival and early departure
''' (15, 16; the punch service). Save writes the rules (value, and value_data read on Access) and
''' raises MyEvent with the scheduler rule, which shows or hides the scheduler menu.
''' </summary>
Public Class frmAppSettings

    Public Event MyEvent(ByVal strValue As Object)

    Private ReadOnly strDatabaseType As String
    Private ReadOnly dtRules As New DataTable
    Private ReadOnly dicRules As New Dictionary(Of Integer, String) From {
        {1, "Report Scheduler"}, {2, "SMS on Punch"}, {3, "E-mail on Punch"}, {14, "Download Punches at Start"},
        {15, "SMS on Late Arrival"}, {16, "SMS on Early Departure"}}

    Public Sub New(ByVal strDbType As String)
        strDatabaseType = strDbType
        InitializeComponent()
    End Sub

    Private Function GetRules() As DataTable
        Using objMaster As New BCLCommonMaster(G_ConString, "APP_RULES", strDatabaseType, intGlobalUserID)
            Return objMaster.GetMaster(0, strDatabaseType).Tables("Master_info")
        End Using
    End Function

    Private Sub frmAppSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            dtRules.Columns.Add("id", GetType(Integer))
            dtRules.Columns.Add("Setting", GetType(String))
            dtRules.Columns.Add("Value", GetType(String))
            Dim dtStored As DataTable = GetRules()
            For Each kv As KeyValuePair(Of Integer, String) In dicRules
                Dim drStored() As DataRow = dtStored.Select("id=" & kv.Key)
                Dim strValue As String = "NO"
                If drStored.Length > 0 AndAlso drStored(0)("value").ToString.ToUpper = "YES" Then strValue = "YES"
                dtRules.Rows.Add(kv.Key, kv.Value, strValue)
            Next
            dgv_Rules.DataSource = dtRules
            dgv_Rules.Columns("id").Visible = False
            dgv_Rules.Columns("Setting").ReadOnly = True
            dgv_Rules.Columns("Setting").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' The value is chosen from YES and NO.
            Dim colValue As New DataGridViewComboBoxColumn With {.Name = "Value", .DataPropertyName = "Value", .HeaderText = "Value"}
            colValue.Items.AddRange("YES", "NO")
            Dim intIndex As Integer = dgv_Rules.Columns("Value").Index
            dgv_Rules.Columns.RemoveAt(intIndex)
            dgv_Rules.Columns.Insert(intIndex, colValue)
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            dgv_Rules.EndEdit()
            Dim dtStored As DataTable = GetRules()
            Using objMaster As New BCLCommonMaster(G_ConString, "APP_RULES", strDatabaseType, intGlobalUserID)
                Dim dsNew As DataSet = objMaster.GetNewMasterDS()
                Dim dsOld As DataSet = objMaster.GetNewMasterDS()
                For Each dr As DataRow In dtRules.Rows
                    Dim ds As DataSet = IIf(dtStored.Select("id=" & dr("id").ToString).Length > 0, dsOld, dsNew)
                    Dim drRule As DataRow = ds.Tables("Master_info").NewRow
                    drRule("id") = dr("id")
                    drRule("value") = dr("Value")
                    drRule("value_data") = dr("Value")
                    ds.Tables("Master_info").Rows.Add(drRule)
                Next
                If dsNew.Tables("Master_info").Rows.Count > 0 Then objMaster.AddMaster(dsNew, strDatabaseType)
                If dsOld.Tables("Master_info").Rows.Count > 0 Then objMaster.UpdateMaster(dsOld, strDatabaseType)
            End Using
            RaiseEvent MyEvent(dtRules.Select("id=1")(0)("Value"))
            MessageBox.Show(ResultMessage(m_Variable.MessageBoxMessage.Update), GetCaption(m_Variable.Caption.Update), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub

End Class
