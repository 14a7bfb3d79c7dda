' Keeps an undo history of IUndoCommand objects in two stacks: Invoke runs a command, pushes it
' for undo and discards the redo history, Undo and Redo move the top command between the stacks
' after calling its matching method, and Refresh empties both.
Namespace UndoRedo
''' <summary>
''' A Command Manager manages undo and redo stacks for the method history
''' </summary>
Public NotInheritable Class UndoCommandManager

#Region "Variables"
    Private _maxStack As Integer = Integer.MaxValue
    Private _undoStack As New Stack(Of IUndoCommand)()
    Private _redoStack As New Stack(Of IUndoCommand)()
#End Region

#Region "Constructor"
    Public Sub New()
    End Sub

    Public Sub New(ByVal maxStack As Integer)
        Me.New()
        _maxStack = maxStack
    End Sub
#End Region

#Region "Process Command Methods"
    Public Function Invoke(ByVal command As IUndoCommand) As Boolean
        command.Invoke()
        _redoStack.Clear()
        _undoStack.Push(command)
        ' Drop the oldest entries once the history exceeds the maximum size.
        If _undoStack.Count > _maxStack Then
            ' ToArray lists newest first, so resizing keeps the newest entries and reversing lets
            ' the Stack constructor push oldest first; with max 2 and A, B, C this gives [C,B,A],
            ' then [C,B], then [B,C], leaving C on top.
            Dim items As IUndoCommand() = _undoStack.ToArray()
            Array.Resize(items, Math.Max(_maxStack, 0))
            Array.Reverse(items)
            _undoStack = New Stack(Of IUndoCommand)(items)
        End If

        Return True
    End Function

    Public Sub Undo()
        If _undoStack.Count = 0 Then
            Exit Sub
        End If

        Dim c As IUndoCommand = _undoStack.Pop()
        c.Undo()
        _redoStack.Push(c)
    End Sub

    Public Sub Redo()
        If _redoStack.Count = 0 Then
            Exit Sub
        End If

        Dim c As IUndoCommand = _redoStack.Pop()
        c.Redo()
        _undoStack.Push(c)
    End Sub

    Public Sub Refresh()
        _undoStack.Clear()
        _redoStack.Clear()
    End Sub
#End Region

End Class
End Namespace
