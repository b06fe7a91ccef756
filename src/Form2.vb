Public Class Form2

    Private Operador As String

    Sub New(ByVal Operador As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Operador = Operador
        Label1.Text = "El equipo se reiniciará y se reconectará" & vbCrLf & "con " & Operador & "."

    End Sub

    ''' <summary>
    ''' Puts the startup shortcut that starts this program with "-a:" and the operator, then restarts
    ''' the computer.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Shell As Object = CreateObject("WScript.Shell")
        Dim Lnk As Object = Shell.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\conexion.lnk")
        Lnk.TargetPath = Application.ExecutablePath
        Lnk.Arguments = "-a:" & Operador
        Lnk.Save()

        Process.Start("shutdown.exe", "-r -t 0")
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
