''' <summary>
''' Stand-in for hidden strings that AppState uses and whose text is not part of this source.
''' It decodes nothing: each name gives StringResolver's stand-in text for a fixed id chosen here,
''' outside the range of ids the program uses.
''' </summary>
Friend Module HiddenStrings

    Friend ReadOnly String_Days As String = StringResolver.ResolveString(900000001)
    Friend ReadOnly String_Hours As String = StringResolver.ResolveString(900000002)
    Friend ReadOnly String_Min As String = StringResolver.ResolveString(900000003)
    Friend ReadOnly String_Sec As String = StringResolver.ResolveString(900000004)
    Friend ReadOnly String_Log_File As String = StringResolver.ResolveString(900000005)
    Friend ReadOnly msg_ArrayRemoveFail As String = StringResolver.ResolveString(900000006)
    Friend ReadOnly String_bytes As String = StringResolver.ResolveString(900000007)
    Friend ReadOnly String_kB As String = StringResolver.ResolveString(900000008)
    Friend ReadOnly String_MB As String = StringResolver.ResolveString(900000009)
    Friend ReadOnly String_GB As String = StringResolver.ResolveString(900000010)
    Friend ReadOnly String_TB As String = StringResolver.ResolveString(900000011)
    Friend ReadOnly String_Empty As String = StringResolver.ResolveString(900000012)
    Friend ReadOnly String_1byte As String = StringResolver.ResolveString(900000013)
    Friend ReadOnly String_LblBracketOpen As String = StringResolver.ResolveString(900000014)
    Friend ReadOnly String_FormatNumOne As String = StringResolver.ResolveString(900000015)
    Friend ReadOnly String_FormatNumTwo As String = StringResolver.ResolveString(900000016)
    Friend ReadOnly String_AddToHistErr As String = StringResolver.ResolveString(900000017)
    Friend ReadOnly String_OpenLinkErr As String = StringResolver.ResolveString(900000018)
    Friend ReadOnly String_Error As String = StringResolver.ResolveString(900000019)

End Module
