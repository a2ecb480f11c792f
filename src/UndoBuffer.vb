''' <summary>
''' Holds one saved text snapshot plus its cursor position and selection length.
''' </summary>
Public Class UndoBuffer
    Public undoBuffer As String
    Public lastCursorPos As Integer
    Public lastSelectionLen As Integer
End Class
