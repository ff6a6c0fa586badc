Imports System.Runtime.InteropServices

''' <summary>
''' Structures default to sequential layout, so field order and types fix what unmanaged code reads;
''' reordering or retyping one field shifts every field after it.
''' </summary>
Public Structure ProcessStartConfig
    Public Size As Integer
    Public Reserved As Integer
    Public ReservedPointer As IntPtr
    <MarshalAs(UnmanagedType.LPTStr)> Public Desktop As String
    <MarshalAs(UnmanagedType.LPTStr)> Public Title As String
    <MarshalAs(UnmanagedType.LPTStr)> Public Label As String
    <MarshalAs(UnmanagedType.LPTStr)> Public ReservedText As String
    Public OffsetX As Integer
    Public OffsetY As IntPtr
    Public SizeX As IntPtr
    <MarshalAs(UnmanagedType.LPStr)> Public AnsiText As String
    Public Flags As IntPtr
    Public ShowState As Integer
    Public InputHandle As IntPtr
    Public OutputHandle As IntPtr
End Structure
