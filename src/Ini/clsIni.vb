Namespace Ini

    ''' <summary>
    ''' Writes keys into .ini files the way Windows' WritePrivateProfileString does: the file is created
    ''' when missing, a missing section is added at the end, a key's value is replaced in its section or
    ''' the key is added at the section's end, and every other line stays as it was.
    ''' </summary>
    Public Class clsIni

        Public Sub IniWrite(ByVal Fichero As String, ByVal Seccion As String, ByVal Clave As String, ByVal Valor As String)
            Dim Linies As New List(Of String)
            If System.IO.File.Exists(Fichero) Then Linies.AddRange(System.IO.File.ReadAllLines(Fichero))

            Dim Dins As Boolean = False
            Dim Fi As Integer = -1
            For n As Integer = 0 To Linies.Count - 1
                Dim l As String = Linies(n).Trim()
                If l.StartsWith("[") Then
                    If Dins Then Exit For
                    Dins = String.Compare(l.Substring(1).Split("]"c)(0).Trim(), Seccion, True) = 0
                    If Dins Then Fi = n + 1
                ElseIf Dins AndAlso l <> "" Then
                    If l.Contains("=") AndAlso String.Compare(l.Split("="c)(0).Trim(), Clave, True) = 0 Then
                        Linies(n) = Clave & "=" & Valor
                        System.IO.File.WriteAllLines(Fichero, Linies)
                        Exit Sub
                    End If
                    Fi = n + 1
                End If
            Next

            If Fi < 0 Then
                Linies.Add("[" & Seccion & "]")
                Fi = Linies.Count
            End If
            Linies.Insert(Fi, Clave & "=" & Valor)
            System.IO.File.WriteAllLines(Fichero, Linies)
        End Sub

    End Class

End Namespace
