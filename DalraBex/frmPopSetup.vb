''' <summary>
''' Popup configuration: which of the application's help popups (table popup_setup) are shown.
''' frmRegistration shows the registration help (id 1) while it is applied.
''' </summary>
Public Class frmPopSetup

    Private ReadOnly strDatabaseType As String
    Private dtPopup As DataTable

    Public Sub New(ByVal strDbType As String)
        strDatabaseType = strDbType
        InitializeComponent()
    End Sub

    Private Sub frmPopSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            dtPopup = GetTable("select id, name, applied from popup_setup order by id", G_ConString, strDatabaseType)
            dgv_Popup.DataSource = dtPopup
            dgv_Popup.Columns("id").Visible = False
            dgv_Popup.Columns("name").HeaderText = "Popup"
            dgv_Popup.Columns("name").ReadOnly = True
            dgv_Popup.Columns("name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            dgv_Popup.Columns("applied").HeaderText = "Show"
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            dgv_Popup.EndEdit()
            Dim arySql As New ArrayList
            For Each dr As DataRow In dtPopup.Rows
                arySql.Add(New Object() {"update popup_setup set applied={0} where id={1}", CBool(dr("applied")), CInt(dr("id"))})
            Next
            ExecuteCommands(arySql, G_ConString, strDatabaseType)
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
