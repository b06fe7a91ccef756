''' <summary>
''' Runs Form1 and Form2 end to end: the operator list with and without the support server, a
''' session connected to Pedro's port, the watchdog tick, closing, the restart shortcut, starting
''' with "-a:", and Notepad. The session lands on Escolta, a loopback listener on Pedro's port that
''' acts as the operator's viewer. Conecta starts it and Cierra stops it, so each test that uses it
''' pairs the two. The temp files and the startup shortcut are shared, which is why the tests run
''' one at a time.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' These are the rows expected when no service answers. Each row is Codi, Desc, Ext and Port
    ''' joined by tabs, in the same shape Filas builds.
    ''' </summary>
    Private ReadOnly Fijos() As String = {"1" & vbTab & "Marta" & vbTab & "(Ext. 7)" & vbTab & "5572",
                                          "2" & vbTab & "Pedro" & vbTab & "(Ext. 5)" & vbTab & "5552",
                                          "3" & vbTab & "Lucia" & vbTab & "(Ext. 4)" & vbTab & "5542",
                                          "4" & vbTab & "Tomas" & vbTab & "(Ext. 6)" & vbTab & "5562",
                                          "5" & vbTab & "Soporte" & vbTab & "(Ext. 9)" & vbTab & "5592",
                                          "6" & vbTab & "Administracion" & vbTab & "(Ext. 0)" & vbTab & "5502"}

    ''' <summary>
    ''' 5552 is Pedro's Port in Fijos and the Port the written ini is expected to hold. A session
    ''' started for Pedro therefore connects here.
    ''' </summary>
    Private ReadOnly Escolta As New TcpListener(IPAddress.Loopback, 5552)
    ''' <summary>
    ''' This is the path Form2 saves its shortcut to, so the tests can check it or make it
    ''' beforehand.
    ''' </summary>
    Private ReadOnly Acceso As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\conexion.lnk"

    Private Function Filas(ByVal f As ConectorZ.Form1) As String()
        ' Each row's four cells are joined with tabs in the file's column order. A grid row can
        ' then compare equal to a line of operadores.txt or of Fijos.
        Return f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(vbTab, {"Codi", "Desc", "Ext", "Port"}.Select(Function(c) r.Cells(c).Value))).ToArray()
    End Function

    ''' <summary>
    ''' The list that Form1 makes with the support server stand-in running from that folder.
    ''' </summary>
    Private Function ListaConServidor(ByVal Carpeta As String) As String()
        ' ServidorSoporte.exe reads operadores.txt from its own folder. Starting the copy in
        ' Carpeta makes it serve that folder's file.
        Dim Servidor As Process = Process.Start(New ProcessStartInfo(Path.Combine(Carpeta, "ServidorSoporte.exe")) With {.UseShellExecute = False})
        Try
            ' Form1 must not be built before the server listens. A connect to 10080 is retried
            ' every 100 ms for up to 20 s, and each refusal is caught as a SocketException.
            Assert.True(Espera(Function()
                                   Try
                                       Using c As New TcpClient("127.0.0.1", 10080)
                                       End Using
                                       Return True
                                   Catch ex As SocketException
                                       Return False
                                   End Try
                               End Function), "el servidor de soporte no arranca")
            ' The grid is read right after construction, without Show, so the test expects the
            ' list to be filled by then.
            Using f As New ConectorZ.Form1()
                Return Filas(f)
            End Using
        Finally
            ' This runs even when the assertion fails, which frees port 10080 for the next test.
            Servidor.Kill()
            Servidor.WaitForExit()
        End Try
    End Function

    ''' <summary>
    ''' Conectar clicked, and the session that reaches the test's own listener on Pedro's port.
    ''' </summary>
    Private Function Conecta(ByVal f As ConectorZ.Form1) As TcpClient
        ' The listener must be accepting before the click, or the session's connection would be
        ' refused.
        Escolta.Start()
        f.Button1.PerformClick()
        Return Acepta(Escolta)
    End Function

    Private Sub Cierra(ByVal f As ConectorZ.Form1)
        f.Close()
        ' The listener stops before the wait. SinSesion then waits up to 20 s for no winvnc
        ' process to remain.
        Escolta.Stop()
        Assert.True(SinSesion())
    End Sub

    ''' <summary>
    ''' Clicks "Reiniciar y Reconectar", then the given button of the Form2 it opens; returns Form2's text.
    ''' </summary>
    Private Function PulsaEnForm2(ByVal f As ConectorZ.Form1, ByVal Reiniciar As Boolean) As String
        Dim Texto As String = ""
        ' A Windows Forms timer ticks only while a message loop runs. This test relies on the
        ' dialog's loop running while PerformClick is still on the stack, and the timer checks
        ' every 300 ms until Form2 appears.
        Dim Reloj As New Timer With {.Interval = 300}
        AddHandler Reloj.Tick, Sub()
                                   Dim f2 As ConectorZ.Form2 = Application.OpenForms.OfType(Of ConectorZ.Form2)().FirstOrDefault()
                                   If f2 Is Nothing Then Exit Sub
                                   Reloj.Stop()
                                   Texto = f2.Text & " " & f2.Label1.Text
                                   If Reiniciar Then f2.Button1.PerformClick() Else f2.Button2.PerformClick()
                               End Sub
        Reloj.Start()
        f.Button3.PerformClick()
        ' The timer is disposed only after the click returns, that is, after Form2 has closed.
        Reloj.Dispose()
        Return Texto
    End Function

    <Fact>
    Public Sub SinServicioListaLosSeisFijos()
        Using f As New ConectorZ.Form1()
            Assert.Equal(Fijos, Filas(f))
            ' Port stays in the data but is not shown.
            Assert.False(f.DataGridView1.Columns("Port").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ConServicioListaSusOperadores()
        Dim Carpeta As String = AppDomain.CurrentDomain.BaseDirectory
        ' The rows must match the file line for line and in order.
        Assert.Equal(File.ReadAllLines(Path.Combine(Carpeta, "operadores.txt")), ListaConServidor(Carpeta))
    End Sub

    <Fact>
    Public Sub ServicioSinOperadoresDaLosSeisFijos()
        Dim Carpeta As String = CarpetaNueva()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ServidorSoporte.exe"), Path.Combine(Carpeta, "ServidorSoporte.exe"))
        ' With an empty file the server answers with an empty result, and Form1 is expected to
        ' fall back to the six fixed rows.
        File.WriteAllText(Path.Combine(Carpeta, "operadores.txt"), "")
        Assert.Equal(Fijos, ListaConServidor(Carpeta))
    End Sub

    <Fact>
    Public Sub ConectarArrancaLaSesionHaciaElOperador()
        Dim f As ConectorZ.Form1 = AbreForm1()
        Try
            Using Sesion As TcpClient = Conecta(f)
                Assert.True(File.Exists(PathZ))
                ' The ini must hold exactly these three lines: the server's host as IP and Pedro's
                ' 5552 as Port.
                Assert.Equal({"[Connection]", "IP=desarrollo.pelmenex.example", "Port=5552"}, File.ReadAllLines(PathZini))
                Assert.False(f.Button1.Enabled)
                Assert.True(f.Button2.Enabled)
            End Using
        Finally
            Cierra(f)
        End Try
    End Sub

    <Fact>
    Public Sub ConectarSinFilaNoHaceNada()
        ' Both files are removed first, so their absence afterwards shows the click wrote nothing.
        File.Delete(PathZ)
        File.Delete(PathZini)
        Dim f As ConectorZ.Form1 = AbreForm1()
        ' With no current cell there is no operator chosen.
        f.DataGridView1.CurrentCell = Nothing
        f.Button1.PerformClick()
        Assert.False(File.Exists(PathZ))
        Assert.False(File.Exists(PathZini))
        Assert.True(f.Button1.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub TickReconectaODesconecta()
        Dim f As ConectorZ.Form1 = AbreForm1()
        Try
            Dim Sesion As TcpClient = Conecta(f)
            ' chkRCnn turns on reconnecting.
            f.chkRCnn.Checked = True

            ' While winvnc runs, a tick changes nothing.
            Llama(f, "t_Tick", Nothing, EventArgs.Empty)
            ' The count starts at 10 and a tick leaves it alone while winvnc runs.
            Assert.Equal(10D, f.NumericUpDown1.Value)
            Assert.False(f.Button1.Enabled)

            ' Session gone, Reconectar checked: one less in the count, and connected again.
            Sesion.Close()
            ' Closing this end makes the session end. The wait for no winvnc process comes before
            ' the tick, so the tick sees the session gone.
            Assert.True(SinSesion())
            Llama(f, "t_Tick", Nothing, EventArgs.Empty)
            Assert.Equal(9D, f.NumericUpDown1.Value)
            ' The reconnection reaches the same listener, which is still accepting.
            Sesion = Acepta(Escolta)

            ' Session gone, Reconectar off: disconnected.
            Sesion.Close()
            Assert.True(SinSesion())
            f.chkRCnn.Checked = False
            Llama(f, "t_Tick", Nothing, EventArgs.Empty)
            Assert.True(f.Button1.Enabled)
            Assert.False(f.Button2.Enabled)
            ' Disconnecting also removes ZSoporteCliente.exe from the temp folder.
            Assert.False(File.Exists(PathZ))
        Finally
            Cierra(f)
        End Try
    End Sub

    <Fact>
    Public Sub CerrarTerminaLaSesion()
        Dim f As ConectorZ.Form1 = AbreForm1()
        Try
            Using Sesion As TcpClient = Conecta(f)
                f.Close()
                ' The timeout makes Read fail instead of hanging if the session never ends. A Read
                ' of 0 bytes means the session closed its end.
                Sesion.ReceiveTimeout = 20000
                Assert.Equal(0, Sesion.GetStream().Read(New Byte(0) {}, 0, 1))
            End Using
            Assert.False(File.Exists(PathZ))
            Assert.True(f.Button1.Enabled)
            Assert.False(f.Button2.Enabled)
        Finally
            Cierra(f)
        End Try
    End Sub

    <Fact>
    Public Sub ReiniciarPoneElAccesoYPideElReinicio()
        CarpetaNueva()
        Dim f As ConectorZ.Form1 = AbreForm1()
        Assert.Contains("Pedro", PulsaEnForm2(f, True))
        ' Choosing restart also turns Reconectar on.
        Assert.True(f.chkRCnn.Checked)
        ' Trim drops the line end that follows the shortcut's target and arguments.
        Assert.Equal(Application.ExecutablePath & " -a:Pedro", File.ReadAllText(Acceso).Trim())
        ' The restart command runs asynchronously. stubs.log in the new current folder is polled
        ' until it records it.
        Assert.True(Espera(Function() File.Exists("stubs.log") AndAlso File.ReadAllText("stubs.log").Contains("shutdown.exe -r -t 0")))
        f.Close()
    End Sub

    <Fact>
    Public Sub CancelarNoPideNada()
        CarpetaNueva()
        Dim f As ConectorZ.Form1 = AbreForm1()
        Assert.Contains("Reiniciar y Reconectar", PulsaEnForm2(f, False))
        ' The one-second pause gives any late write time to show up before the absence checks.
        Threading.Thread.Sleep(1000)
        Assert.False(File.Exists(Acceso))
        Assert.False(File.Exists("stubs.log"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ArrancarConOperadorConectaYBorraElAcceso()
        Dim Carpeta As String = CarpetaNueva()
        ' A shortcut already exists, so the test can watch the program remove it.
        File.WriteAllText(Acceso, "")
        Escolta.Start()
        ' "-a:Pedro" is what Form2's shortcut passes, so the program is expected to connect to
        ' Pedro without a click.
        Dim Programa As Process = Process.Start(New ProcessStartInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ConectorZ.exe"), "-a:Pedro") With {.UseShellExecute = False, .WorkingDirectory = Carpeta})
        Try
            ' Closing the first session lets the watchdog start a second one on the same port.
            Acepta(Escolta).Close()
            Assert.True(Espera(Function() Not File.Exists(Acceso)))
            ' Reconectar is checked: once the session is gone, the watchdog connects again.
            Acepta(Escolta).Close()
        Finally
            ' The program is killed even after a failed assertion. The listener stops after it.
            Programa.Kill()
            Escolta.Stop()
            Assert.True(SinSesion())
        End Try
    End Sub

    <Fact>
    Public Sub NotepadArrancaNotepad()
        CarpetaNueva()
        Dim f As ConectorZ.Form1 = AbreForm1()
        f.Button4.PerformClick()
        ' Like the restart, Notepad's start is seen only through stubs.log.
        Assert.True(Espera(Function() File.Exists("stubs.log") AndAlso File.ReadAllText("stubs.log").Contains("Notepad.exe")))
        f.Close()
    End Sub

End Class
