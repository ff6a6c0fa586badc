' Holds process-launch settings whose fields follow the Win32 SHELLEXECUTEINFO order, with string
' fields marshaled explicitly.
Imports System.Runtime.InteropServices

''' <summary>
''' Visual Basic structures default to sequential layout, so reordering these fields changes the
''' marshaled layout.
''' </summary>
Public Structure ProcessStartConfig
    Public cbSize As Integer
    Public fMask As Integer
    Public hwnd As IntPtr
    <MarshalAs(UnmanagedType.LPTStr)> Public lpVerb As String
    <MarshalAs(UnmanagedType.LPTStr)> Public lpFile As String
    <MarshalAs(UnmanagedType.LPTStr)> Public lpParameters As String
    <MarshalAs(UnmanagedType.LPTStr)> Public lpDirectory As String
    Public nShow As Integer
    Public hInstApp As IntPtr
    Public lpIDList As IntPtr
    <MarshalAs(UnmanagedType.LPStr)> Public lpClass As String
    Public hkeyClass As IntPtr
    Public dwHotKey As Integer
    Public hIcon As IntPtr
    Public hProcess As IntPtr
End Structure
