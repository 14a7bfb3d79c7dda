Namespace UndoRedo
''' <summary>
''' UndoMementoCommand
''' </summary>
Public NotInheritable Class UndoMementoCommand(Of T1)
    Implements IUndoCommand

    Private _memento As UndoMemento(Of T1)
    Private _prev As T1
    Private _next As T1

    ''' <summary>
    ''' Create a command from the previous and next {IUndoMemento<T1>} mementos.
    ''' </summary>
    Public Sub New(ByVal prev As UndoMemento(Of T1), ByVal [next] As UndoMemento(Of T1))
        ' Only prev is kept as the target. Next gives just its data. Undo and Redo use _memento
        ' unchecked, so prev must not be Nothing.
        If prev IsNot Nothing Then
            ' Get previous memento data.
            _memento = prev
            _prev = prev.MementoData
        End If
        If [next] IsNot Nothing Then
            ' Set next memento data.
            _next = [next].MementoData
        End If
    End Sub

    Private Sub Invoke() Implements IUndoCommand.Invoke
        If _memento IsNot Nothing Then
            ' Save previous memento data.
            _prev = _memento.MementoData
            ' With no next data, Invoke leaves the target unchanged.
            If _next IsNot Nothing Then
                ' Set nex memento data.
                _memento.SetMemento(_next)
            End If
        End If
    End Sub

    Private Sub Undo() Implements IUndoCommand.Undo
        ' Set previous memento data.
        _memento.SetMemento(_prev)
    End Sub

    Private Sub Redo() Implements IUndoCommand.Redo
        ' Set next memento data.
        _memento.SetMemento(_next)
    End Sub
End Class
End Namespace
