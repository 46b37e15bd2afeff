Imports System.Data.OleDb
Imports System.Threading
Imports System.Data.Odbc
Imports System.ServiceProcess

Partial Public Class TimeMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
