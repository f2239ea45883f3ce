''' <summary>
''' Lets types inside this assembly expose a string form through one parameterless function.
''' </summary>
Friend Interface IString
  Function AsString() As String
End Interface
