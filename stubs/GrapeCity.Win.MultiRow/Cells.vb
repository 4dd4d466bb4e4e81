' Stand-in for the third-party GrapeCity MultiRow grid (built on DataGridView): the cell types of a template row.
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    ' A template cell. GcMultiRow's indexer hands out a copy bound to one DataGridView cell,
    ' whose Value and Style.ForeColor read and write that cell.
    Public MustInherit Class Cell
        Private _value As Object
        Private _grid As GcMultiRow
        Private _target As DataGridViewCell

        Public Property Name As String
        Public Property Location As Point
        Public Property Size As Size
        Public Property Style As New CellStyle()
        Public Property TabIndex As Integer
        Public Property TabStop As Boolean = True
        Public Property Selectable As Boolean = True

        Public Property Value As Object
            Get
                Return If(_target Is Nothing, _value, FromGrid(_target.Value))
            End Get
            Set(value As Object)
                If _target Is Nothing Then _value = value Else _grid.SetCellValue(_target, value)
            End Set
        End Property

        Friend Function Bind(grid As GcMultiRow, target As DataGridViewCell) As Cell
            Dim c = CType(MemberwiseClone(), Cell)
            c._grid = grid
            c._target = target
            c.Style = New CellStyle(target.Style)
            Return c
        End Function

        Friend Overridable ReadOnly Property CanEnter As Boolean
            Get
                Return Selectable
            End Get
        End Property

        ' Gets the text editor when current; SelectAll: its text starts selected.
        Friend Overridable ReadOnly Property Editable As Boolean
        Friend Overridable ReadOnly Property SelectAll As Boolean

        Friend Overridable Function CreateColumn() As DataGridViewColumn
            Return New DataGridViewTextBoxColumn()
        End Function

        ' A value written from code, as the DataGridView cell holds it; FromGrid is the way back.
        Friend Overridable Function Normalize(value As Object) As Object
            Return value
        End Function

        Friend Overridable Function FromGrid(value As Object) As Object
            Return value
        End Function

        ' Plain text of a value: the editor's first text and CellValidating's FormattedValue.
        Friend Overridable Function ToText(value As Object) As String
            Return If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
        End Function

        ' Editor text to value; old stays when the text does not parse.
        Friend Overridable Function Parse(text As String, old As Object) As Object
            Return text
        End Function
    End Class

    Public Class ColumnHeaderCell
        Inherits Cell

        Public Property FlatStyle As FlatStyle
        Public Property SelectionMode As MultiRowSelectionMode
        Public Property HoverDirection As HoverDirection
        Public Property ResizeMode As ResizeMode
    End Class

    Public Class TextBoxCell
        Inherits Cell

        Public Property HighlightText As Boolean
        Friend Overrides ReadOnly Property Editable As Boolean = True

        Friend Overrides ReadOnly Property SelectAll As Boolean
            Get
                Return HighlightText
            End Get
        End Property
    End Class

    ' Holds a Decimal within Minimum..Maximum, shown with thousands separators if ThousandsSeparator.
    Public Class NumericUpDownCell
        Inherits Cell

        Public Property Minimum As Decimal = Decimal.MinValue
        Public Property Maximum As Decimal = Decimal.MaxValue
        Public Property Increment As Decimal = 1D
        Public Property ThousandsSeparator As Boolean
        Public Property HighlightText As Boolean
        Public Property InterceptArrowKeys As Boolean = True
        Public Property ShowSpinButton As CellButtonVisibility
        Public Property ShowSpinButtonInEditState As Boolean = True
        Friend Overrides ReadOnly Property Editable As Boolean = True

        Friend Overrides ReadOnly Property SelectAll As Boolean
            Get
                Return HighlightText
            End Get
        End Property

        Friend Overrides Function CreateColumn() As DataGridViewColumn
            Dim col As New DataGridViewTextBoxColumn()
            col.DefaultCellStyle.Format = If(ThousandsSeparator, "#,##0", "0")
            Return col
        End Function

        Friend Overrides Function Normalize(value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Return Math.Max(Minimum, Math.Min(Maximum, CDec(value)))
        End Function

        Friend Overrides Function ToText(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return CDec(value).ToString("0.############################", CultureInfo.InvariantCulture)
        End Function

        Friend Overrides Function Parse(text As String, old As Object) As Object
            Dim d As Decimal
            If text.Trim() = "" Then Return Normalize(0D)
            Return If(Decimal.TryParse(text, NumberStyles.Number, CultureInfo.InvariantCulture, d), Normalize(d), old)
        End Function
    End Class

    ' Shown, never entered.
    Public Class LabelCell
        Inherits Cell

        Friend Overrides ReadOnly Property CanEnter As Boolean = False
    End Class

    ' Holds 0 or 1 (a Boolean inside the DataGridView, which paints nothing else). Never toggles itself.
    Public Class CheckBoxCell
        Inherits Cell

        Public Property CheckAlign As ContentAlignment
        Public Property Text As String

        Friend Overrides Function CreateColumn() As DataGridViewColumn
            Return New DataGridViewCheckBoxColumn()
        End Function

        Friend Overrides Function Normalize(value As Object) As Object
            Return value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso CInt(value) <> 0
        End Function

        Friend Overrides Function FromGrid(value As Object) As Object
            Return If(CBool(value), 1, 0)
        End Function

        Friend Overrides Function ToText(value As Object) As String
            Return FromGrid(value).ToString()
        End Function
    End Class

    ' Shows ValueFormat with %1% as the 1-based row number, unless a Value is set. Never entered.
    Public Class RowHeaderCell
        Inherits Cell

        Public Property ShowIndicator As Boolean = True
        Public Property ValueFormat As String
        Friend Overrides ReadOnly Property CanEnter As Boolean = False
    End Class

End Namespace
