''' <summary>
''' Signature of a parameterless function that returns a password string when called.
''' </summary>
Public Delegate Function PasswordDelegate() As String
