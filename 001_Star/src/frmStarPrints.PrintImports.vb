Imports C1.C1Excel
Imports System.Data.OleDb
Imports C1.C1PrintDocument
Imports System.Drawing.Printing
Imports C1.Win.C1Preview
Imports Ionic.Zip
Imports System.Deployment.Application

Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

End Class
