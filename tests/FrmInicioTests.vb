Imports MegaDescarga.Bn.Classes

''' <summary>
''' Opens frmInicio as the program does, in an empty folder of its own, against the stand-in
''' download server, and answers its message boxes as a person would.
''' </summary>
Public Class FrmInicioTests

    ''' <summary>
    ''' Runs frmInicio end to end against the local HTTP server. The shared constructor writes one
    ''' random 4 MiB file to a served folder, starts the server on a free loopback port at 2 MiB/s
    ''' and points the UrlDescargas setting at it, so every test downloads the same bytes. Each test
    ''' makes its own empty temp folder, may seed it with part or all of the file, opens the form
    ''' there with Abrir, and polls with Esperar until the form reaches the expected state.
    ''' Downloads are checked byte for byte against instalador.
    ''' </summary>
    Private Shared ReadOnly nombre As String = If(Environment.Is64BitOperatingSystem, "Talvino Servidor 64.exe", "Talvino Servidor 32.exe")
    ''' <summary>
    ''' The upper bound 4 * 1024 * 1024 - 1 gives 4,194,304 bytes, exactly 4 MiB, so a fresh
    ''' download at 2 MiB/s takes about two seconds.
    ''' </summary>
    Private Shared ReadOnly instalador(4 * 1024 * 1024 - 1) As Byte

    Shared Sub New()
        Dim servidas As String = NuevaCarpeta()
        Call New Random().NextBytes(instalador)
        File.WriteAllBytes(Path.Combine(servidas, nombre), instalador)
        ' Port 0 makes the system choose a free port, which is read and then released so Iniciar
        ' can bind it.
        Dim libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto As Integer = CType(libre.LocalEndpoint, Net.IPEndPoint).Port
        libre.Stop()
        ' 2 MiB/s: each download lasts long enough to pause it or close the window midway.
        ServidorDescargas.Servidor.Iniciar(servidas, puerto, 2 * 1024 * 1024)
        ' Set after the server starts so any form opened later uses this loopback address.
        Global.MegaDescarga.My.MySettings.Default("UrlDescargas") = "http://127.0.0.1:" & puerto & "/"
    End Sub

    Private Shared Function NuevaCarpeta() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ''' <summary>Presses the button with this text on the next message box that opens.</summary>
    Private Shared Sub Responder(ByVal boton As String)
        ' A Tick handler runs on the UI thread whenever messages are pumped, including inside a
        ' message box's modal loop, so it can press a button on a box that is already open.
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, Sub()
                                   For Each caja As Form In Application.OpenForms
                                       For Each control As Control In caja.Controls
                                           ' frmInicio is skipped so that only buttons on other
                                           ' windows are pressed; the timer is disposed first so
                                           ' each call answers just one box.
                                           If TypeOf control Is Button AndAlso control.Text = boton AndAlso Not TypeOf caja Is frmInicio Then
                                               reloj.Dispose()
                                               CType(control, Button).PerformClick()
                                               Return
                                           End If
                                       Next
                                   Next
                               End Sub
        reloj.Start()
    End Sub

    Private Shared Function Abrir(ByVal carpeta As String) As frmInicio
        Environment.CurrentDirectory = carpeta
        ' Armed before the form is created, so an OK box shown while the form opens is answered.
        Responder("OK")
        Dim ventana As New frmInicio()
        ventana.Show()
        Return ventana
    End Function

    Private Shared Sub Esperar(ByVal condicion As Func(Of Boolean))
        ' DoEvents pumps messages so the worker's progress reports, posted to this thread, can
        ' update the form while the test waits, up to 30 seconds.
        Dim limite As Date = Date.Now.AddSeconds(30)
        While Not condicion()
            Assert.True(Date.Now < limite, "La ventana no llegó al estado esperado")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Shared Function Completada(ByVal ventana As frmInicio) As Boolean
        Return ventana.lblFileProgressDetails.Text = "Descarga Completada"
    End Function

    <Fact>
    Public Sub DescargaElInstaladorEnUnaCarpetaVacia()
        Dim carpeta As String = NuevaCarpeta()
        Using ventana As frmInicio = Abrir(carpeta)
            Esperar(Function() Completada(ventana))
            Assert.Equal(instalador, File.ReadAllBytes(Path.Combine(carpeta, nombre)))
            Assert.True(ventana.btnInformar.Enabled)
            Assert.False(ventana.btnCerrar.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ContinuaElArchivoParcialDeUnaEjecucionAnterior()
        Dim carpeta As String = NuevaCarpeta()
        Dim parcial As Integer = 3 * 1024 * 1024
        Using archivo As FileStream = File.Create(Path.Combine(carpeta, nombre))
            archivo.Write(instalador, 0, parcial)
        End Using
        Using ventana As frmInicio = Abrir(carpeta)
            Esperar(Function() Completada(ventana))
            ' TotalProgress counts only bytes received since Start, so 4 MiB - 3 MiB = 1,048,576
            ' bytes are expected when the first 3 MiB are continued with a Range request.
            Assert.Equal(instalador.Length - parcial, ventana.descarga.TotalProgress)
            Assert.Equal(instalador, File.ReadAllBytes(Path.Combine(carpeta, nombre)))
        End Using
    End Sub

    <Fact>
    Public Sub PausarDetieneLaDescargaYContinuarLaTermina()
        Dim carpeta As String = NuevaCarpeta()
        Using ventana As frmInicio = Abrir(carpeta)
            Esperar(Function() ventana.btnPausar.Enabled)
            ventana.btnPausar.PerformClick()
            Esperar(Function() ventana.lblFileProgressDetails.Text = "Descarga Pausada")
            Assert.False(ventana.btnPausar.Enabled)
            Assert.True(ventana.btnContinuar.Enabled)
            Dim enPausa As Long = New FileInfo(Path.Combine(carpeta, nombre)).Length
            ' At 2 MiB/s, 300 ms would add about 600 KiB if the transfer were still running, so an
            ' unchanged length shows it stopped.
            Threading.Thread.Sleep(300)
            Assert.Equal(enPausa, New FileInfo(Path.Combine(carpeta, nombre)).Length)

            ventana.btnContinuar.PerformClick()
            Esperar(Function() Completada(ventana))
            Assert.Equal(instalador, File.ReadAllBytes(Path.Combine(carpeta, nombre)))
        End Using
    End Sub

    <Fact>
    Public Sub CerrarPreguntaYAlConfirmarPausaYCierraLaVentana()
        Dim carpeta As String = NuevaCarpeta()
        Using ventana As frmInicio = Abrir(carpeta)
            Esperar(Function() ventana.btnPausar.Enabled)
            ' Armed before the click, because PerformClick does not return until the confirmation
            ' box is answered; after "No" the window must stay open and unpaused.
            Responder("No")
            ventana.btnCerrar.PerformClick()
            Assert.True(ventana.Visible)
            Assert.False(ventana.descarga.IsPaused)

            Responder("Yes")
            ventana.btnCerrar.PerformClick()
            Assert.True(ventana.IsDisposed)
            Assert.True(ventana.descarga.IsPaused)
            ' Every byte received is in the file, for the next run to continue from.
            Dim enDisco As Long = New FileInfo(Path.Combine(carpeta, nombre)).Length
            ' A length strictly between 1 and the full size shows the window closed midway.
            Assert.InRange(enDisco, 1, instalador.Length - 1)
            ' The folder started empty, so bytes received equal bytes on disk.
            Assert.Equal(ventana.descarga.TotalProgress, enDisco)
        End Using
    End Sub

    <Fact>
    Public Sub UnInstaladorCompletoNoSeDescargaDeNuevo()
        Dim carpeta As String = NuevaCarpeta()
        File.WriteAllBytes(Path.Combine(carpeta, nombre), instalador)
        Using ventana As frmInicio = Abrir(carpeta)
            Esperar(Function() Completada(ventana))
            ' A whole file makes the Range request fail with 416, so nothing is received yet the
            ' run still ends with descargo set.
            Assert.Equal(0, ventana.descarga.TotalProgress)
            Assert.True(ventana.descarga.descargo)
        End Using
    End Sub

    <Fact>
    Public Sub FormatSizeBinaryUsaUnidadesDe1024()
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Assert.Equal("1023 B", FileDownloader.FormatSizeBinary(1023, 0))
        ' 1536 / 1024 = 1.5, shown with two decimals; the invariant culture fixes the decimal
        ' point as a dot.
        Assert.Equal("1.50 KiB", FileDownloader.FormatSizeBinary(1536, 2))
        Assert.Equal("4.0 MiB", FileDownloader.FormatSizeBinary(4 * 1024 * 1024, 1))
        ' 2L keeps the product a Long, since 2 * 1024^3 = 2,147,483,648 exceeds Integer.MaxValue;
        ' the loop divides three times to 2.0 and picks GiB.
        Assert.Equal("2.00 GiB", FileDownloader.FormatSizeBinary(2L * 1024 * 1024 * 1024, 2))
    End Sub

    <Fact>
    Public Sub ReconoceElFrameworkInstaladoEnElRegistro()
        Dim clave As String = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full"
        Dim carpeta As String = NuevaCarpeta()
        File.WriteAllBytes(Path.Combine(carpeta, nombre), instalador)
        ' Set before the form opens, because frameWorkOK is asserted right after Abrir, and
        ' deleted in Finally even when the assertion fails.
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey(clave).SetValue("Install", 1)
        Try
            Using ventana As frmInicio = Abrir(carpeta)
                Assert.True(ventana.frameWorkOK)
            End Using
        Finally
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(clave)
        End Try
    End Sub
End Class
