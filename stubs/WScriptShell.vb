' Stand-in for the Windows Script Host shell object that CreateObject("WScript.Shell") gives:
' only CreateShortcut and the shortcut's TargetPath and Save, which writes the target path as
' the text of the shortcut file.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell

    Public Function CreateShortcut(NomeFile As String) As Collegamento
        Return New Collegamento With {.NomeFile = NomeFile}
    End Function

    Public Class Collegamento
        Public NomeFile As String
        Public TargetPath As String

        Public Sub Save()
            IO.File.WriteAllText(NomeFile, TargetPath)
        End Sub
    End Class

End Class
