''' <summary>
''' Indexes each key string by the files it appears in and the line numbers in each file. POS maps a
''' key to a POSContext, whose SortedList maps a file name to an ArrayList of line numbers; each Add
''' creates the inner entry the first time and appends to it after that.
''' </summary>
Public Class POSContext
    Public files As SortedList

    Public Sub New(ByVal fname As String, ByVal lno As Integer)
        files = New SortedList()
        Dim ln As New ArrayList
        ln.Add(lno)
        files.Add(fname, ln)
    End Sub

    Public Sub New()
        files = New SortedList
    End Sub

    Public Sub Add(ByVal fname As String, ByVal lno As Integer)
        If (files.Contains(fname)) Then
            Dim ln As ArrayList
            ln = files.Item(fname)
            ' Numbers are appended in call order with no duplicate check, so adding the same line
            ' twice stores it twice.
            ln.Add(lno)
        Else
            Dim ln As New ArrayList
            ln.Add(lno)
            files.Add(fname, ln)
        End If
    End Sub
End Class


Public Class POS
    Public pos As SortedList

    Public Sub New(ByVal ps As String, ByVal lno As Integer, ByVal fname As String)
        pos = New SortedList()
        pos.Add(ps, New POSContext(fname, lno))
    End Sub

    Public Sub New()
        pos = New SortedList()
    End Sub

    Public Sub Add(ByVal ps As String, ByVal lno As Integer, ByVal fname As String)
        If (pos.Contains(ps)) Then
            Dim cont As POSContext
            cont = pos.Item(ps)
            cont.Add(fname, lno)
        Else
            pos.Add(ps, New POSContext(fname, lno))
        End If
    End Sub
End Class
