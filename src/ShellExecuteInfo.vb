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
    Public hwnd As Integer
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
    Public hInstApp As ShellExecuteErrors
    ' PVOID lpIDList;
    Public lpIDList As Integer
    ' LPCTSTR    lpClass;
    <MarshalAs(UnmanagedType.LPTStr)> Public lpClass As String
    ' HKEY       hkeyClass;
    Public hkeyClass As Integer
    ' DWORD      dwHotKey;
    Public dwHotKey As Integer
    ' HANDLE     hIcon;
    Public hIcon As Integer
    ''' <summary>
    ''' hMonitor and hIcon share one slot in the native union, so this property reads and writes
    ''' hIcon.
    ''' </summary>
    Public Property hMonitor() As Integer
        Get
            Return hIcon
        End Get
        Set(ByVal value As Integer)
            hIcon = value
        End Set
    End Property
    ' HANDLE     hProcess;
    Public hProcess As Integer
End Structure
