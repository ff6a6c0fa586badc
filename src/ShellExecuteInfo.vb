Imports System.Runtime.InteropServices

''' <summary>
''' Field order and sizes mirror the native SHELLEXECUTEINFO, so reordering fields breaks
''' marshalling, and cbSize must hold this structure's size.
''' </summary>
Public Structure SHELLEXECUTEINFO
    ' dword      cbSize;
    Public cbSize As Integer
    ' ENumeration 
    Public fMask As ShellExecuteInfoFlags
    ' HANDLE     hwnd;
    Public hwnd As IntPtr
    ' LPCTSTR    lpVerb;
    <MarshalAs(UnmanagedType.LPTStr)> Public lpVerb As String
    ' LPCTSTR    lpFile;
    <MarshalAs(UnmanagedType.LPTStr)> Public lpFile As String
    ' LPCTSTR    lpParameters;
    <MarshalAs(UnmanagedType.LPTStr)> Public lpParameters As String
    ' LPCTSTR    lpDirectory;
    <MarshalAs(UnmanagedType.LPTStr)> Public lpDirectory As String
    ' int        nShow;
    Public nShow As Integer
    '  HINSTANCE hInstApp;
    Public hInstApp As IntPtr
    ' PVOID lpIDList;
    Public lpIDList As IntPtr
    ' LPCTSTR    lpClass;
    <MarshalAs(UnmanagedType.LPTStr)> Public lpClass As String
    ' HKEY       hkeyClass;
    Public hkeyClass As IntPtr
    ' DWORD      dwHotKey;
    Public dwHotKey As Integer
    ' HANDLE     hIcon;
    Public hIcon As IntPtr
    ''' <summary>
    ''' hMonitor and hIcon share one slot in the native union, so this property reads and writes
    ''' hIcon.
    ''' </summary>
    Public Property hMonitor() As IntPtr
        Get
            Return hIcon
        End Get
        Set(ByVal value As IntPtr)
            hIcon = value
        End Set
    End Property
    ' HANDLE     hProcess;
    Public hProcess As IntPtr
End Structure
