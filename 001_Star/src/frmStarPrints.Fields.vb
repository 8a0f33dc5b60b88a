' Holds the form's number format patterns and fixed-size totals and returns arrays, builds its
' controls in the constructor, and releases its component container on disposal.
Partial Public Class frmStarPrints
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Style1 As String = "####0.00"
    Dim style2 As String = "0.00"
    Dim Style3 As String = "$######0.00"


    ''' <summary>
    ''' A bound of 20 gives 21 elements, indexed 0 through 20.
    ''' </summary>
    Dim cTotalsA(20) As Single
    Dim cTotalsB(20) As Single
    Dim cTotalsC(20) As Single

    ''' <summary>
    ''' Two-dimensional, so each array has 29 by 401 string cells.
    ''' </summary>
    Dim ReturnsA(28, 400) As String
    Dim ReturnsB(28, 400) As String

    Dim sHigh(7) As String
    Dim sTotals(40) As Single

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, the base form is disposed even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
