''' <summary>
''' Declares the public class ContextForm, adding no members of its own here.
''' </summary>
Public Class ContextForm

End Class
