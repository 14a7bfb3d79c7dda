Imports MD5230D.UndoRedo

''' <summary>
''' UndoMemento for {ArrayList<Object>} type.
''' </summary>
Public NotInheritable Class UndoArrayListMemento
    Inherits UndoMemento(Of ArrayList)

#Region "Additional Variables"
    Private mFrmProgram As FrmProgram
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Create a memento holding the given {ArrayList<Object>} object.
    ''' </summary>
    Public Sub New(ByVal mementoData As ArrayList, ByVal frm As FrmProgram)
        ' Initialize MementoData.
        Me.MementoData = mementoData
        mFrmProgram = frm
    End Sub
#End Region

#Region "Public Members"

#Region "IUndoMemento<ArrayList> Members"
    ''' <summary>
    ''' Set memento data according to a prev Object.
    ''' </summary>
    Public Overrides Sub SetMemento(ByVal mementoData As ArrayList)
        ' A Nothing argument is ignored and the memento keeps its current data.
        If mementoData IsNot Nothing Then
            ' Cloned so that later edits to the caller's list do not change the stored state.
            ' ArrayList.Clone is shallow, so the elements are still shared.
            Me.MementoData = CType(mementoData.Clone, ArrayList)
            ' gArray gets its own clone, separate from MementoData, so the two never share one
            ' list.
            gArray = CType(mementoData.Clone, ArrayList)
        End If
    End Sub
#End Region

#End Region

End Class
