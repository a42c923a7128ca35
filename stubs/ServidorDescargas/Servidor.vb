' Stand-in for the installers' download server (UrlDescargas, https://descargas.example/), which
' can't be had here. It serves the files of a folder on 127.0.0.1 by URL-decoded name, with the
' Range requests that FileDownloader makes to continue a partial file.
' Use: ServidorDescargas <carpeta> <puerto> [bytes por segundo]
Public Module Servidor

    Sub Main(ByVal args As String())
        Iniciar(args(0), CInt(args(1)), If(args.Length > 2, CLng(args(2)), 0))
        Console.WriteLine("Sirviendo {0} en http://127.0.0.1:{1}/", args(0), args(1))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Starts serving carpeta; limite (bytes per second a request, 0 for none) slows each answer.</summary>
    Public Function Iniciar(ByVal carpeta As String, ByVal puerto As Integer, ByVal limite As Long) As HttpListener
        Dim oyente As New HttpListener()
        oyente.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        oyente.Start()
        Dim hilo As New Thread(Sub()
                                   While oyente.IsListening
                                       Dim contexto As HttpListenerContext = oyente.GetContext()
                                       ThreadPool.QueueUserWorkItem(Sub() Atender(contexto, carpeta, limite))
                                   End While
                               End Sub)
        hilo.IsBackground = True
        hilo.Start()
        Return oyente
    End Function

    Private Sub Atender(ByVal contexto As HttpListenerContext, ByVal carpeta As String, ByVal limite As Long)
        Dim respuesta As HttpListenerResponse = contexto.Response
        Dim rango As String = contexto.Request.Headers("Range")
        Dim ruta As String = Path.Combine(carpeta, Uri.UnescapeDataString(contexto.Request.Url.AbsolutePath.Substring(1)))
        Dim enviados As Long = 0
        Try
            If Not File.Exists(ruta) Then
                respuesta.StatusCode = 404
            Else
                Using archivo As FileStream = File.OpenRead(ruta)
                    Dim total As Long = archivo.Length
                    If rango IsNot Nothing Then
                        ' FileDownloader asks for "bytes=N-": from N to the end.
                        archivo.Position = CLng(rango.Substring(6).TrimEnd("-"c))
                        If archivo.Position >= total Then
                            respuesta.StatusCode = 416
                            respuesta.AddHeader("Content-Range", "bytes */" & total)
                            archivo.Position = total
                        Else
                            respuesta.StatusCode = 206
                            respuesta.AddHeader("Content-Range", String.Format("bytes {0}-{1}/{2}", archivo.Position, total - 1, total))
                        End If
                    End If
                    respuesta.ContentLength64 = total - archivo.Position
                    Dim bloque(16383) As Byte
                    Dim reloj As Stopwatch = Stopwatch.StartNew()
                    Dim leidos As Integer = archivo.Read(bloque, 0, bloque.Length)
                    While leidos > 0
                        respuesta.OutputStream.Write(bloque, 0, leidos)
                        enviados += leidos
                        If limite > 0 Then Thread.Sleep(CInt(Math.Max(0, enviados * 1000 \ limite - reloj.ElapsedMilliseconds)))
                        leidos = archivo.Read(bloque, 0, bloque.Length)
                    End While
                End Using
            End If
            respuesta.Close()
        Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is IOException
            ' The client closed the connection, as FileDownloader does on Pause.
            respuesta.Abort()
        End Try
        Console.WriteLine("{0} {1} {2} -> {3}, {4} bytes", contexto.Request.HttpMethod, contexto.Request.RawUrl, rango, respuesta.StatusCode, enviados)
    End Sub
End Module
