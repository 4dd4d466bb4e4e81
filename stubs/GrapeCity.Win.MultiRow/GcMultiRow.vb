' Stand-in for the third-party GrapeCity MultiRow grid (built on DataGridView): the grid control.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    ' Template cells become read-only DataGridView columns. This control owns navigation and editing:
    ' the current editable cell gets a TextBox editor; leaving a cell raises CellValidating first.
    Public Class GcMultiRow
        Inherits ContainerControl
        Implements ISupportInitialize

        Private ReadOnly _grid As New InnerGrid(Me)
        Private ReadOnly _editor As New TextBox With {.BorderStyle = BorderStyle.None, .TabStop = False, .Visible = False}
        Private _template As Template
        Private _tabOrder As New List(Of Integer)() ' tab-stop columns by TabIndex
        Private _readOnly As Boolean
        Private _editing As Boolean    ' editor open on the current cell
        Private _dirty As Boolean      ' editor text typed since it was filled
        Private _filling As Boolean
        Private _validating As Boolean
        Private _active As Boolean     ' focus is in the grid (cleared when leaving validates)

        Public Event EditingControlShowing As EventHandler(Of EditingControlShowingEventArgs)
        Public Event CellEnter As EventHandler(Of CellEventArgs)
        Public Event CellContentClick As EventHandler(Of CellEventArgs)
        Public Event CellValidating As EventHandler(Of CellValidatingEventArgs)

        Public Sub New()
            With _grid
                .Dock = DockStyle.Fill
                .ReadOnly = True
                .RowHeadersVisible = False
                .AllowUserToAddRows = False
                .AllowUserToResizeColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .EnableHeadersVisualStyles = False
                .Controls.Add(_editor)
            End With
            AddHandler _editor.TextChanged, Sub() If Not _filling Then _dirty = True
            For Each c As Control In {_grid, _editor}
                AddHandler c.GotFocus, AddressOf Inner_GotFocus
                AddHandler c.LostFocus, AddressOf Inner_LostFocus
            Next
            AddHandler _grid.CellFormatting, AddressOf Grid_CellFormatting
            AddHandler _grid.Scroll, Sub() PlaceEditor()
            Controls.Add(_grid)
            ShortcutKeyManager.Register(SelectionActions.MoveToNextCell, Keys.Tab)
            ShortcutKeyManager.Register(SelectionActions.MoveToPreviousCell, Keys.Shift Or Keys.Tab)
            ShortcutKeyManager.Register(SelectionActions.MoveToPreviousRow, Keys.Up)
            ShortcutKeyManager.Register(SelectionActions.MoveToNextRow, Keys.Down)
        End Sub

        ''' <summary>
        ''' Both bodies are empty in this stub, so designer code between BeginInit and EndInit takes
        ''' effect at once, whereas MultiRow uses the pair to hold back work until initialization
        ''' ends.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region "Properties"
        Public ReadOnly Property ShortcutKeyManager As New ShortcutKeyManager()
        Public ReadOnly Property AlternatingRowsDefaultCellStyle As New CellStyle()
        ''' <summary>
        ''' EditMode is stored only. Here the TextBox editor opens as soon as an editable cell is
        ''' entered, whereas MultiRow's EditOnKeystrokeOrShortcutKey waits for a keystroke or
        ''' shortcut key before editing starts.
        ''' </summary>
        Public Property EditMode As EditMode
        ' Stored only: never a new-row placeholder.
        Public Property AllowUserToAddRows As Boolean
        ''' <summary>
        ''' AllowUserToDeleteRows, AllowUserToResize and AllowUserToZoom are stored only, so users
        ''' can never delete rows, resize or zoom here, while MultiRow honours each flag.
        ''' </summary>
        Public Property AllowUserToDeleteRows As Boolean
        Public Property AllowUserToResize As Boolean
        Public Property AllowUserToZoom As Boolean

        Public Property ScrollBars As ScrollBars
            Get
                Return _grid.ScrollBars
            End Get
            Set(value As ScrollBars)
                _grid.ScrollBars = value
            End Set
        End Property

        ' Stops editing; cells can still be entered and clicked.
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                If value Then HideEditor(False) Else If _active Then ShowEditor()
            End Set
        End Property

        Public Property Template As Template
            Get
                Return _template
            End Get
            Set(value As Template)
                _template = value
                BuildColumns()
            End Set
        End Property

        ' Adds rows holding the template cells' values, or removes rows at the end.
        Public Property RowCount As Integer
            Get
                Return _grid.Rows.Count
            End Get
            Set(value As Integer)
                Dim count = _grid.Rows.Count
                If value < count Then
                    If _grid.CurrentCell IsNot Nothing AndAlso _grid.CurrentCell.RowIndex >= value Then HideEditor(False)
                    If value <= 0 Then _grid.Rows.Clear()
                    For r = _grid.Rows.Count - 1 To Math.Max(value, 0) Step -1
                        _grid.Rows.RemoveAt(r)
                    Next
                ElseIf value > count AndAlso _grid.Columns.Count > 0 Then
                    _grid.Rows.Add(value - count)
                    For r = count To value - 1
                        For Each col As DataGridViewColumn In _grid.Columns
                            _grid(col.Index, r).Value = TemplateOf(col.Index).Normalize(TemplateOf(col.Index).Value)
                        Next
                    Next
                End If
                If _active AndAlso Not _validating Then
                    If Not Settled() Then EnterCurrent() Else If Not _editing Then ShowEditor()
                End If
            End Set
        End Property

        ' The template cell bound to one grid cell.
        Default Public ReadOnly Property Item(rowIndex As Integer, cellName As String) As Cell
            Get
                Dim col = _grid.Columns(cellName)
                Return TemplateOf(col.Index).Bind(Me, _grid(col.Index, rowIndex))
            End Get
        End Property

        Public ReadOnly Property CurrentCell As Cell
            Get
                Dim c = _grid.CurrentCell
                Return If(c Is Nothing, Nothing, Item(c.RowIndex, _grid.Columns(c.ColumnIndex).Name))
            End Get
        End Property

        Public ReadOnly Property CurrentRow As Row
            Get
                Return If(_grid.CurrentCell Is Nothing, Nothing, New Row(_grid.CurrentCell.RowIndex))
            End Get
        End Property

        ' Leaves the current cell (validating it) for the given one.
        Public WriteOnly Property CurrentCellPosition As CellPosition
            Set(value As CellPosition)
                ' This property is write-only in this stub, unlike MultiRow, where it can also be
                ' read.
                If ValidateCurrent() AndAlso value.RowIndex < RowCount Then SetCurrent(value.RowIndex, _grid.Columns(value.CellName).Index)
            End Set
        End Property

        ' The TextBox editing the current cell, or Nothing.
        Public ReadOnly Property EditingControl As Control
            Get
                Return If(_editing, _editor, Nothing)
            End Get
        End Property
#End Region

#Region "Editing"
        ' Stores typed text in the current cell and closes the editor.
        Public Sub EndEdit()
            HideEditor(True)
        End Sub

        Public Shadows Function Focus() As Boolean
            Return If(_editing, _editor.Focus(), _grid.Focus())
        End Function

        Friend Sub SetCellValue(target As DataGridViewCell, value As Object)
            target.Value = TemplateOf(target.ColumnIndex).Normalize(value)
            Dim c = _grid.CurrentCell
            If _editing AndAlso c.RowIndex = target.RowIndex AndAlso c.ColumnIndex = target.ColumnIndex Then FillEditor()
        End Sub

        Private Function TemplateOf(columnIndex As Integer) As Cell
            Return CType(_grid.Columns(columnIndex).Tag, Cell)
        End Function

        Private Sub ShowEditor()
            Dim c = _grid.CurrentCell
            If c Is Nothing OrElse _readOnly OrElse Not TemplateOf(c.ColumnIndex).Editable Then
                If Not _grid.Focused Then _grid.Focus()
                Return
            End If
            Dim style = c.InheritedStyle
            _editor.Font = style.Font
            _editor.TextAlign = If(style.Alignment = DataGridViewContentAlignment.MiddleRight, HorizontalAlignment.Right, HorizontalAlignment.Left)
            _editor.ImeMode = TemplateOf(c.ColumnIndex).Style.ImeMode
            FillEditor()
            _editing = True
            PlaceEditor()
            RaiseEvent EditingControlShowing(Me, New EditingControlShowingEventArgs(_editor))
            _editor.Visible = True
            _editor.Focus()
            If TemplateOf(c.ColumnIndex).SelectAll Then _editor.SelectAll() Else _editor.Select(_editor.TextLength, 0)
        End Sub

        Private Sub FillEditor()
            Dim c = _grid.CurrentCell
            _filling = True
            _editor.Text = TemplateOf(c.ColumnIndex).ToText(c.Value)
            _filling = False
            _dirty = False
        End Sub

        Private Sub PlaceEditor()
            If Not _editing Then Return
            Dim c = _grid.CurrentCell
            Dim r = _grid.GetCellDisplayRectangle(c.ColumnIndex, c.RowIndex, False)
            _editor.SetBounds(r.X + 2, r.Y + Math.Max(0, (r.Height - _editor.Height) \ 2), Math.Max(0, r.Width - 4), 0, BoundsSpecified.Location Or BoundsSpecified.Width)
        End Sub

        Private Sub HideEditor(commit As Boolean)
            If Not _editing Then Return
            Dim c = _grid.CurrentCell
            _editing = False
            If commit AndAlso _dirty Then c.Value = TemplateOf(c.ColumnIndex).Parse(_editor.Text, c.Value)
            _dirty = False
            If _active AndAlso _editor.Focused Then _grid.Focus()
            _editor.Visible = False
        End Sub
#End Region

#Region "Navigation"
        ' Raises CellValidating; unless cancelled, stores typed text. A cell current while focus is
        ' elsewhere was validated when focus left.
        Private Function ValidateCurrent(Optional leaving As Boolean = False) As Boolean
            Dim c = _grid.CurrentCell
            If c Is Nothing OrElse _validating OrElse Not TemplateOf(c.ColumnIndex).CanEnter Then Return True
            If Not (leaving OrElse _active OrElse _editing) Then Return True
            Dim t = TemplateOf(c.ColumnIndex)
            Dim e As New CellValidatingEventArgs(c.RowIndex, t.Name, If(_editing, _editor.Text, t.ToText(c.Value)))
            _validating = True
            Try
                RaiseEvent CellValidating(Me, e)
            Finally
                _validating = False
            End Try
            If e.Cancel Then
                If Not _editing AndAlso _active Then ShowEditor()
                Return False
            End If
            HideEditor(True)
            Return True
        End Function

        ' Makes (row, col) current without validating; entered if focus is in the grid.
        Private Sub SetCurrent(row As Integer, col As Integer)
            HideEditor(False)
            _grid.CurrentCell = _grid(col, row)
            If _active Then EnterCurrent()
        End Sub

        ' Settles on an enterable cell, opens the editor, raises CellEnter.
        Private Sub EnterCurrent()
            Dim c = _grid.CurrentCell
            If Not Settled() Then
                If RowCount > 0 AndAlso _tabOrder.Count > 0 Then SetCurrent(If(c Is Nothing, 0, c.RowIndex), _tabOrder(0))
                Return
            End If
            If Not _editing Then ShowEditor()
            RaiseEvent CellEnter(Me, New CellEventArgs(c.RowIndex, TemplateOf(c.ColumnIndex).Name))
        End Sub

        Private Function Settled() As Boolean
            Return _grid.CurrentCell IsNot Nothing AndAlso TemplateOf(_grid.CurrentCell.ColumnIndex).CanEnter
        End Function

        Friend Sub MoveToFirst()
            If ValidateCurrent() AndAlso RowCount > 0 AndAlso _tabOrder.Count > 0 Then SetCurrent(0, _tabOrder(0))
        End Sub

        ' Next/previous tab-stop cell by TabIndex, wrapping rows; found after validating (which may add rows).
        Friend Sub MoveCell(forward As Boolean)
            If Not ValidateCurrent() OrElse _tabOrder.Count = 0 OrElse RowCount = 0 Then Return
            Dim c = _grid.CurrentCell
            If c Is Nothing Then
                SetCurrent(0, _tabOrder(0))
                Return
            End If
            Dim key = TabKey(c.ColumnIndex)
            Dim cols = If(forward, _tabOrder, Enumerable.Reverse(_tabOrder))
            For Each col In cols
                If If(forward, TabKey(col) > key, TabKey(col) < key) Then
                    SetCurrent(c.RowIndex, col)
                    Return
                End If
            Next
            Dim r = c.RowIndex + If(forward, 1, -1)
            If r >= 0 AndAlso r < RowCount Then SetCurrent(r, cols.First())
        End Sub

        Friend Sub MoveRow(delta As Integer)
            If Not ValidateCurrent() Then Return
            Dim c = _grid.CurrentCell
            If c IsNot Nothing AndAlso c.RowIndex + delta >= 0 AndAlso c.RowIndex + delta < RowCount Then SetCurrent(c.RowIndex + delta, c.ColumnIndex)
        End Sub

        Private Function TabKey(col As Integer) As Long
            Return CLng(TemplateOf(col).TabIndex) * 100000 + TemplateOf(col).Location.X
        End Function

        ' A click enters the cell; on a check box it raises CellContentClick (never toggles it).
        Friend Sub CellMouseDown(row As Integer, col As Integer)
            Dim t = TemplateOf(col)
            If Not t.CanEnter Then Return
            Dim c = _grid.CurrentCell
            If c Is Nothing OrElse c.RowIndex <> row OrElse c.ColumnIndex <> col Then
                If Not ValidateCurrent() OrElse row >= RowCount Then Return
                SetCurrent(row, col)
            End If
            If Not _active Then Focus()
            If TypeOf t Is CheckBoxCell Then RaiseEvent CellContentClick(Me, New CellEventArgs(row, t.Name))
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            Dim action = ShortcutKeyManager.Find(keyData)
            If action Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
            action.Execute(Me)
            Return True
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Focus()
        End Sub

        ' Focus arriving enters the current cell (not when a CellValidating handler pulls it back).
        Private Sub Inner_GotFocus(sender As Object, e As EventArgs)
            If _validating Then Return
            If Not _active Then
                _active = True
                EnterCurrent()
            ElseIf sender Is _grid AndAlso _editing Then
                _editor.Focus()
            End If
        End Sub

        ' Focus leaving the grid validates the current cell; Cancel keeps focus here.
        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            MyBase.OnValidating(e)
            If Not _active OrElse _validating Then Return
            _active = False
            If ValidateCurrent(True) Then Return
            _active = True
            e.Cancel = True
        End Sub

        ' Mono raises no Validating when focus moves to a container (e.g. a UserControl) on the form.
        Private Sub Inner_LostFocus(sender As Object, e As EventArgs)
            Dim form = FindForm()
            If Not _active OrElse _validating OrElse ContainsFocus OrElse form Is Nothing OrElse Not form.ContainsFocus Then Return
            _active = False
            If ValidateCurrent(True) Then Return
            _active = True
            If _editing Then _editor.Focus() Else ShowEditor()
        End Sub
#End Region

#Region "Layout"
        ' One column per row cell by Location.X, headed by the column-header cell at the same X.
        Private Sub BuildColumns()
            _grid.Rows.Clear()
            _grid.Columns.Clear()
            _tabOrder.Clear()
            If _template Is Nothing Then Return
            Dim headers = _template.ColumnHeaders.SelectMany(Function(s) s.Cells).ToList()
            For Each t In _template.Row.Cells.OrderBy(Function(x) x.Location.X)
                Dim col = t.CreateColumn()
                col.Name = t.Name
                col.Tag = t
                col.Width = t.Size.Width
                col.SortMode = DataGridViewColumnSortMode.NotSortable
                Dim style = t.Style.ToGridStyle()
                style.Format = col.DefaultCellStyle.Format
                style.Font = FitFont(style.Font, _template.Row.Height)
                col.DefaultCellStyle = style
                Dim h = headers.FirstOrDefault(Function(x) x.Location.X = t.Location.X)
                If h IsNot Nothing Then
                    col.HeaderText = h.ToText(h.Value)
                    col.HeaderCell.Style = h.Style.ToGridStyle()
                End If
                _grid.Columns.Add(col)
            Next
            _tabOrder = (From col As DataGridViewColumn In _grid.Columns
                         Where TemplateOf(col.Index).CanEnter AndAlso TemplateOf(col.Index).TabStop
                         Order By TabKey(col.Index) Select col.Index).ToList()
            If _template.ColumnHeaders.Count > 0 Then _grid.ColumnHeadersHeight = _template.ColumnHeaders.Max(Function(s) s.Height)
            If _template.Row.Height > 0 Then _grid.RowTemplate.Height = _template.Row.Height
        End Sub

        ' Mono's DataGridView draws no text taller than about Row.Height - 5 (a substituted font can be).
        Private Shared Function FitFont(font As Font, rowHeight As Integer) As Font
            Do While font IsNot Nothing AndAlso rowHeight > 0 AndAlso font.Height > rowHeight - 5 AndAlso font.Size > 6
                font = New Font(font.FontFamily, font.Size - 0.25F, font.Style, font.Unit, font.GdiCharSet)
            Loop
            Return font
        End Function

        ' Row numbers in empty row-header cells; alternating row colour.
        Private Sub Grid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim header = TryCast(TemplateOf(e.ColumnIndex), RowHeaderCell)
            If header IsNot Nothing Then
                If Not String.IsNullOrEmpty(header.ToText(e.Value)) Then Return
                e.Value = If(header.ValueFormat, "%1%").Replace("%1%", (e.RowIndex + 1).ToString())
                e.FormattingApplied = True
                Return
            End If
            ' Only the first gradient colour is used, as a flat back colour on odd rows, and the
            ' alternating style's BackColor and font are ignored. MultiRow paints the gradient
            ' itself and applies the alternating style's other settings.
            Dim colors = AlternatingRowsDefaultCellStyle.GradientColors
            If e.RowIndex Mod 2 = 1 AndAlso colors IsNot Nothing AndAlso colors.Length > 0 Then e.CellStyle.BackColor = colors(0)
        End Sub
#End Region

        ' Cell clicks go to the owner; the DataGridView's own key handling is off.
        Private Class InnerGrid
            Inherits DataGridView

            Private ReadOnly _owner As GcMultiRow

            Public Sub New(owner As GcMultiRow)
                _owner = owner
            End Sub

            Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
                Dim hit = HitTest(e.X, e.Y)
                If hit.Type <> DataGridViewHitTestType.Cell Then
                    MyBase.OnMouseDown(e)
                ElseIf e.Button = MouseButtons.Left Then
                    _owner.CellMouseDown(hit.RowIndex, hit.ColumnIndex)
                End If
            End Sub

            Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
                Return False
            End Function
        End Class

    End Class

End Namespace
