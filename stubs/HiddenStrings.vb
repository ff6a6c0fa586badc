''' <summary>
''' Stand-in for hidden strings that AppState uses and whose text is not part of this source
''' (MainMod holds no plain twin of them). It decodes nothing: each name gives StringResolver's
''' stand-in text for a fixed id chosen here, outside the range of ids the program uses.
''' </summary>
Friend Module HiddenStrings

    Friend ReadOnly String_Days As String = StringResolver.ResolveString(900000001)
    Friend ReadOnly String_Hours As String = StringResolver.ResolveString(900000002)
    Friend ReadOnly String_Min As String = StringResolver.ResolveString(900000003)
    Friend ReadOnly String_Sec As String = StringResolver.ResolveString(900000004)
    Friend ReadOnly String_Log_File As String = StringResolver.ResolveString(900000005)
    Friend ReadOnly msg_ArrayRemoveFail As String = StringResolver.ResolveString(900000006)

End Module
