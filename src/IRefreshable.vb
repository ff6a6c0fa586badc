''' <summary>
''' Contract with one parameterless Refresh method that returns nothing.
''' </summary>
Friend Interface IRefreshable
    Sub Refresh()
End Interface
