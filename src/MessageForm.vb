''' <summary>
''' Declares the MessageForm form type, with no members or behavior of its own.
''' </summary>
Public Class MessageForm

End Class
