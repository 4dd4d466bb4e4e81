' Stand-in for the third-party GrapeCity MultiRow grid (built on DataGridView): the row layout a grid is built from, and styles.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    ' A Component, so designer partials can override Dispose(Boolean).
    Public Class Template
        Inherits Component

        Public ReadOnly Property Row As New Row()
        Public ReadOnly Property ColumnHeaders As New List(Of ColumnHeaderSection)()
        Public Property Width As Integer
        Public Property Height As Integer
    End Class

    ' The template row, or (GcMultiRow.CurrentRow) a grid row's Index.
    Public Class Row
        Public ReadOnly Property Cells As New List(Of Cell)()
        Public ReadOnly Property Index As Integer
        ''' <summary>
        ''' Row borders are stored only and never drawn in this stub, whereas MultiRow draws the
        ''' lines set here.
        ''' </summary>
        Public Property Border As Border
        Public Property Height As Integer
        Public Property Width As Integer

        Friend Sub New(Optional index As Integer = -1)
            Me.Index = index
        End Sub
    End Class

    Public Class ColumnHeaderSection
        Public ReadOnly Property Cells As New List(Of Cell)()
        Public Property Name As String
        Public Property Height As Integer
        Public Property Width As Integer
    End Class

    Public Class Line
        Public ReadOnly Property Style As LineStyle
        Public ReadOnly Property Color As Color

        Public Sub New(style As LineStyle, color As Color)
            Me.Style = style
            Me.Color = color
        End Sub
    End Class

    Public Class Border
        Public Property Left As Line
        Public Property Right As Line
        Public Property Top As Line
        Public Property Bottom As Line
    End Class

    ' Colours, font and alignment reach the DataGridView; the rest is stored only.
    Public Class CellStyle
        Private ReadOnly _target As DataGridViewCellStyle
        Private _foreColor As Color

        Public Sub New()
        End Sub

        ' The style of one grid cell: ForeColor writes through.
        Friend Sub New(target As DataGridViewCellStyle)
            _target = target
            _foreColor = target.ForeColor
        End Sub

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                If _target IsNot Nothing Then _target.ForeColor = value
            End Set
        End Property

        Public Property BackColor As Color
        Public Property DisabledForeColor As Color
        Public Property Font As Font
        Public Property Border As Border
        Public Property TextAlign As MultiRowContentAlignment
        Public Property ImageAlign As MultiRowContentAlignment
        Public Property ImeMode As ImeMode
        Public Property ImeSentenceMode As ImeSentenceMode
        Public Property TextAngle As Single
        Public Property TextEffect As TextEffect
        Public Property TextImageRelation As MultiRowTextImageRelation
        Public Property TextIndent As Integer
        Public Property WordWrap As MultiRowTriState
        Public Property GradientColors As Color()
        Public Property GradientDirection As GradientDirection
        Public Property GradientStyle As GradientStyle

        Friend Function ToGridStyle() As DataGridViewCellStyle
            Dim s As New DataGridViewCellStyle()
            If Not BackColor.IsEmpty Then s.BackColor = BackColor
            If Not ForeColor.IsEmpty Then s.ForeColor = ForeColor
            If Font IsNot Nothing Then s.Font = Font
            If TextAlign <> 0 Then s.Alignment = CType(TextAlign, DataGridViewContentAlignment)
            Return s
        End Function
    End Class

End Namespace
