' Stand-in for the remote-support client ZSoporteCliente.exe, which can't be had here; ConectorZ
' embeds it as resource ConectorZ.ZSoporteCliente.exe. It reads IP and Port from [Connection] of
' ZSoporteCliente.ini in its working folder, runs the session program winvnc (from PATH) with them
' and ends when it ends.
Module Program

    Function Main() As Integer
        Dim Seccion As String = "", IP As String = "", Port As String = ""
        For Each Linia As String In IO.File.ReadAllLines("ZSoporteCliente.ini")
            Linia = Linia.Trim()
            If Linia.StartsWith("[") Then
                Seccion = Linia.ToUpper()
            ElseIf Seccion = "[CONNECTION]" AndAlso Linia.Contains("=") Then
                Dim Valor As String = Linia.Substring(Linia.IndexOf("=") + 1).Trim()
                Select Case Linia.Split("="c)(0).Trim().ToUpper()
                    Case "IP" : IP = Valor
                    Case "PORT" : Port = Valor
                End Select
            End If
        Next

        Console.WriteLine("ZSoporteCliente: conectando con " & IP & ":" & Port)
        Dim Sesion As Process = Process.Start(New ProcessStartInfo("winvnc", IP & " " & Port) With {.UseShellExecute = False})
        Sesion.WaitForExit()
        Return Sesion.ExitCode
    End Function

End Module
