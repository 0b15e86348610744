' Stands in for the Windows script objects the program creates late-bound: Scripting.FileSystemObject
' (Microsoft Scripting Runtime; FolderExists, the real check on the disk) and WScript.Shell (Windows
' Script Host; RegRead, through Microsoft.Win32.Registry, which under Mono is Mono's own registry).
' Not COM: CreateObject finds them through their ProgId attributes, and New makes them too.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject

        Public Function FolderExists(FolderSpec As String) As Boolean
            Return Directory.Exists(FolderSpec.Replace("\"c, "/"c))
        End Function

    End Class

End Namespace

Namespace IWshRuntimeLibrary

    <ProgId("WScript.Shell")>
    Public Class WshShell

        ''' <summary>
        ''' Reads "ROOT\key\...\value" (a name ending in "\" reads the key's default value). The root
        ''' may be written in full (HKEY_LOCAL_MACHINE) or short (HKLM, HKCU, HKCR, HKU, HKCC).
        ''' Fails, as WScript.Shell does, when the key or value is not there.
        ''' </summary>
        Public Function RegRead(Name As String) As Object
            Dim Split As Integer = Name.LastIndexOf("\"c)
            If Split < 0 Then Throw New COMException("Invalid root in registry key """ & Name & """.")
            Dim KeyName As String = Name.Substring(0, Split)
            Dim ValueName As String = Name.Substring(Split + 1)
            Dim RootEnd As Integer = KeyName.IndexOf("\"c)
            Dim Root As String = If(RootEnd < 0, KeyName, KeyName.Substring(0, RootEnd))
            Select Case Root.ToUpperInvariant()
                Case "HKLM" : Root = "HKEY_LOCAL_MACHINE"
                Case "HKCU" : Root = "HKEY_CURRENT_USER"
                Case "HKCR" : Root = "HKEY_CLASSES_ROOT"
                Case "HKU" : Root = "HKEY_USERS"
                Case "HKCC" : Root = "HKEY_CURRENT_CONFIG"
            End Select
            KeyName = Root & If(RootEnd < 0, "", KeyName.Substring(RootEnd))
            Dim Found As Object
            Try
                Found = Microsoft.Win32.Registry.GetValue(KeyName, ValueName, Nothing)
            Catch ex As ArgumentException
                Throw New COMException("Invalid root in registry key """ & Name & """.")
            End Try
            If Found Is Nothing Then Throw New COMException("Unable to open registry key """ & Name & """ for reading.")
            Return Found
        End Function

    End Class

End Namespace
