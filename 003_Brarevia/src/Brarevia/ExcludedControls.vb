Option Explicit On

Namespace Brarevia

''' <summary>
''' Controls held here are passed over by NetResize.Refresh, which walks this collection through
''' GetEnumerator and compares each entry's GetControl result by reference.
''' </summary>
Public Class ExcludedControls
    Implements System.Collections.IEnumerable

    Private colControls As New List(Of ExcludedControl)

    Public ReadOnly Property Count() As Integer
        Get
            Return colControls.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal nIndex As Integer) As ExcludedControl
        Get
            Return colControls(nIndex)
        End Get
    End Property

    ' An index that is not held leaves the collection unchanged.
    Public Sub Remove(ByVal nIndex As Integer)
        If nIndex >= 0 And nIndex < colControls.Count Then
            ' ReleaseControl runs while the entry still sits at nIndex; RemoveAt then shifts every
            ' later entry down one, so an index taken before a Remove can name another control
            ' afterwards.
            colControls(nIndex).ReleaseControl()
            colControls.RemoveAt(nIndex)
        End If
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New Global.Collections.ExcludedControlsEnumerator(Me)
    End Function

End Class

End Namespace
