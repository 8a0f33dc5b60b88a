' Stands in for the FlexCell grid control (FlexCell.Grid): an own-painted, editable grid with the members Star calls.
' Row 0 is the fixed heading row and columns below FixedCols are fixed; both count in Rows and Cols.
Namespace Global.FlexCell

  Public Enum AlignmentEnum
    LeftCenter = 6
    CenterCenter = 10
    RightCenter = 14
  End Enum
  Public Enum ScrollBarsEnum
    None = 0
    Vertical = 2
    Both = 3
  End Enum
  Public Enum SelectionModeEnum
    ByRow = 1
  End Enum
  Public Enum SortEnum
    Ascending = 1
  End Enum
  Public Enum CellTypeEnum
    TextBox = 0
    ComboBox = 1
  End Enum

  Public Class GridCell
    Private ReadOnly g As Grid, r, c As Integer
    Friend Sub New(g As Grid, r As Integer, c As Integer)
      Me.g = g : Me.r = r : Me.c = c
    End Sub
    Public Property Text As String
      Get
        Return If(g.Has(r, c), g.rs(r).T(c), "")
      End Get
      Set(value As String)
        If Not g.Has(r, c) OrElse g.rs(r).T(c) = value Then Return
        g.rs(r).T(c) = If(value, "")
        g.Invalidate()
        g.OnCellChange(r, c)
      End Set
    End Property
    Public Property BackColor As Color
      Get
        Return If(g.Has(r, c), g.rs(r).B(c), Color.Empty)
      End Get
      Set(value As Color)
        If g.Has(r, c) Then g.rs(r).B(c) = value : g.Invalidate()
      End Set
    End Property
  End Class

  Public Class GridRow
    Private ReadOnly g As Grid
    Private h As Integer
    Friend ReadOnly T As New List(Of String), B As New List(Of Color)
    Friend Sub New(g As Grid, n As Integer, h As Integer)
      Me.g = g : Me.h = h : Resize(n)
    End Sub
    Friend Sub Resize(n As Integer)
      While T.Count < n : T.Add("") : B.Add(Color.Empty) : End While
      If T.Count > n Then T.RemoveRange(n, T.Count - n) : B.RemoveRange(n, B.Count - n)
    End Sub
    Public Property Height As Integer
      Get
        Return h
      End Get
      Set(value As Integer)
        h = value : g.Changed()
      End Set
    End Property
  End Class

  Public Class GridColumn
    Private ReadOnly g As Grid
    Private w As Integer = 70
    Friend Combo As System.Windows.Forms.ComboBox
    Public Property Alignment As AlignmentEnum
    Public Property CellType As CellTypeEnum
    Friend Sub New(g As Grid)
      Me.g = g
    End Sub
    Public Property Width As Integer
      Get
        Return w
      End Get
      Set(value As Integer)
        w = value : g.Changed()
      End Set
    End Property
    ''' <summary>
    ''' The order argument is ignored, so rows always come out ascending (numbers by value, other
    ''' text without regard to case), whereas FlexCell sorts in the order passed.
    ''' </summary>
    Public Sub Sort(order As SortEnum)
      g.SortBy(g.cs.IndexOf(Me))
    End Sub
  End Class

  Public Class GridRange
    Private ReadOnly g As Grid, r1, c1, r2, c2 As Integer
    Friend Sub New(g As Grid, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
      Me.g = g : Me.r1 = r1 : Me.c1 = c1 : Me.r2 = r2 : Me.c2 = c2
    End Sub
    Public Sub ClearAll()
      For r = r1 To r2
        For c = c1 To c2
          If g.Has(r, c) Then g.rs(r).T(c) = "" : g.rs(r).B(c) = Color.Empty
        Next
      Next
      g.Invalidate()
    End Sub
  End Class

  Public Class Grid
    Inherits Control

    Public Class CellEventArgs : Inherits EventArgs
      Public ReadOnly Row, Col As Integer
      Public Sub New(r As Integer, c As Integer)
        Row = r : Col = c
      End Sub
    End Class
    Public Class LeaveCellEventArgs : Inherits CellEventArgs
      Public Sub New(r As Integer, c As Integer)
        MyBase.New(r, c)
      End Sub
    End Class
    Public Class RowColChangeEventArgs : Inherits CellEventArgs
      Public Sub New(r As Integer, c As Integer)
        MyBase.New(r, c)
      End Sub
    End Class
    Public Class CellChangeEventArgs : Inherits CellEventArgs
      Public Sub New(r As Integer, c As Integer)
        MyBase.New(r, c)
      End Sub
    End Class
    Public Class ComboClickEventArgs : Inherits EventArgs
    End Class

    ' LeaveCell: the current cell (e.Row, e.Col) is left for another one, or the grid loses focus after typing in it.
    ' RowColChange: a new current cell (e.Row, e.Col) is entered. CellChange: a cell's text changed, by code or typing.
    Public Event LeaveCell(Sender As Object, e As LeaveCellEventArgs)
    Public Event RowColChange(Sender As Object, e As RowColChangeEventArgs)
    Public Event CellChange(Sender As Object, e As CellChangeEventArgs)
    Public Event ComboClick(Sender As Object, e As ComboClickEventArgs)
    Public Event Load As EventHandler

    Friend ReadOnly rs As New List(Of GridRow), cs As New List(Of GridColumn)
    Private fc As Integer = 1, tr As Integer = 1, lft As Integer = 1, cr As Integer = 1, cc As Integer = 1
    Private ed As Control, edR, edC As Integer, vOn, hOn, inside As Boolean, sb As ScrollBarsEnum = ScrollBarsEnum.Both
    Private ReadOnly tb As New TextBox With {.BorderStyle = BorderStyle.None, .Visible = False}
    Private ReadOnly vs As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
    Private ReadOnly hs As New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False}

    Public Property AllowUserSort As Boolean
    ''' <summary>
    ''' AutoRedraw is only stored, and the grid still repaints after every change, whereas FlexCell
    ''' holds back painting while it is False.
    ''' </summary>
    Public Property AutoRedraw As Boolean = True
    Public Property DisplayFocusRect As Boolean = True
    Public Property ExtendLastCol As Boolean
    Public Property BackColorSel As Color = Color.FromArgb(200, 220, 245)
    Public Property GridColor As Color = Color.Silver
    Public Property CheckedImage As Image
    Public Property UncheckedImage As Image
    Public Property SelectionMode As SelectionModeEnum

    Public Sub New()
      SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.Selectable Or ControlStyles.ResizeRedraw, True)
      BackColor = SystemColors.Window
      TabStop = True
      Controls.AddRange({tb, vs, hs})
      AddHandler vs.Scroll, Sub(s As Object, e As ScrollEventArgs) ScrollTo(e.NewValue, lft)
      AddHandler hs.Scroll, Sub(s As Object, e As ScrollEventArgs) ScrollTo(tr, e.NewValue)
      AddHandler tb.KeyDown, Sub(s As Object, e As KeyEventArgs) If e.KeyData = Keys.Up OrElse e.KeyData = Keys.Down Then e.Handled = ProcessDialogKey(e.KeyData)
      Cols = 5 : Rows = 10
    End Sub

    Public Function Cell(row As Integer, col As Integer) As GridCell
      Return New GridCell(Me, row, col)
    End Function
    Public Function Column(col As Integer) As GridColumn
      Return cs(col)
    End Function
    Public Function Row(index As Integer) As GridRow
      Return rs(index)
    End Function
    Public Function Range(firstRow As Integer, firstCol As Integer, lastRow As Integer, lastCol As Integer) As GridRange
      Return New GridRange(Me, firstRow, firstCol, lastRow, lastCol)
    End Function
    ' The column's drop-down list, also the editor of its cells when the column's CellType is ComboBox.
    Public Function ComboBox(col As Integer) As System.Windows.Forms.ComboBox
      If cs(col).Combo Is Nothing Then
        cs(col).Combo = New System.Windows.Forms.ComboBox With {.Visible = False}
        Controls.Add(cs(col).Combo)
        AddHandler cs(col).Combo.SelectionChangeCommitted, AddressOf ComboPicked
      End If
      Return cs(col).Combo
    End Function
    ' A row moving up into the current position is entered (RowColChange).
    Public Sub RemoveItem(row As Integer)
      EndEdit(False)
      Dim moved = row <= cr
      rs.RemoveAt(row)
      Changed()
      If moved AndAlso HasCur() Then RaiseEvent RowColChange(Me, New RowColChangeEventArgs(cr, cc))
    End Sub

    Public Property Rows As Integer
      Get
        Return rs.Count
      End Get
      Set(value As Integer)
        EndEdit(False)
        While rs.Count < value : rs.Add(New GridRow(Me, cs.Count, Font.Height + 5)) : End While
        If rs.Count > value Then rs.RemoveRange(value, rs.Count - value)
        Changed()
      End Set
    End Property
    Public Property Cols As Integer
      Get
        Return cs.Count
      End Get
      Set(value As Integer)
        EndEdit(False)
        While cs.Count < value : cs.Add(New GridColumn(Me)) : End While
        For i = cs.Count - 1 To value Step -1
          If cs(i).Combo IsNot Nothing Then cs(i).Combo.Dispose()
          cs.RemoveAt(i)
        Next
        For Each r In rs : r.Resize(value) : Next
        Changed()
      End Set
    End Property
    Public Property FixedCols As Integer
      Get
        Return fc
      End Get
      Set(value As Integer)
        fc = value : Changed()
      End Set
    End Property
    Public Property TopRow As Integer
      Get
        Return tr
      End Get
      Set(value As Integer)
        ScrollTo(value, lft)
      End Set
    End Property
    Public Property ScrollBars As ScrollBarsEnum
      Get
        Return sb
      End Get
      Set(value As ScrollBarsEnum)
        sb = value : Changed()
      End Set
    End Property
    ' The cell under the mouse pointer; -1 outside the cells.
    Public ReadOnly Property MouseRow As Integer
      Get
        Return HitCell(PointToClient(MousePosition)).Y
      End Get
    End Property
    Public ReadOnly Property MouseCol As Integer
      Get
        Return HitCell(PointToClient(MousePosition)).X
      End Get
    End Property

    Friend Function Has(r As Integer, c As Integer) As Boolean
      Return r >= 0 AndAlso c >= 0 AndAlso r < rs.Count AndAlso c < cs.Count
    End Function
    Private Function HasCur() As Boolean
      Return Has(cr, cc) AndAlso cr >= 1 AndAlso cc >= fc
    End Function
    Friend Sub OnCellChange(r As Integer, c As Integer)
      RaiseEvent CellChange(Me, New CellChangeEventArgs(r, c))
    End Sub

    Friend Sub SortBy(c As Integer)
      EndEdit(True)
      Dim body = rs.Skip(1).OrderBy(Function(x) x.T(c), Comparer(Of String).Create(
        Function(a, b) If(IsNumeric(a) AndAlso IsNumeric(b), Val(a).CompareTo(Val(b)), String.Compare(a, b, True)))).ToList()
      rs.RemoveRange(1, body.Count) : rs.AddRange(body)
      Invalidate()
    End Sub

    ' Keeps the current cell, the scroll position and the scroll bars in range, then repaints.
    Friend Sub Changed()
      cr = Math.Max(1, Math.Min(cr, rs.Count - 1)) : cc = Math.Max(fc, Math.Min(cc, cs.Count - 1))
      Dim th = rs.Sum(Function(r) r.Height), tw = cs.Sum(Function(c) c.Width)
      vOn = sb <> ScrollBarsEnum.None AndAlso rs.Count > 1 AndAlso th > ClientSize.Height
      hOn = sb = ScrollBarsEnum.Both AndAlso cs.Count > fc AndAlso tw > ClientSize.Width - If(vOn, vs.Width, 0)
      vOn = vOn OrElse sb <> ScrollBarsEnum.None AndAlso rs.Count > 1 AndAlso th > ClientSize.Height - If(hOn, hs.Height, 0)
      tr = Math.Max(1, Math.Min(tr, Fit(False))) : lft = Math.Max(fc, Math.Min(lft, Fit(True)))
      SetBar(vs, vOn, 1, rs.Count, tr, Fit(False))
      SetBar(hs, hOn, fc, cs.Count, lft, Fit(True))
      Invalidate()
    End Sub
    Private Shared Sub SetBar(b As ScrollBar, show As Boolean, first As Integer, n As Integer, v As Integer, last As Integer)
      b.Visible = show
      If Not show Then Return
      b.Minimum = first : b.Maximum = n - 1 : b.LargeChange = Math.Max(1, n - last) : b.Value = v
    End Sub
    Private Function Ext(horiz As Boolean, i As Integer) As Integer
      Return If(horiz, cs(i).Width, rs(i).Height)
    End Function
    Private ReadOnly Property Area As Size
      Get
        Return New Size(ClientSize.Width - If(vOn, vs.Width, 0), ClientSize.Height - If(hOn, hs.Height, 0))
      End Get
    End Property
    ' The lowest first scrolled row (column) that still shows the last one.
    Private Function Fit(horiz As Boolean) As Integer
      Dim n = If(horiz, cs.Count, rs.Count), nf = Math.Min(If(horiz, fc, 1), n), room = If(horiz, Area.Width, Area.Height)
      For i = 0 To nf - 1 : room -= Ext(horiz, i) : Next
      Dim f = n
      While f > nf AndAlso room >= Ext(horiz, f - 1)
        f -= 1 : room -= Ext(horiz, f)
      End While
      Return Math.Max(nf, Math.Min(f, n - 1))
    End Function
    ' Visible rows (columns) as {index, start, size}: the fixed ones, then from TopRow (the first scrolled column).
    Private Function Spans(horiz As Boolean) As List(Of Integer())
      Dim res As New List(Of Integer()), p = 0, lim = If(horiz, Area.Width, Area.Height)
      Dim n = If(horiz, cs.Count, rs.Count), nf = If(horiz, fc, 1), first = If(horiz, lft, tr)
      For i = 0 To n - 1
        If i >= nf AndAlso i < first Then Continue For
        If p >= lim Then Exit For
        Dim s = Ext(horiz, i)
        If horiz AndAlso ExtendLastCol AndAlso i = n - 1 AndAlso p + s < lim Then s = lim - p
        If s > 0 Then res.Add({i, p, s})
        p += s
      Next
      Return res
    End Function
    Private Function HitCell(p As Point) As Point
      Dim y = Spans(False).FirstOrDefault(Function(a) p.Y >= a(1) AndAlso p.Y < a(1) + a(2))
      Dim x = Spans(True).FirstOrDefault(Function(a) p.X >= a(1) AndAlso p.X < a(1) + a(2))
      If x Is Nothing OrElse y Is Nothing OrElse p.X >= Area.Width OrElse p.Y >= Area.Height Then Return New Point(-1, -1)
      Return New Point(x(0), y(0))
    End Function
    Private Function CellRect(r As Integer, c As Integer) As Rectangle
      Dim y = Spans(False).FirstOrDefault(Function(a) a(0) = r), x = Spans(True).FirstOrDefault(Function(a) a(0) = c)
      If x Is Nothing OrElse y Is Nothing Then Return Rectangle.Empty
      Return New Rectangle(x(1), y(1), x(2), y(2))
    End Function

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
      Dim g = e.Graphics, xs = Spans(True)
      Using pen As New Pen(GridColor), fore As New SolidBrush(ForeColor), sf As New StringFormat(StringFormatFlags.NoWrap) With {.LineAlignment = StringAlignment.Center}
        For Each y In Spans(False)
          For Each x In xs
            Dim r = y(0), c = x(0), rc As New Rectangle(x(1), y(1), x(2), y(2))
            Dim fixd = r = 0 OrElse c < fc, sel = Not fixd AndAlso r = cr AndAlso (c = cc OrElse SelectionMode = SelectionModeEnum.ByRow)
            Dim bc = rs(r).B(c)
            If bc.IsEmpty Then bc = If(fixd, SystemColors.Control, If(sel, BackColorSel, BackColor))
            Using br As New SolidBrush(bc) : g.FillRectangle(br, rc) : End Using
            g.DrawLine(pen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
            g.DrawLine(pen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            Dim a = cs(c).Alignment
            sf.Alignment = If(r = 0 OrElse a = AlignmentEnum.CenterCenter, StringAlignment.Center, If(a = AlignmentEnum.RightCenter, StringAlignment.Far, StringAlignment.Near))
            g.DrawString(rs(r).T(c), Font, fore, New RectangleF(rc.X + 2, rc.Y, rc.Width - 4, rc.Height), sf)
            If sel AndAlso c = cc AndAlso DisplayFocusRect Then ControlPaint.DrawFocusRectangle(g, New Rectangle(rc.X, rc.Y, rc.Width - 1, rc.Height - 1))
          Next
        Next
      End Using
    End Sub

    Private Sub ScrollTo(t As Integer, l As Integer)
      EndEdit(True)
      tr = t : lft = l : Changed()
    End Sub
    Private Sub MoveTo(r As Integer, c As Integer)
      If r = cr AndAlso c = cc AndAlso HasCur() Then Return
      EndEdit(True)
      If HasCur() Then RaiseEvent LeaveCell(Me, New LeaveCellEventArgs(cr, cc))
      cr = r : cc = c
      tr = Math.Min(tr, cr) : lft = Math.Min(lft, cc)
      While tr < cr AndAlso Not Shown(False, cr) : tr += 1 : End While
      While lft < cc AndAlso Not Shown(True, cc) : lft += 1 : End While
      Changed()
      If HasCur() Then RaiseEvent RowColChange(Me, New RowColChangeEventArgs(cr, cc))
    End Sub
    Private Function Shown(horiz As Boolean, i As Integer) As Boolean
      Dim lim = If(horiz, Area.Width, Area.Height)
      Return Spans(horiz).Any(Function(a) a(0) = i AndAlso a(1) + a(2) <= lim)
    End Function
    ' The next row (column) from i in direction d that is not hidden, or i.
    Private Function NextVisible(horiz As Boolean, i As Integer, d As Integer) As Integer
      Dim j = i + d
      While d <> 0 AndAlso j >= If(horiz, fc, 1) AndAlso j < If(horiz, cs.Count, rs.Count)
        If Ext(horiz, j) > 0 Then Return j
        j += d
      End While
      Return i
    End Function

    Private Sub BeginEdit(s As String)
      If Not HasCur() Then Return
      Dim rc = CellRect(cr, cc)
      If rc.IsEmpty Then Return
      edR = cr : edC = cc
      ed = If(cs(cc).CellType = CellTypeEnum.ComboBox, CType(ComboBox(cc), Control), tb)
      ed.Bounds = New Rectangle(rc.X + 1, rc.Y + 2, rc.Width - 2, rc.Height - 3)
      ed.Text = If(s, rs(cr).T(cc))
      ed.Visible = True : ed.BringToFront() : ed.Focus()
      If ed Is tb Then tb.SelectionStart = tb.TextLength Else If s Is Nothing Then CType(ed, System.Windows.Forms.ComboBox).DroppedDown = True
    End Sub
    Private Sub EndEdit(commit As Boolean)
      If ed Is Nothing Then Return
      Dim e = ed : ed = Nothing
      If e.ContainsFocus Then Focus()
      e.Visible = False
      If commit Then Cell(edR, edC).Text = e.Text
    End Sub
    Private Sub ComboPicked(sender As Object, e As EventArgs)
      RaiseEvent ComboClick(Me, New ComboClickEventArgs)
      If ed Is sender Then sender.Text = sender.GetItemText(sender.SelectedItem) : EndEdit(True)
    End Sub

    Protected Overrides Sub OnCreateControl()
      MyBase.OnCreateControl()
      RaiseEvent Load(Me, EventArgs.Empty)
    End Sub
    Protected Overrides Sub OnSizeChanged(e As EventArgs)
      MyBase.OnSizeChanged(e)
      Changed()
    End Sub
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
      EndEdit(True)
      Focus()
      Dim h = HitCell(e.Location)
      MyBase.OnMouseDown(e)
      If e.Button <> MouseButtons.Left OrElse Not Has(h.Y, h.X) OrElse h.X < fc Then Return
      If h.Y = 0 Then
        If AllowUserSort Then SortBy(h.X)
      Else
        MoveTo(h.Y, h.X)
        If cs(h.X).CellType = CellTypeEnum.ComboBox Then BeginEdit(Nothing)
      End If
    End Sub
    Protected Overrides Sub OnDoubleClick(e As EventArgs)
      MyBase.OnDoubleClick(e)
      If HitCell(PointToClient(MousePosition)) = New Point(cc, cr) Then BeginEdit(Nothing)
    End Sub
    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
      MyBase.OnMouseWheel(e)
      ScrollTo(tr - Math.Sign(e.Delta) * 3, lft)
    End Sub
    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
      MyBase.OnKeyPress(e)
      If ed Is Nothing AndAlso Not Char.IsControl(e.KeyChar) Then BeginEdit(e.KeyChar.ToString) : e.Handled = True
    End Sub
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
      MyBase.OnKeyDown(e)
      If e.KeyCode = Keys.F2 Then BeginEdit(Nothing)
    End Sub
    ' Arrows and Enter move the current cell (ending an edit, also at the grid's edge); Escape drops an edit.
    Protected Overrides Function ProcessDialogKey(k As Keys) As Boolean
      Dim dr = 0, dc = 0
      Select Case k
        Case Keys.Escape
          If ed Is Nothing Then Return MyBase.ProcessDialogKey(k)
          EndEdit(False) : Return True
        Case Keys.Enter, Keys.Down : dr = 1
        Case Keys.Up : dr = -1
        Case Keys.Left : dc = -1
        Case Keys.Right : dc = 1
        Case Else : Return MyBase.ProcessDialogKey(k)
      End Select
      If ed IsNot Nothing AndAlso ed IsNot tb AndAlso k <> Keys.Enter Then Return MyBase.ProcessDialogKey(k)
      Dim r = NextVisible(False, cr, dr), c = NextVisible(True, cc, dc)
      If r = cr AndAlso c = cc Then EndTyping() Else MoveTo(r, c)
      Return True
    End Function
    ' Mono raises Enter and Leave again when focus moves to or from the cell editor: Enter is passed on once, and
    ' Leave once focus has settled outside the grid.
    Protected Overrides Sub OnEnter(e As EventArgs)
      If inside Then Return
      inside = True : MyBase.OnEnter(e)
    End Sub
    Protected Overrides Sub OnLeave(e As EventArgs)
      If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf LeftGrid))
    End Sub
    Private Sub LeftGrid()
      If IsDisposed OrElse Not inside OrElse ContainsFocus Then Return
      inside = False
      EndTyping()
      MyBase.OnLeave(EventArgs.Empty)
    End Sub
    ' Ends an edit that keeps the current cell, with LeaveCell for the typed cell.
    Private Sub EndTyping()
      Dim typed = ed IsNot Nothing
      EndEdit(True)
      If typed AndAlso HasCur() Then RaiseEvent LeaveCell(Me, New LeaveCellEventArgs(cr, cc))
    End Sub
  End Class
End Namespace
