Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Data.Odbc
Imports JRO
Imports FlexCell
Imports C1.C1PrintDocument
Imports System.ComponentModel

Partial Public Class frmStarUtilities
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


End Class
