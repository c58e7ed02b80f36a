Imports System.Data.OleDb
Imports System.IO.Path
Imports System.Security
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
