''' <summary>
''' Holds two private constants that name the command-transfer table and its big-field table.
''' </summary>
Public Class FKWebCmdTrans

    Private Const TBL_CMD_TRANS = "tbl_fkcmd_trans"
    Private Const TBL_CMD_TRANS_BIG_FIELD = "tbl_fkcmd_trans_big_field"

#Region "Public Methods"

#End Region


End Class
