Imports System.Security.Cryptography
Imports System.Math
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports FlexCell


Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form
End Class
