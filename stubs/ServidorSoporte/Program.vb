' Stand-in for the support server desarrollo.pelmenex.example, which can't be had here. It answers
' the SOAP call GetSoporteOperadores at /SrvControlgFruit.svc on port 10080 from its own data file
' operadores.txt (one operator a line: Codi, Desc, Ext and Port separated by tab), and listens on
' each operator's Port as that operator's viewer would, printing each client that connects and
' each that leaves.
Module Program

    Sub Main()
        Dim Operadores() As String = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "operadores.txt")).Where(Function(l) l.Trim() <> "").ToArray()
        For Each Operador As String In Operadores
            Dim Camps() As String = Operador.Split(vbTab)
            Dim Escolta As New TcpListener(IPAddress.Loopback, CInt(Camps(3)))
            Escolta.Start()
            Dim Fil As New Thread(Sub() Atiende(Escolta, Camps(1))) With {.IsBackground = True}
            Fil.Start()
        Next

        Dim Http As New HttpListener()
        Http.Prefixes.Add("http://*:10080/")
        Http.Start()
        Console.WriteLine("Servidor de soporte: escuchando en el puerto 10080")
        Do
            Dim Ctx As HttpListenerContext = Http.GetContext()
            Dim Accion As String = If(Ctx.Request.Headers("SOAPAction"), "").Trim(""""c)
            Dim Cuerpo As String
            If Ctx.Request.Url.AbsolutePath = "/SrvControlgFruit.svc" AndAlso Accion = "http://tempuri.org/IsrvControlgFruit/GetSoporteOperadores" Then
                ' CR as &#xD;, so that XML keeps it and Form1 splits the rows on vbCr.
                Cuerpo = "<GetSoporteOperadoresResponse xmlns=""http://tempuri.org/""><GetSoporteOperadoresResult>" & _
                    String.Join("&#xD;", Operadores.Select(Function(o) System.Security.SecurityElement.Escape(o))) & _
                    "</GetSoporteOperadoresResult></GetSoporteOperadoresResponse>"
            Else
                Ctx.Response.StatusCode = 500
                Cuerpo = "<s:Fault><faultcode>s:Client</faultcode><faultstring>Acción no soportada: " & System.Security.SecurityElement.Escape(Accion) & "</faultstring></s:Fault>"
            End If
            Dim Dades() As Byte = Text.Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body>" & Cuerpo & "</s:Body></s:Envelope>")
            Ctx.Response.ContentType = "text/xml; charset=utf-8"
            Ctx.Response.OutputStream.Write(Dades, 0, Dades.Length)
            Ctx.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Keeps each client of an operator's port connected until it leaves.
    ''' </summary>
    Private Sub Atiende(ByVal Escolta As TcpListener, ByVal Nom As String)
        Do
            Dim Client As TcpClient = Escolta.AcceptTcpClient()
            Console.WriteLine(Nom & ": cliente conectado")
            Dim Fil As New Thread(Sub()
                                      Dim Buf(1023) As Byte
                                      Try
                                          Do While Client.GetStream().Read(Buf, 0, Buf.Length) > 0
                                          Loop
                                      Catch ex As Exception
                                      End Try
                                      Client.Close()
                                      Console.WriteLine(Nom & ": cliente desconectado")
                                  End Sub) With {.IsBackground = True}
            Fil.Start()
        Loop
    End Sub

End Module
