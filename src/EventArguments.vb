''' <summary>
''' Nests two EventArgs subclasses inside one container class; both carry a writable Handled flag
''' that starts False, and the resize one also carries a requested Size.
''' </summary>
Public Class EventArguments
  Public Class PayLineAboutToResizeEventArgs
    Inherits EventArgs
    Private _handled As Boolean = False
    ''' <summary>
    ''' Starts as a zero-by-zero size until a value is assigned.
    ''' </summary>
    Private _requestedSize As New Size(0, 0)
    Public Property RequestedSize() As Size
      Get
        Return _requestedSize
      End Get
      Set
        _requestedSize = Value
      End Set
    End Property
    Public Property Handled() As Boolean
      Get
        Return _handled
      End Get
      Set
        _handled = Value
      End Set
    End Property
  End Class

  Public Class PayLineUnitBaseChangingEventArgs
    Inherits EventArgs
    Private _handled As Boolean = False
    Public Property Handled() As Boolean
      Get
        Return _handled
      End Get
      Set
        _handled = Value
      End Set
    End Property
  End Class
End Class
