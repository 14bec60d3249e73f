''' <summary>
''' Holds no code of its own; the form is only its designer layout.
''' </summary>
Public Class Test

End Class
