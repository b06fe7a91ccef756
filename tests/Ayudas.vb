' Forms, temp files, the session's port and the stand-ins are shared: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ayudas

    Public ReadOnly PathZ As String = Path.GetTempPath() & "ZSoporteCliente.exe"
    Public ReadOnly PathZini As String = Path.GetTempPath() & "ZSoporteCliente.ini"

    ''' <summary>
    ''' Calls a private member of the form, as its events do.
    ''' </summary>
    Public Function Llama(ByVal Objeto As Object, ByVal Nom As String, ByVal ParamArray Args() As Object) As Object
        Return Objeto.GetType().GetMethod(Nom, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Objeto, Args)
    End Function

    Public Function Espera(ByVal Condicion As Func(Of Boolean), Optional ByVal Segundos As Integer = 20) As Boolean
        Dim Fin As Date = Now.AddSeconds(Segundos)
        Do Until Condicion()
            If Now > Fin Then Return False
            Threading.Thread.Sleep(100)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Waits, as the operator's viewer does, for the session on the listener's port.
    ''' </summary>
    Public Function Acepta(ByVal Escolta As TcpListener) As TcpClient
        Assert.True(Espera(Function() Escolta.Pending()), "la sesión no llega al puerto")
        Return Escolta.AcceptTcpClient()
    End Function

    Public Function SinSesion() As Boolean
        Return Espera(Function() Process.GetProcessesByName("winvnc").Length = 0)
    End Function

    ''' <summary>
    ''' Form1 as the program makes it, shown, with the operator's row as the current row.
    ''' </summary>
    Public Function AbreForm1(Optional ByVal Operador As String = "Pedro") As ConectorZ.Form1
        Dim f As New ConectorZ.Form1()
        f.Show()
        For Each Fila As DataGridViewRow In f.DataGridView1.Rows
            If Fila.Cells("Desc").Value = Operador Then f.DataGridView1.CurrentCell = Fila.Cells("Desc")
        Next
        Return f
    End Function

    ''' <summary>
    ''' A new empty folder as the current folder, where the shortcut and stubs.log go.
    ''' </summary>
    Public Function CarpetaNueva() As String
        Dim Carpeta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Carpeta)
        Environment.CurrentDirectory = Carpeta
        Return Carpeta
    End Function

End Module
