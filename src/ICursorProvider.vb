''' <summary>
''' Hands out an ICursor through its single GetCursor function.
''' </summary>
Friend Interface ICursorProvider
    Function GetCursor() As ICursor
End Interface
