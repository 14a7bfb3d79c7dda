Namespace UndoRedo
''' <summary>
''' Base Memento generic abstract class.
''' </summary>
Public MustInherit Class UndoMemento(Of T1)


    ''' <summary>
    ''' Set memento data according to an Object.
    ''' </summary>
    Public MustOverride Sub SetMemento(ByVal _mementoData As T1)

    ''' <summary>
    ''' Get/Set current memento T1 data.
    ''' </summary>
    Public Property MementoData() As T1
        Get
            Return m_MementoData
        End Get
        Protected Set(ByVal value As T1)
            ' Only subclasses can replace the data. Until then it holds the default of T1.
            m_MementoData = value
        End Set
    End Property
    Private m_MementoData As T1
End Class
End Namespace
