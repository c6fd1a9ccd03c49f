' Stand-in for the commercial FlexCell grid control, which can't be had here. Written from the
' program's own calls: only the members, events and behaviour that Trader uses.
' Row 0 is the header row and column 0 the row-number column. The grid paints the cells itself;
' typing hands the cell to a WinForms control laid over it (a TextBox, the column's
' FlexCell.ComboBox, or a DateTimePicker for date columns), which does the editing.

Namespace FlexCell

    Public Class Grid
        Inherits UserControl

        Public Class CellChangeEventArgs
            Inherits EventArgs
            Friend Sub New(row As Integer, col As Integer)
                Me.Row = row
                Me.Col = col
            End Sub
            Public ReadOnly Property Row As Integer
            Public ReadOnly Property Col As Integer
        End Class

        Public Class ComboClickEventArgs
            Inherits EventArgs
        End Class

        Public Class ComboDropDownEventArgs
            Inherits EventArgs
        End Class

        ''' <summary>A committed edit or a write to Cell.Text changed the cell's text.</summary>
        Public Event CellChange(sender As Object, e As CellChangeEventArgs)
        ''' <summary>The user picked an item of a combo cell.</summary>
        Public Event ComboClick(sender As Object, e As ComboClickEventArgs)
        ''' <summary>A combo cell's list is about to open.</summary>
        Public Event ComboDropDown(sender As Object, e As ComboDropDownEventArgs)

        Private Class RowData
            Friend Text() As String
            Friend Locked() As Boolean
            Friend Sub New(cols As Integer)
                ReDim Text(cols - 1)
                ReDim Locked(cols - 1)
            End Sub
        End Class

        Private Class EditTextBox
            Inherits TextBox
            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return IsGridKey(keyData) OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class

        Private Class EditDatePicker
            Inherits DateTimePicker
            Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
                Return IsGridKey(keyData) OrElse MyBase.IsInputKey(keyData)
            End Function
        End Class

        Private ReadOnly rowList As New List(Of RowData)
        Private ReadOnly colList As New List(Of Column)
        Private ReadOnly combos As New Dictionary(Of Integer, Global.FlexCell.ComboBox)
        Private ReadOnly txt As New EditTextBox With {.BorderStyle = System.Windows.Forms.BorderStyle.None}
        Private ReadOnly dtp As New EditDatePicker With {.Format = DateTimePickerFormat.Short}
        Private ReadOnly vsb As New VScrollBar With {.Visible = False, .TabStop = False}
        Private ReadOnly hsb As New HScrollBar With {.Visible = False, .TabStop = False}

        Private mRowHeight As Short = 20
        Private mDataSource As Object
        Private topRow As Integer = 1       ' first data row shown under the header
        Private leftIdx As Integer          ' first scrolled column shown, as an index into ScrollCols
        Private actRow As Integer = 1
        Private actCol As Integer = -1      ' -1: the first visible column
        Private editor As Control           ' Nothing when no cell is being edited
        Private editRow As Integer = -1
        Private editCol As Integer = -1
        Private pickPending As Boolean      ' an item was chosen in the open list
        Private syncing As Boolean          ' scrollbars are being set from code
        Private resizeCol As Integer = -1   ' column whose width the mouse drags

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            ' Not a focus container: otherwise Focus() on the grid hands the focus back to the
            ' hidden editor (Mono) and the grid never gets it back after an edit.
            SetStyle(ControlStyles.ContainerControl, False)
            BackColor = SystemColors.Window
            For Each ed As Control In New Control() {txt, dtp}
                HookEditor(ed)
            Next
            AddHandler dtp.ValueChanged, Sub() If editor Is dtp Then Invalidate()
            AddHandler vsb.ValueChanged, Sub() If Not syncing Then ScrollTo(vsb.Value, leftIdx)
            AddHandler hsb.ValueChanged, Sub() If Not syncing Then ScrollTo(topRow, hsb.Value)
            Controls.Add(vsb)
            Controls.Add(hsb)
            Cols = 5
            Rows = 2
        End Sub

        ' Keys the grid acts on even while an editor has the focus.
        Friend Shared Function IsGridKey(keyData As Keys) As Boolean
            Select Case keyData And Not Keys.Shift
                Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    Return True
            End Select
            Return False
        End Function

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return IsGridKey(keyData) OrElse MyBase.IsInputKey(keyData)
        End Function

        ' Every typed character is the grid's, not a menu mnemonic of the form.
        Protected Overrides Function IsInputChar(charCode As Char) As Boolean
            Return True
        End Function

        ' The editor's key and mouse events are raised as the grid's own.
        Private Sub HookEditor(ed As Control)
            ed.Visible = False
            AddHandler ed.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler ed.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler ed.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler ed.MouseClick, Sub(s, e) OnMouseClick(Moved(ed, e))
            AddHandler ed.MouseDoubleClick, Sub(s, e) OnMouseDoubleClick(Moved(ed, e))
            AddHandler ed.LostFocus, Sub() If editor Is ed AndAlso Not ed.ContainsFocus Then EndEdit(True)
            Controls.Add(ed)
        End Sub

        Private Shared Function Moved(ed As Control, e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X + ed.Left, e.Y + ed.Top, e.Delta)
        End Function

#Region "Properties"
        ''' <summary>Row count, header row 0 included. Growing keeps the data; shrinking drops rows
        ''' from the bottom.</summary>
        Public Property Rows As Integer
            Get
                Return rowList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(1, value)
                If editRow >= value Then EndEdit(False)
                While rowList.Count > value
                    rowList.RemoveAt(rowList.Count - 1)
                End While
                While rowList.Count < value
                    rowList.Add(New RowData(colList.Count))
                End While
                ClampActive()
                LayoutChanged()
            End Set
        End Property

        ''' <summary>Column count, column 0 included.</summary>
        Public Property Cols As Integer
            Get
                Return colList.Count
            End Get
            Set(value As Integer)
                value = Math.Max(1, value)
                If editCol >= value Then EndEdit(False)
                While colList.Count > value
                    colList.RemoveAt(colList.Count - 1)
                End While
                While colList.Count < value
                    colList.Add(New Column(Me, If(colList.Count = 0, 40S, 75S)))
                End While
                For Each rd In rowList
                    ReDim Preserve rd.Text(value - 1)
                    ReDim Preserve rd.Locked(value - 1)
                Next
                ClampActive()
                LayoutChanged()
            End Set
        End Property

        ''' <summary>Takes a DataTable (or another list): the header row gets the column names, the
        ''' data starts at row 1, column 1.</summary>
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                EndEdit(False)
                mDataSource = value
                Dim list As System.Collections.IList = If(TypeOf value Is System.ComponentModel.IListSource,
                    DirectCast(value, System.ComponentModel.IListSource).GetList(), TryCast(value, System.Collections.IList))
                If list Is Nothing Then Return
                Dim props = ListBindingHelper.GetListItemProperties(list)
                Rows = 1
                Cols = props.Count + 1
                Rows = list.Count + 1
                For c = 0 To props.Count - 1
                    rowList(0).Text(c + 1) = props(c).Name
                    For r = 0 To list.Count - 1
                        Dim v = props(c).GetValue(list(r))
                        rowList(r + 1).Text(c + 1) = If(v Is Nothing OrElse TypeOf v Is DBNull, NullText, v.ToString())
                    Next
                Next
                Invalidate()
            End Set
        End Property

        Public Shadows Property BorderStyle As BorderStyleEnum
        ''' <summary>Font of the cell text (the inherited Font is used for the header).</summary>
        Public Shadows Property DefaultFont As Font = Control.DefaultFont
        Public Property DisplayRowNumber As Boolean
        Public Property DisplayRowArrow As Boolean
        Public Property MultiSelect As Boolean
        Public Property SelectionMode As SelectionModeEnum
        Public Property NullText As String = ""
        Public Property GridColor As Color = Color.Silver
        Public Property BackColorBkg As Color = SystemColors.AppWorkspace
        Public Property BackColor2 As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property CellBorderColor As Color = Color.Empty
        ' No column uses CheckBox cells, so these are only kept.
        Public Property CheckedImage As Image
        Public Property UncheckedImage As Image

        ''' <summary>Row height in pixels.</summary>
        Public Property DefaultRowHeight As Short
            Get
                Return mRowHeight
            End Get
            Set(value As Short)
                mRowHeight = Math.Max(CShort(8), value)
                LayoutChanged()
            End Set
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return New Cell(Me, actRow, ActiveCol)
            End Get
        End Property

        Public Function Cell(row As Integer, col As Integer) As Cell
            Return New Cell(Me, row, col)
        End Function

        Public Function Column(col As Integer) As Column
            Return colList(col)
        End Function

        Public Function Row(index As Integer) As Row
            Return New Row(Me, index)
        End Function

        ''' <summary>The column's combo list, made on first use.</summary>
        Public Function ComboBox(col As Integer) As Global.FlexCell.ComboBox
            Dim cb As Global.FlexCell.ComboBox = Nothing
            If Not combos.TryGetValue(col, cb) Then
                cb = New Global.FlexCell.ComboBox()
                AddHandler cb.DropDown, Sub() RaiseEvent ComboDropDown(Me, New ComboDropDownEventArgs())
                ' A pick made while the list is open counts when the list closes.
                AddHandler cb.SelectionChangeCommitted, Sub()
                                                            If Not cb.DroppedDown Then ComboPicked(cb) Else pickPending = True
                                                        End Sub
                AddHandler cb.DropDownClosed, Sub()
                                                  If pickPending Then pickPending = False : ComboPicked(cb)
                                              End Sub
                HookEditor(cb)
                combos(col) = cb
            End If
            Return cb
        End Function
#End Region

#Region "Cells"
        Private ReadOnly Property ActiveCol As Integer
            Get
                Return ActiveColOf(actCol)
            End Get
        End Property

        ' -1 stands for the first visible column.
        Private Function ActiveColOf(c As Integer) As Integer
            If c >= 0 Then Return c
            Dim sc = ScrollCols()
            Return If(sc.Count > 0, sc(0), 0)
        End Function

        Friend Function RowLocked(r As Integer) As Boolean()
            Return rowList(r).Locked
        End Function

        Friend Function GetText(r As Integer, c As Integer) As String
            If c = 0 AndAlso r > 0 AndAlso DisplayRowNumber Then Return r.ToString()
            If editor IsNot Nothing AndAlso r = editRow AndAlso c = editCol Then Return EditorText()
            Return If(rowList(r).Text(c), "")
        End Function

        Friend Sub SetText(r As Integer, c As Integer, value As String)
            If value Is Nothing Then value = ""
            If editor IsNot Nothing AndAlso r = editRow AndAlso c = editCol Then SetEditorText(value)
            If If(rowList(r).Text(c), "") = value Then Return
            rowList(r).Text(c) = value
            Invalidate()
            RaiseEvent CellChange(Me, New CellChangeEventArgs(r, c))
        End Sub

        Private Function EditorText() As String
            If editor Is dtp Then Return dtp.Value.ToShortDateString()
            Return editor.Text
        End Function

        Private Sub SetEditorText(value As String)
            If editor Is dtp Then
                Dim d As Date
                dtp.Value = If(Date.TryParse(value, d), d, Date.Today)
            Else
                editor.Text = value
            End If
        End Sub

        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return r > 0 AndAlso c > 0 AndAlso r < Rows AndAlso c < Cols AndAlso colList(c).Visible AndAlso
                Not colList(c).Locked AndAlso Not rowList(r).Locked(c)
        End Function

        Friend Sub DeleteRow(index As Integer)
            EndEdit(True)
            rowList.RemoveAt(index)
            ClampActive()
            LayoutChanged()
        End Sub

        Friend Sub Activate(r As Integer, c As Integer, focus As Boolean)
            Dim same = editor IsNot Nothing AndAlso r = editRow AndAlso c = editCol
            If Not same Then EndEdit(True)
            actRow = r
            actCol = c
            ClampActive()
            EnsureVisible()
            If focus Then
                If editor IsNot Nothing Then editor.Focus() Else Me.Focus()
            End If
        End Sub

        Private Sub ClampActive()
            actRow = If(Rows > 1, Math.Max(1, Math.Min(actRow, Rows - 1)), 0)
            If actCol >= Cols Then actCol = Cols - 1
        End Sub
#End Region

#Region "Editing"
        ' Puts the active cell's editor over it. Typing then goes on through TypeInto.
        Private Sub BeginEdit()
            Dim r = actRow, c = ActiveCol
            If editor IsNot Nothing OrElse Not CanEdit(r, c) Then Return
            Dim col = colList(c)
            Dim text = GetText(r, c)
            Select Case col.CellType
                Case CellTypeEnum.ComboBox
                    editor = ComboBox(c)
                Case CellTypeEnum.Calendar, CellTypeEnum.CalendarCombo, CellTypeEnum.DateTimePicker
                    editor = dtp
                Case Else
                    editor = txt
                    txt.MaxLength = If(col.MaxLength > 0, col.MaxLength, 32767)
                    txt.TextAlign = If(col.Alignment = AlignmentEnum.RightCenter OrElse col.Mask = MaskEnum.Numeric,
                                       HorizontalAlignment.Right, HorizontalAlignment.Left)
            End Select
            editRow = r
            editCol = c
            EnsureVisible()
            SetEditorText(text)
            editor.Font = DefaultFont
            PlaceEditor()
            editor.Visible = True
            editor.BringToFront()
            editor.Focus()
            If editor Is txt Then txt.SelectAll()
            If TypeOf editor Is Global.FlexCell.ComboBox Then CType(editor, Global.FlexCell.ComboBox).SelectAll()
        End Sub

        ' Ends the edit; on commit the text goes into the cell (CellChange if it changed). A pick
        ' (an item index of the combo) also selects that item and raises ComboClick.
        Private Sub EndEdit(commit As Boolean, Optional pick As Integer = -1)
            If editor Is Nothing Then Return
            Dim ed = editor, r = editRow, c = editCol
            Dim text = EditorText()
            editor = Nothing
            editRow = -1
            editCol = -1
            Dim hadFocus = ed.ContainsFocus
            ed.Visible = False
            If hadFocus Then Me.Focus()
            Invalidate()
            If Not commit Then Return
            Dim cb = TryCast(ed, Global.FlexCell.ComboBox)
            If pick >= 0 Then
                text = cb.GetItemText(cb.Items(pick))
                cb.SelectedIndex = pick
            End If
            SetText(r, c, text)
            If pick >= 0 Then RaiseEvent ComboClick(Me, New ComboClickEventArgs())
        End Sub

        Private Sub ComboPicked(cb As Global.FlexCell.ComboBox)
            If editor IsNot cb OrElse cb.SelectedIndex < 0 Then Return
            EndEdit(True, cb.SelectedIndex)
        End Sub

        ' Types one character into the text or combo editor, as the column's Mask and MaxLength
        ' allow, completing against the combo items when AutoComplete is on.
        Private Sub TypeInto(ch As Char)
            Dim cb = TryCast(editor, Global.FlexCell.ComboBox)
            If cb Is Nothing AndAlso editor IsNot txt Then Return
            Dim cur = editor.Text
            Dim s = If(cb IsNot Nothing, cb.SelectionStart, txt.SelectionStart)
            Dim l = If(cb IsNot Nothing, cb.SelectionLength, txt.SelectionLength)
            s = Math.Min(s, cur.Length)
            l = Math.Min(l, cur.Length - s)
            Dim nt = cur.Substring(0, s) & ch & cur.Substring(s + l)
            If Not Accepts(colList(editCol), nt) Then Return
            Dim caret = s + 1
            If cb IsNot Nothing AndAlso cb.AutoComplete AndAlso caret = nt.Length Then
                Dim i = cb.FindString(nt)
                If i >= 0 Then nt = nt & cb.GetItemText(cb.Items(i)).Substring(nt.Length)
            End If
            editor.Text = nt
            If cb IsNot Nothing Then
                cb.SelectionStart = caret
                cb.SelectionLength = nt.Length - caret
            Else
                txt.SelectionStart = caret
                txt.SelectionLength = 0
            End If
        End Sub

        Private Shared Function Accepts(col As Column, text As String) As Boolean
            If col.MaxLength > 0 AndAlso text.Length > col.MaxLength Then Return False
            If col.Mask <> MaskEnum.Numeric Then Return True
            If text.StartsWith("-") Then text = text.Substring(1)
            Dim dot = text.IndexOf("."c)
            If dot >= 0 AndAlso (col.DecimalLength <= 0 OrElse text.Length - dot - 1 > col.DecimalLength) Then Return False
            For Each ch In text.Remove(Math.Max(dot, 0), If(dot >= 0, 1, 0))
                If Not Char.IsDigit(ch) Then Return False
            Next
            Return True
        End Function
#End Region

#Region "Keys and mouse"
        ' KeyDown handlers run first (MyBase raises the event), then the grid acts on the key.
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim cb = TryCast(editor, Global.FlexCell.ComboBox)
            Select Case e.KeyCode
                Case Keys.Escape
                    If editor Is Nothing Then Return
                    EndEdit(False)
                Case Keys.Enter, Keys.Tab
                    Dim r = actRow, c = ActiveCol
                    If cb IsNot Nothing AndAlso cb.DroppedDown Then cb.DroppedDown = False
                    If editor IsNot Nothing Then
                        EndEdit(True, If(cb IsNot Nothing AndAlso e.KeyCode = Keys.Enter, cb.FindStringExact(cb.Text), -1))
                    End If
                    ' A handler that set the focus on another cell (not column 0) keeps it there.
                    If (actRow = r AndAlso ActiveCol = c) OrElse ActiveCol = 0 Then
                        MoveCol(If(e.KeyCode = Keys.Tab AndAlso e.Shift, -1, 1))
                    End If
                Case Keys.Up, Keys.Down
                    If editor Is dtp OrElse (cb IsNot Nothing AndAlso cb.DroppedDown) Then Return
                    Activate(actRow + If(e.KeyCode = Keys.Up, -1, 1), ActiveCol, editor IsNot Nothing)
                Case Keys.Left, Keys.Right
                    If editor IsNot Nothing Then Return
                    MoveCol(If(e.KeyCode = Keys.Left, -1, 1))
                Case Else
                    Return
            End Select
            e.Handled = True
            e.SuppressKeyPress = True
        End Sub

        ' To the next (or previous) visible column; past the last one, to the next row.
        Private Sub MoveCol(dir As Integer)
            Dim r = actRow, c = ActiveCol + dir
            While c > 0 AndAlso c < Cols AndAlso Not colList(c).Visible
                c += dir
            End While
            If c >= Cols AndAlso r < Rows - 1 Then
                r += 1
                c = ActiveColOf(-1)
            End If
            If c > 0 AndAlso c < Cols Then Activate(r, c, ContainsFocus)
        End Sub

        ' Handlers see the typed character first; if they leave it, it starts or goes on with the edit.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse editor Is dtp Then Return
            If editor Is Nothing Then
                If Not ContainsFocus Then Return
                BeginEdit()
                If editor Is Nothing OrElse editor Is dtp Then Return
            End If
            TypeInto(e.KeyChar)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim hit = HitTest(e.Location)
            If hit.Y = 0 AndAlso e.Button = MouseButtons.Left AndAlso hit.X >= 0 AndAlso
               Math.Abs(CellRect(0, hit.X).Right - e.X) <= 3 Then
                resizeCol = hit.X
            End If
            EndEdit(True)
            Me.Focus()
            If hit.Y > 0 AndAlso hit.X >= 0 Then
                Dim again = hit.Y = actRow AndAlso hit.X = ActiveCol
                Activate(hit.Y, hit.X, False)
                Dim t = colList(hit.X).CellType
                If again AndAlso e.Button = MouseButtons.Left AndAlso t <> CellTypeEnum.TextBox Then BeginEdit()
                Invalidate()
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If resizeCol >= 0 Then
                colList(resizeCol).Width = CShort(Math.Max(5, e.X - CellRect(0, resizeCol).X))
            Else
                Dim hit = HitTest(e.Location)
                Cursor = If(hit.Y = 0 AndAlso hit.X >= 0 AndAlso Math.Abs(CellRect(0, hit.X).Right - e.X) <= 3,
                            Cursors.VSplit, Cursors.Default)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            resizeCol = -1
            MyBase.OnMouseUp(e)
        End Sub

        ' Handlers run first; then a double click edits the cell unless they moved the focus away.
        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If editor Is Nothing AndAlso ContainsFocus AndAlso HitTest(e.Location) = New Point(ActiveCol, actRow) Then BeginEdit()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ScrollTo(topRow - Math.Sign(e.Delta) * 3, leftIdx)
        End Sub
#End Region

#Region "Layout and painting"
        ' Visible columns from 1 on; they scroll, column 0 stays.
        Private Function ScrollCols() As List(Of Integer)
            Dim l As New List(Of Integer)
            For c = 1 To colList.Count - 1
                If colList(c).Visible Then l.Add(c)
            Next
            Return l
        End Function

        Private ReadOnly Property FixedWidth As Integer
            Get
                Return If(colList(0).Visible, colList(0).Width, 0)
            End Get
        End Property

        Private ReadOnly Property AreaWidth As Integer
            Get
                Return ClientSize.Width - If(vsb.Visible, vsb.Width, 0)
            End Get
        End Property

        Private ReadOnly Property PageRows As Integer
            Get
                Return Math.Max(1, (ClientSize.Height - If(hsb.Visible, hsb.Height, 0)) \ mRowHeight - 1)
            End Get
        End Property

        ''' <summary>Where cell (r, c) is drawn; empty when it is hidden or scrolled away.</summary>
        Friend Function CellRect(r As Integer, c As Integer) As Rectangle
            If c < 0 OrElse c >= Cols OrElse Not colList(c).Visible OrElse (r > 0 AndAlso r < topRow) Then Return Rectangle.Empty
            Dim x = 0
            If c > 0 Then
                Dim sc = ScrollCols()
                Dim i = sc.IndexOf(c)
                If i < leftIdx Then Return Rectangle.Empty
                x = FixedWidth
                For k = leftIdx To i - 1
                    x += colList(sc(k)).Width
                Next
            End If
            Return New Rectangle(x, If(r = 0, 0, (r - topRow + 1) * mRowHeight), colList(c).Width, mRowHeight)
        End Function

        ' The cell under a point as (X = col, Y = row); -1 where there is none.
        Private Function HitTest(p As Point) As Point
            Dim r = If(p.Y < mRowHeight, 0, topRow + p.Y \ mRowHeight - 1)
            If r >= Rows OrElse p.X >= AreaWidth Then Return New Point(-1, -1)
            For Each c In DisplayedCols()
                Dim rc = CellRect(0, c)
                If p.X >= rc.Left AndAlso p.X < rc.Right Then Return New Point(c, r)
            Next
            Return New Point(-1, r)
        End Function

        Private Function DisplayedCols() As List(Of Integer)
            Dim l As New List(Of Integer)
            If colList(0).Visible Then l.Add(0)
            Dim sc = ScrollCols()
            For i = leftIdx To sc.Count - 1
                l.Add(sc(i))
            Next
            Return l
        End Function

        Friend Sub ColumnChanged()
            EndEdit(True)
            LayoutChanged()
        End Sub

        Private Sub ScrollTo(top As Integer, left As Integer)
            EndEdit(True)
            topRow = top
            leftIdx = left
            LayoutChanged()
        End Sub

        Private Sub EnsureVisible()
            If actRow > 0 Then
                If actRow < topRow Then topRow = actRow
                If actRow >= topRow + PageRows Then topRow = actRow - PageRows + 1
            End If
            Dim sc = ScrollCols()
            Dim i = sc.IndexOf(ActiveCol)
            If i >= 0 Then
                If i < leftIdx Then leftIdx = i
                While leftIdx < i AndAlso CellRect(0, ActiveCol).Right > AreaWidth
                    leftIdx += 1
                End While
            End If
            LayoutChanged()
        End Sub

        ' Clamps the scroll position, sets the scrollbars and repaints.
        Private Sub LayoutChanged()
            If colList.Count = 0 Then Return
            Dim sc = ScrollCols()
            Dim widths = 0
            For Each c In sc
                widths += colList(c).Width
            Next
            Dim needV = False, needH = False
            For pass = 1 To 2
                needH = FixedWidth + widths > ClientSize.Width - If(needV, SystemInformation.VerticalScrollBarWidth, 0)
                needV = Rows * mRowHeight > ClientSize.Height - If(needH, SystemInformation.HorizontalScrollBarHeight, 0)
            Next
            syncing = True
            vsb.Visible = needV
            hsb.Visible = needH
            vsb.SetBounds(ClientSize.Width - SystemInformation.VerticalScrollBarWidth, 0,
                          SystemInformation.VerticalScrollBarWidth, ClientSize.Height - If(needH, SystemInformation.HorizontalScrollBarHeight, 0))
            hsb.SetBounds(0, ClientSize.Height - SystemInformation.HorizontalScrollBarHeight,
                          AreaWidth, SystemInformation.HorizontalScrollBarHeight)
            Dim page = PageRows
            Dim maxTop = Math.Max(1, Rows - page)
            topRow = Math.Max(1, Math.Min(topRow, maxTop))
            Dim maxLeft = sc.Count, fit = 0
            While maxLeft > 0 AndAlso fit + colList(sc(maxLeft - 1)).Width <= AreaWidth - FixedWidth
                fit += colList(sc(maxLeft - 1)).Width
                maxLeft -= 1
            End While
            maxLeft = Math.Max(0, Math.Min(maxLeft, sc.Count - 1))
            leftIdx = Math.Max(0, Math.Min(leftIdx, maxLeft))
            vsb.Minimum = 1
            vsb.Maximum = maxTop + page - 1
            vsb.LargeChange = page
            vsb.Value = topRow
            Dim pageCols = Math.Max(1, sc.Count - maxLeft)
            hsb.Minimum = 0
            hsb.Maximum = maxLeft + pageCols - 1
            hsb.LargeChange = pageCols
            hsb.Value = leftIdx
            syncing = False
            PlaceEditor()
            Invalidate()
        End Sub

        ' Over the edited cell; the single-line TextBox keeps its own height, so it is centred.
        Private Sub PlaceEditor()
            If editor Is Nothing Then Return
            Dim rc = CellRect(editRow, editCol)
            If editor Is txt Then rc = New Rectangle(rc.X + 2, rc.Y + (rc.Height - txt.Height) \ 2, rc.Width - 4, txt.Height)
            editor.Bounds = rc
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            LayoutChanged()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(BackColorBkg)
            Dim shown = DisplayedCols()
            Dim lines As New Pen(If(CellBorderColor.IsEmpty, GridColor, CellBorderColor))
            Dim r = 0
            While r < Rows AndAlso (r = 0 OrElse CellRect(r, 0).Y < ClientSize.Height)
                For Each c In shown
                    Dim rc = CellRect(r, c)
                    If rc.X >= AreaWidth Then Exit For
                    Dim fixedCell = r = 0 OrElse c = 0
                    Dim active = r = actRow AndAlso (c = ActiveCol OrElse (SelectionMode = SelectionModeEnum.ByRow AndAlso Not fixedCell))
                    Dim back = If(fixedCell, SystemColors.Control, If(active, Color.FromArgb(204, 224, 255),
                                  If(Not BackColor2.IsEmpty AndAlso r Mod 2 = 0, BackColor2, BackColor)))
                    Using b As New SolidBrush(back)
                        g.FillRectangle(b, rc)
                    End Using
                    Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis
                    Dim text = GetText(r, c)
                    Dim dummy As Double
                    If fixedCell Then
                        flags = flags Or TextFormatFlags.HorizontalCenter
                    ElseIf colList(c).Alignment = AlignmentEnum.RightCenter OrElse Double.TryParse(text, dummy) Then
                        flags = flags Or TextFormatFlags.Right
                    End If
                    If c = 0 AndAlso r > 0 AndAlso r = actRow AndAlso DisplayRowArrow Then
                        Dim m = rc.Y + rc.Height \ 2
                        g.FillPolygon(Brushes.Black, New Point() {New Point(rc.X + 3, m - 4), New Point(rc.X + 7, m), New Point(rc.X + 3, m + 4)})
                    End If
                    TextRenderer.DrawText(g, text, If(fixedCell, Font, DefaultFont), Rectangle.Inflate(rc, -3, 0), ForeColor, flags)
                    If fixedCell Then
                        ControlPaint.DrawBorder3D(g, rc, Border3DStyle.RaisedInner)
                    Else
                        g.DrawLine(lines, rc.Right - 1, rc.Y, rc.Right - 1, rc.Bottom - 1)
                        g.DrawLine(lines, rc.X, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                    End If
                    If r = actRow AndAlso c = ActiveCol AndAlso Not fixedCell Then
                        g.DrawRectangle(Pens.Black, rc.X, rc.Y, rc.Width - 2, rc.Height - 2)
                    End If
                Next
                r = If(r = 0, topRow, r + 1)
            End While
            lines.Dispose()
            Select Case BorderStyle
                Case BorderStyleEnum.Light3D : ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.SunkenOuter)
                Case BorderStyleEnum.Raised : ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Raised)
                Case BorderStyleEnum.Sunken3D : ControlPaint.DrawBorder3D(g, ClientRectangle, Border3DStyle.Sunken)
            End Select
            MyBase.OnPaint(e)
        End Sub
#End Region

    End Class

End Namespace
