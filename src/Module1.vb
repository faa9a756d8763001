' Wraps the Windows profile functions to read and write INI-style settings files, declares a shell
' launch function, and shows message boxes inside a CenterMsgBox scope tied to Form1. ReadINI and
' WriteINI pass the section, key and file path straight to the native calls.
Imports System.Runtime.InteropServices
Imports System.Text

Module Module1


    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, _
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    Public Declare Ansi Function WritePrivateProfileString Lib "Kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    Public Declare Ansi Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr

    Public Function WriteINI(sSection As String, sKeyName As String, sNewString As String, sFileName As String) As String
        ' The native Integer result, nonzero on success, is returned converted to text.
        WriteINI = WritePrivateProfileString(sSection, sKeyName, sNewString, sFileName)
    End Function

    Public Function ReadINI(Key As String, SubKey As String, strFileName As String) As String
        Dim tempdata As New StringBuilder(500)

        ' The empty default makes a missing key or file yield an empty string, and the
        ' 500-character buffer cuts longer values short.
        GetPrivateProfileString(Key, SubKey, "", tempdata, tempdata.Capacity, strFileName)

        ReadINI = tempdata.ToString
    End Function

    Public Sub MsgBoxShow(mgs As String, _title As String, _btn As MessageBoxButtons, _ico As MessageBoxIcon)
        ' Using keeps the CenterMsgBox instance alive while the modal dialog is open and disposes
        ' it once the dialog closes.
        Using New CenterMsgBox(Form1)
            MessageBox.Show(mgs, _title, _btn, _ico)
        End Using
    End Sub

End Module
