Imports BCLWeldaRo
''' <summary>
''' Settings of the automatic punch download (frmAutoDown), kept in the application rules: rule 14
''' YES opens it at start, rule 15 holds the minutes between two downloads.
''' </summary>
Public Class frmAutoDownConfig
    Dim strDatabaseType As String

    Public Sub New(Optional ByVal strDbtype As String = "SQL")
        strDatabaseType = strDbtype
        InitializeComponent()
    End Sub

    Private Sub frmAutoDownConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            chk_AutoDown.Checked = (frmAutoDown.AppRule(frmAutoDown.RuleAutoDownload, strDatabaseType).ToUpper = "YES")
            Dim intMinutes As Integer = CInt(Val(frmAutoDown.AppRule(frmAutoDown.RuleInterval, strDatabaseType)))
            num_Interval.Value = If(intMinutes >= num_Interval.Minimum And intMinutes <= num_Interval.Maximum, intMinutes, 10)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Writes rule intId with strValue (added when it is not there yet).</summary>
    Private Sub Save_Rule(ByVal objMaster As BCLCommonMaster, ByVal intId As Integer, ByVal strValue As String)
        Dim dsRule As DataSet = objMaster.GetNewMasterDS()
        Dim dr As DataRow = dsRule.Tables("Master_info").NewRow
        dr("id") = intId
        dr("value") = strValue
        dsRule.Tables("Master_info").Rows.Add(dr)
        If objMaster.IsAlreadyMasterName(intId.ToString, 0, 0, strDatabaseType) Then
            objMaster.UpdateMaster(dsRule, strDatabaseType)
        Else
            objMaster.AddMaster(dsRule, strDatabaseType)
        End If
    End Sub

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Try
            Using objMaster As New BCLCommonMaster(G_ConString, "APP_RULES", strDatabaseType, intGlobalUserID)
                Save_Rule(objMaster, frmAutoDown.RuleAutoDownload, If(chk_AutoDown.Checked, "YES", "NO"))
                Save_Rule(objMaster, frmAutoDown.RuleInterval, CInt(num_Interval.Value).ToString)
            End Using
            MessageBox.Show(ResultMessage(MessageBoxMessage.Save), GetCaption(Caption.Save), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
