''' <summary>
''' The task list's variation types (MainForm, through AppState.VariationTypes). Types keep the
''' order in which they are added, so a type's ID is its index; they are also found by name, which
''' is how saved task files name them.
''' </summary>
Friend Class SessionState

    Public Structure VariationData
        Dim ID As Integer
        Dim VariationName As String
        Dim Description As String
        Dim IsCreatedVariation As Boolean
        Dim IsNumeric As Boolean
        Dim RequiresFirst As Boolean
    End Structure

    Private variations As New List(Of VariationData)

    ''' <summary>
    ''' A name already listed is not added again, so the index of each type stays its ID.
    ''' </summary>
    Public Sub AddVariationType(ByVal name As String, ByVal description As String, ByVal isCreatedVariation As Boolean, ByVal isNumeric As Boolean, ByVal requiresFirst As Boolean)
        If variations.Exists(Function(v) v.VariationName = name) Then Exit Sub

        Dim variation As VariationData
        variation.ID = variations.Count
        variation.VariationName = name
        variation.Description = description
        variation.IsCreatedVariation = isCreatedVariation
        variation.IsNumeric = isNumeric
        variation.RequiresFirst = requiresFirst
        variations.Add(variation)
    End Sub

    Public Function Count() As Integer
        Return variations.Count
    End Function

    Public ReadOnly Property Name(ByVal index As Integer) As String
        Get
            Return variations(index).VariationName
        End Get
    End Property

    Public ReadOnly Property VariationProperty(ByVal index As Integer) As VariationData
        Get
            Return variations(index)
        End Get
    End Property

    ''' <summary>
    ''' An unknown name gives a VariationData whose VariationName is empty.
    ''' </summary>
    Public ReadOnly Property VariationProperty(ByVal name As String) As VariationData
        Get
            For Each variation As VariationData In variations
                If variation.VariationName = name Then Return variation
            Next
            Return New VariationData With {.VariationName = String.Empty}
        End Get
    End Property

End Class
