Namespace My.Resources

    ''' <summary>
    ''' Stand-in for hidden resource strings asked of My.Resources, whose .resx is not part of this
    ''' source. It decodes nothing: each member gives its own resource name as text.
    ''' </summary>
    Friend Module HiddenResources

        Friend ReadOnly Property HelpFileName1 As String
            Get
                Return NameOf(HelpFileName1)
            End Get
        End Property

        ''' <summary>
        ''' Stand-in for the hidden GeneralText resource strings; each gives its own name as text.
        ''' </summary>
        Friend NotInheritable Class GeneralText

            Friend Shared ReadOnly Property msgUIRSiteUrl As String
                Get
                    Return NameOf(msgUIRSiteUrl)
                End Get
            End Property

        End Class

    End Module

End Namespace
