''' <summary>
''' Checks IniWrite against the temp file named in Fichero. xUnit makes a new instance for each
''' test, so every test gets its own file.
''' </summary>
Public Class clsIniTests

    Private ReadOnly Ini As New ConectorZ.Ini.clsIni
    Private ReadOnly Fichero As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ini")

    <Fact>
    Public Sub ReemplazaOAnadeLaClaveEnSuSeccion()
        ' The section matches despite the lowercase "connection". Port in [Viewer] is untouched
        ' because the search stops at the next section. The new Port goes after "Otra=x", the last
        ' non-blank line, so the blank line stays.
        File.WriteAllLines(Fichero, {"; ZSoporteCliente", "[Connection]", "IP=1.2.3.4", "Otra=x", "", "[Viewer]", "Port=1"})
        Ini.IniWrite(Fichero, "Connection", "IP", "desarrollo.pelmenex.example")
        Ini.IniWrite(Fichero, "connection", "Port", "5552")
        Assert.Equal({"; ZSoporteCliente", "[Connection]", "IP=desarrollo.pelmenex.example", "Otra=x", "Port=5552", "", "[Viewer]", "Port=1"}, File.ReadAllLines(Fichero))
        File.Delete(Fichero)
    End Sub

    <Fact>
    Public Sub CreaElFicheroYAnadeLaSeccionAlFinal()
        ' With no file, each call appends its section header and then its key.
        Ini.IniWrite(Fichero, "Connection", "IP", "desarrollo.pelmenex.example")
        Ini.IniWrite(Fichero, "Viewer", "Port", "5552")
        Assert.Equal({"[Connection]", "IP=desarrollo.pelmenex.example", "[Viewer]", "Port=5552"}, File.ReadAllLines(Fichero))
        File.Delete(Fichero)
    End Sub

End Class
