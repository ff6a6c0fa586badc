''' <summary>
''' Iteration contract: MoveNext returns a Boolean, GetCurrent returns an untyped Object, and Reset
''' takes no arguments.
''' </summary>
Friend Interface ICursor

    Function MoveNext() As Boolean

    Function GetCurrent() As Object

    Sub Reset()

End Interface
