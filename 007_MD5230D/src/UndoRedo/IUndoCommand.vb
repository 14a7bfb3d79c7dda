Namespace UndoRedo
''' <summary>
''' Base Command interface.
''' </summary>
Public Interface IUndoCommand

    ''' <summary>
    ''' Perform the refered method
    ''' </summary>
    Sub Invoke()

    ''' <summary>
    ''' Undo the method invoked
    ''' </summary>
    Sub Undo()
    ''' <summary>
    ''' redo the undone method
    ''' </summary>
    Sub Redo()

End Interface
End Namespace
