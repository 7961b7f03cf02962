' Sustituto del servidor de licencias (licencias.aspx) al que llama frmLicencia: siempre
' rechaza. M=I responde "NO HAY LICENCIAS DISPONIBLES"; M=D, "LICENCIA NO DESINSTALADA".
' Escucha en http://+:PUERTO/ (primer argumento, 8089 por defecto); el programa llega a él con
' http_proxy=http://127.0.0.1:PUERTO. Escribe cada petición en la consola.
Module Programa

    Sub Main(ByVal args As String())
        Dim puerto As String = If(args.Length > 0, args(0), "8089")
        Dim escucha As New HttpListener()
        escucha.Prefixes.Add("http://+:" & puerto & "/")
        escucha.Start()
        Console.WriteLine("Servidor de licencias (sustituto) en el puerto " & puerto)
        Do
            Dim contexto As HttpListenerContext = escucha.GetContext()
            Console.WriteLine(contexto.Request.Url)
            Dim respuesta As String = If(contexto.Request.QueryString("M") = "I", "NO HAY LICENCIAS DISPONIBLES", "LICENCIA NO DESINSTALADA")
            Dim datos As Byte() = Encoding.UTF8.GetBytes(respuesta)
            contexto.Response.OutputStream.Write(datos, 0, datos.Length)
            contexto.Response.Close()
        Loop
    End Sub

End Module
