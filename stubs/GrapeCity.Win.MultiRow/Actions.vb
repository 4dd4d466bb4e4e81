' Stand-in for the third-party GrapeCity MultiRow grid (built on DataGridView): cell positions, event arguments and keyboard actions.
Imports System.Windows.Forms

Namespace GrapeCity.Win.MultiRow

    Public Class CellPosition
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property CellName As String

        Public Sub New(rowIndex As Integer, cellName As String)
            Me.RowIndex = rowIndex
            Me.CellName = cellName
        End Sub
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property CellName As String

        Public Sub New(rowIndex As Integer, cellName As String)
            Me.RowIndex = rowIndex
            Me.CellName = cellName
        End Sub
    End Class

    ' FormattedValue: the editor's text, or the unformatted value when not in edit.
    Public Class CellValidatingEventArgs
        Inherits CellEventArgs

        Public ReadOnly Property FormattedValue As Object
        Public Property Cancel As Boolean

        Public Sub New(rowIndex As Integer, cellName As String, formattedValue As Object)
            MyBase.New(rowIndex, cellName)
            Me.FormattedValue = formattedValue
        End Sub
    End Class

    Public Class EditingControlShowingEventArgs
        Inherits EventArgs

        Public ReadOnly Property Control As Control

        Public Sub New(control As Control)
            Me.Control = control
        End Sub
    End Class

    ' A move of the current cell; leaving a cell raises CellValidating first.
    Public Class SelectionAction
        Private ReadOnly _run As Action(Of GcMultiRow)

        Friend Sub New(run As Action(Of GcMultiRow))
            _run = run
        End Sub

        Public Sub Execute(target As GcMultiRow)
            _run(target)
        End Sub
    End Class

    Public NotInheritable Class SelectionActions
        Private Sub New()
        End Sub

        Public Shared ReadOnly MoveToFirstCell As New SelectionAction(Sub(g) g.MoveToFirst())
        Public Shared ReadOnly MoveToNextCell As New SelectionAction(Sub(g) g.MoveCell(True))
        ''' <summary>
        ''' In this stub MoveToPreviousCell, like MoveToNextRow below, is Friend and cannot be used
        ''' outside the assembly, unlike GrapeCity MultiRow, where SelectionActions exposes both
        ''' publicly.
        ''' </summary>
        Friend Shared ReadOnly MoveToPreviousCell As New SelectionAction(Sub(g) g.MoveCell(False))
        Public Shared ReadOnly MoveToPreviousRow As New SelectionAction(Sub(g) g.MoveRow(-1))
        Friend Shared ReadOnly MoveToNextRow As New SelectionAction(Sub(g) g.MoveRow(1))
    End Class

    ' Keys bound to actions, looked up before any other key handling.
    Public Class ShortcutKeyManager
        Private ReadOnly _keys As New Dictionary(Of Keys, SelectionAction)()

        Public Sub Register(action As SelectionAction, key As Keys)
            _keys(key) = action
        End Sub

        Friend Function Find(key As Keys) As SelectionAction
            Dim action As SelectionAction = Nothing
            _keys.TryGetValue(key, action)
            Return action
        End Function
    End Class

End Namespace
