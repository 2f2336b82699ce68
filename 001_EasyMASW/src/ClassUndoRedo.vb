''' <summary>
''' Keeps undo and redo histories as two stacks of cloned states. Add pushes a clone and empties the
''' redo stack. UnDo and ReDo push a clone of the current state onto the opposite stack and pop the
''' stored one. After each call, Change reports whether each stack is non-empty, and callers check
''' those flags because Pop on an empty stack throws.
''' </summary>
Public Class ClassUndoRedo
    Private _StatiPassati As New Stack
    Private _StatiFuturi As New Stack
    Public Class UndoRedoEventArgs
        Inherits EventArgs
        Public ReadOnly CanUnDo As Boolean
        Public ReadOnly CanReDo As Boolean
        Public Sub New(ByVal canUnDO As Boolean, ByVal canRedo As Boolean)
            Me.CanUnDo = canUnDO
            Me.CanReDo = canRedo
        End Sub

    End Class
    Public Event Change(ByVal sender As Object, ByVal e As UndoRedoEventArgs)
    Public Sub Add(ByVal obj)
        _StatiPassati.Push(obj.Clone)
        _StatiFuturi.Clear()

        RaiseEvent Change(Me, New UndoRedoEventArgs(_StatiPassati.Count > 0, _StatiFuturi.Count > 0))

    End Sub
    Public Function [UnDo](ByVal StatoAttuale)
        _StatiFuturi.Push(StatoAttuale.Clone)
        Dim obj As Object = _StatiPassati.Pop
        RaiseEvent Change(Me, New UndoRedoEventArgs(_StatiPassati.Count > 0, _StatiFuturi.Count > 0))
        Return obj
    End Function
    Public Function [ReDo](ByVal StatoAttuale)
        _StatiPassati.Push(StatoAttuale.Clone)
        Dim obj As Object = _StatiFuturi.Pop
        RaiseEvent Change(Me, New UndoRedoEventArgs(_StatiPassati.Count > 0, _StatiFuturi.Count > 0))
        Return obj
    End Function

End Class
