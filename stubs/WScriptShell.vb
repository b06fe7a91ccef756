' Stand-in for the Windows shell's COM object WScript.Shell (there is no COM here; CreateObject makes
' this class by its ProgId). Compiled into ConectorZ only when not building on Windows. Only what
' Form2 calls: CreateShortcut(path) gives a shortcut whose Save writes its target and arguments, as
' one line of text, to that path.
<System.Runtime.InteropServices.ProgId("WScript.Shell")> _
Public Class WshShell

    Public Function CreateShortcut(ByVal Ruta As String) As Object
        Return New WshShortcut(Ruta)
    End Function

End Class

Public Class WshShortcut

    Private ReadOnly Ruta As String
    Public Property TargetPath As String = ""
    Public Property Arguments As String = ""

    Sub New(ByVal Ruta As String)
        Me.Ruta = Ruta
    End Sub

    Public Sub Save()
        System.IO.File.WriteAllText(Ruta, TargetPath & " " & Arguments & vbLf)
    End Sub

End Class
