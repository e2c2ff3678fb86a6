' Replacement for the Windows Script Host COM library's shortcuts (IWshRuntimeLibrary): a shortcut
' file keeps the .lnk name but holds its target path as one line of UTF-8 text.
Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary

    Public Interface IWshShortcut
        Property TargetPath As String
        Sub Save()
    End Interface

    <ProgId("WScript.Shell")>
    Public Class WshShell
        ''' <summary>Opens the shortcut at path, reading its target when the file exists.</summary>
        Public Function CreateShortcut(path As String) As Object
            Return New Shortcut(path)
        End Function
    End Class

    Friend Class Shortcut
        Implements IWshShortcut
        Private ReadOnly _Path As String
        Public Property TargetPath As String Implements IWshShortcut.TargetPath

        Friend Sub New(path As String)
            _Path = path
            TargetPath = ""
            If File.Exists(path) Then TargetPath = File.ReadAllText(path).Trim()
        End Sub

        Public Sub Save() Implements IWshShortcut.Save
            File.WriteAllText(_Path, TargetPath)
        End Sub
    End Class

End Namespace
