Option Strict On
Option Explicit On 

Imports Microsoft.Win32
Imports System.Windows.Forms.Application

Module autoStart
    Dim cPGM As String

    'This function makes the app to be loaded on startup
    Public Sub LoadByRegistry()
        Try
            cPGM = ExecutablePath
            Dim RegKey As RegistryKey = Registry.CurrentUser
            ' Programs listed under this Run key start when the user logs on.
            Dim subKey As RegistryKey = RegKey.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' Both subs must use the same value name.
            subKey.SetValue("Bill Reminder Ver1.0", cPGM)
            subKey.Close()
        Catch ex As Exception
        End Try
    End Sub

    'The below function deletes the alteration of the registry if they were changed to do such
    Public Sub donotLoadByRegistry()
        Try
            Dim RegKey As RegistryKey = Registry.CurrentUser
            Dim subKey As RegistryKey = RegKey.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' Errors, such as a missing key, are ignored; a value never added is passed over.
            subKey.DeleteValue("Bill Reminder Ver1.0", False)
            subKey.Close()
        Catch ex As Exception
        End Try
    End Sub

End Module
