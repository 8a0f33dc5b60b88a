Namespace Global.FlexCell

  Public Enum AlignmentEnum          ' used: LeftCenter, CenterCenter, RightCenter (+ raw 14 and 6, see report)
    LeftCenter = 6                   ' guess: frmStarBubbles sets a text column to 6
    CenterCenter = 10                ' guess
    RightCenter = 14                 ' guess: frmStarBubbles sets the "Amount" column to 14
  End Enum
  Public Enum ScrollBarsEnum         ' used: None, Vertical
    None = 0
    Vertical = 2
  End Enum
  Public Enum SelectionModeEnum      ' used: ByRow
    ByRow = 1
  End Enum
  Public Enum SortEnum               ' used: Ascending
    Ascending = 1
  End Enum
  Public Enum CellTypeEnum           ' used: TextBox, ComboBox
    TextBox = 0
    ComboBox = 1
  End Enum

  Public Class Cell                  ' (*) returned by Grid.Cell(r, c)
    Public Property Text As String
    Public Property BackColor As System.Drawing.Color
  End Class

  Public Class Column                ' (*) returned by Grid.Column(c)
    Public Property Width As Integer
    Public Property Alignment As AlignmentEnum
    Public Property CellType As CellTypeEnum
    Public Sub Sort(ByVal order As SortEnum) : End Sub
  End Class

  Public Class Row                   ' (*) returned by Grid.Row(r)
    Public Property Height As Integer
  End Class

  Public Class Range                 ' (*) returned by Grid.Range(r1, c1, r2, c2)
    Public Sub ClearAll() : End Sub
  End Class

  Public Class ComboBox              ' (*) returned by Grid.ComboBox(c)  -- see naming note in the report
    Public Property DataSource As Object
    Public ReadOnly Property Items As System.Windows.Forms.ComboBox.ObjectCollection   ' Clear(), Add(String)
      Get
        Return Nothing
      End Get
    End Property
  End Class

  Public Class Grid
    Inherits System.Windows.Forms.UserControl      ' UserControl supplies Load (handled twice)

    Public Class LeaveCellEventArgs : Inherits EventArgs
      Public ReadOnly Property Row As Integer
      Public ReadOnly Property Col As Integer
    End Class
    Public Class RowColChangeEventArgs : Inherits EventArgs
      Public ReadOnly Property Row As Integer
      Public ReadOnly Property Col As Integer
    End Class
    Public Class CellChangeEventArgs : Inherits EventArgs
      Public ReadOnly Property Row As Integer
      Public ReadOnly Property Col As Integer
    End Class
    Public Class ComboClickEventArgs : Inherits EventArgs
    End Class

    Public Event LeaveCell(ByVal Sender As Object, ByVal e As LeaveCellEventArgs)
    Public Event RowColChange(ByVal Sender As Object, ByVal e As RowColChangeEventArgs)
    Public Event CellChange(ByVal Sender As Object, ByVal e As CellChangeEventArgs)
    Public Event ComboClick(ByVal Sender As Object, ByVal e As ComboClickEventArgs)
    ' Load, Click, MouseDown, MouseClick, Leave come from UserControl/Control

    Public Function Cell(ByVal row As Integer, ByVal col As Integer) As Cell
      Return Nothing
    End Function
    Public Function Column(ByVal col As Integer) As Column
      Return Nothing
    End Function
    Public Function Row(ByVal index As Integer) As Row
      Return Nothing
    End Function
    Public Function Range(ByVal firstRow As Integer, ByVal firstCol As Integer, ByVal lastRow As Integer, ByVal lastCol As Integer) As Range
      Return Nothing
    End Function
    Public Function ComboBox(ByVal col As Integer) As ComboBox
      Return Nothing
    End Function
    Public Sub RemoveItem(ByVal row As Integer) : End Sub

    Public Property Rows As Integer
    Public Property Cols As Integer
    Public Property FixedCols As Integer
    Public Property TopRow As Integer
    Public ReadOnly Property MouseRow As Integer
    Public ReadOnly Property MouseCol As Integer
    Public Property AllowUserSort As Boolean
    Public Property AutoRedraw As Boolean
    Public Property DisplayFocusRect As Boolean
    Public Property ExtendLastCol As Boolean
    Public Property BackColorSel As System.Drawing.Color
    Public Property GridColor As System.Drawing.Color
    Public Property CheckedImage As System.Drawing.Image
    Public Property UncheckedImage As System.Drawing.Image
    Public Property ScrollBars As ScrollBarsEnum
    Public Property SelectionMode As SelectionModeEnum
  End Class
End Namespace
