' Adds a parameterless function to this form's partial class; its declared result is a DataTable.
Imports iAS.SQLTransactionClass
Imports iAS.ClsMain.Temp
Imports System.Data.SqlClient
Imports System.Data

Partial Public Class frm_ReportCaller_Daily
    Inherits System.Windows.Forms.Form

    Public Function GetTable() As DataTable

        Try
        Catch ex As Exception
        End Try

    End Function

End Class
