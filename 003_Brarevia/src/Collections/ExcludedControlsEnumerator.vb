Namespace Collections
''' <summary>
''' Walks an ExcludedControls collection by index for For Each loops. The position starts before the
''' first item, MoveNext moves it forward, and Current reads the item at that position. Dispose
''' drops the collection reference once, and later calls do nothing.
''' </summary>
Friend Class ExcludedControlsEnumerator
    Implements System.Collections.IEnumerator, IDisposable

    Private colControls As Brarevia.ExcludedControls = Nothing
    ''' <summary>
    ''' Starts at -1 so that the first MoveNext lands on index 0.
    ''' </summary>
    Private posicion As Integer = -1
    Private disposed As Boolean = False

    Public Sub New(ByVal oExcludedControls As Brarevia.ExcludedControls)
        colControls = oExcludedControls
    End Sub

    Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
        Get
            Return Me.colControls(posicion)
        End Get
    End Property

    'Avanza al siguiente índice.  
    'Devuelve False si ya ha alcanzado el final de la lista.  
    Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
        posicion += 1
        ' Compared with Count on every call, so further calls after the end keep returning False.
        If posicion >= colControls.Count Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Sub Reset() Implements System.Collections.IEnumerator.Reset

    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not disposed Then
            disposed = True
            colControls = Nothing
            GC.SuppressFinalize(Me)
        End If
    End Sub
End Class
End Namespace
