' Declares integer constants matching the Windows shell API: error codes returned by ShellExecute
' and mask flags for the fMask field of SHELLEXECUTEINFO.
Imports System.ComponentModel

Public Enum ShellExecuteErrors As Integer
    SE_ERR_FNF = 2
    SE_ERR_PNF = 3
    SE_ERR_ACCESSDENIED = 5
    SE_ERR_OOM = 8
    SE_ERR_DLLNOTFOUND = 32
    SE_ERR_SHARE = 26
    SE_ERR_ASSOCINCOMPLETE = 27
    SE_ERR_DDETIMEOUT = 28
    SE_ERR_DDEFAIL = 29
    SE_ERR_DDEBUSY = 30
    SE_ERR_NOASSOC = 31
End Enum

Public Enum ShellExecuteInfoFlags As Integer
    SEE_MASK_CLASSNAME = 1
    SEE_MASK_CLASSKEY = 3
    SEE_MASK_IDLIST = 4
    SEE_MASK_INVOKEIDLIST = 12
    SEE_MASK_ICON = 16
    SEE_MASK_HOTKEY = 32
    SEE_MASK_NOCLOSEPROCESS = 64
    SEE_MASK_CONNECTNETDRV = 128
    ''' <summary>
    ''' SEE_MASK_NOASYNC and SEE_MASK_FLAG_DDEWAIT share the value 256; the second is hidden from
    ''' editor completion lists, which steers code toward the first name.
    ''' </summary>
    SEE_MASK_NOASYNC = 256
    <EditorBrowsable(EditorBrowsableState.Never)> SEE_MASK_FLAG_DDEWAIT = 256
    SEE_MASK_DOENVSUBST = 512
    SEE_MASK_FLAG_NO_UI = 1024
    SEE_MASK_UNICODE = 16384
    SEE_MASK_NO_CONSOLE = 32768
    SEE_MASK_ASYNCOK = 1048576
    SEE_MASK_NOQUERYCLASSSTORE = 16777216
    SEE_MASK_HMONITOR = 2097152
    SEE_MASK_NOZONECHECKS = 8388608
    SEE_MASK_WAITFORINPUTIDLE = 33554432
    SEE_MASK_FLAG_LOG_USAGE = 67108864
End Enum
