' A Windows Forms start screen that reads the registry for installed .NET Framework versions,
' checks free disk space, and then downloads a 32- or 64-bit server executable into the current
' directory through a FileDownloader. Load queues the one URL and starts the download. The
' ProgressChanged handler then redraws the progress bar and label and enables buttons according to
' the download state. Once the download reaches 100%, btnCerrar stays disabled until the form
' opened by btnInformar reports it was sent. Closing pauses the download and waits three seconds
' before the form closes.
Imports System.IO
Imports System.Net.NetworkInformation

Public Class frmInicio

    ''' <summary>
    ''' Size in bytes of a copy of the executable already on disk at load, or 0. It is added to
    ''' TotalProgress so the label counts those bytes too.
    ''' </summary>
    Dim tamañoInicial As Long = 0

    Public WithEvents descarga As Bn.Classes.FileDownloader = New Bn.Classes.FileDownloader(False)

    Public ruta As String = Environment.CurrentDirectory
    ''' <summary>
    ''' Free space required, 4,000,000,000 bytes. The L suffix keeps the product in Long, since 4 *
    ''' 1000000000 overflows Integer.
    ''' </summary>
    Public tamArchivo As Long = 4 * 1000000000L
    Public descargo As Boolean = False
    Public envioFormularioAdmes As Boolean

    Public frameWorkOK As Boolean = False

    Dim frameWork2 As Boolean = False
    Dim frameWork3 As Boolean = False
    Dim frameWork35 As Boolean = False
    Dim frameWork4 As Boolean = False

    Dim ultimoFrameWork As String = ""

    Private Sub btnPausar_Click(sender As System.Object, e As System.EventArgs) Handles btnPausar.Click
        descarga.Pause()
        
    End Sub
    Private Sub btnContinuar_Click(sender As System.Object, e As System.EventArgs) Handles btnContinuar.Click
        descarga.Resume()
        
    End Sub


    ''' <summary>
    ''' Runs on each downloader event and is also called directly by administraBotones. The paused
    ''' and 100% checks come after the detail text, so their messages overwrite it.
    ''' </summary>
    Private Sub downloader_ProgressChanged() Handles descarga.ProgressChanged
        btnPausar.Enabled = True
        btnContinuar.Enabled = False
        btnInformar.Enabled = False
        ''IMPORTANTE
        ''PROGRESSBAR
        pBarFileProgress.Value = CInt(descarga.CurrentFilePercentage)
        lblFileProgressDetails.Text = _
            String.Format( _
            "Descargando {0} de {1} ({2}%)", _
            Bn.Classes.FileDownloader.FormatSizeBinary(descarga.TotalProgress + tamañoInicial, 2), _
            Bn.Classes.FileDownloader.FormatSizeBinary(descarga.CurrentFileSize, 2), _
            descarga.CurrentFilePercentage) & _
            String.Format(" : {0}/s", _
            Bn.Classes.FileDownloader.FormatSizeBinary(descarga.DownloadSpeed, 2))

        If descarga.IsPaused Then
            lblFileProgressDetails.Text = "Descarga Pausada"
            btnPausar.Enabled = False
            btnContinuar.Enabled = True
            btnInformar.Enabled = False
        End If

        If CInt(descarga.CurrentFilePercentage) = 100 Then
            lblFileProgressDetails.Text = "Descarga Completada"
            btnPausar.Enabled = False
            btnContinuar.Enabled = False

            ' After completion, btnInformar is on until the form reports it was sent; after that,
            ' btnCerrar is on instead.
            If envioFormularioAdmes = True Then
                btnInformar.Enabled = False
                btnCerrar.Enabled = True
            Else
                btnInformar.Enabled = True
                btnCerrar.Enabled = False
            End If

        End If
    End Sub

   
    Private Sub frmInicio_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        '' verificacion FrameWorks
        verificarFrameWork()
        ' For example, a 64-bit system with a 1,500,000,000-byte "Talvino Servidor 64.exe" sets
        ' tamañoInicial to 1,500,000,000 and later shows the "continuara" message.
        If System.Environment.Is64BitOperatingSystem Then
            If File.Exists(ruta & "\Talvino Servidor 64.exe") Then
                Dim archivo As New System.IO.FileInfo(ruta & "\Talvino Servidor 64.exe")
                tamañoInicial = archivo.Length
                tamArchivo = 4 * 1000000000L
            End If
        Else
            If File.Exists(ruta & "\Talvino Servidor 32.exe") Then
                Dim archivo As New System.IO.FileInfo(ruta & "\Talvino Servidor 32.exe")
                tamañoInicial = archivo.Length
                tamArchivo = 4 * 1000000000L
            End If
        End If
        ' The drive comes from the first character of ruta, for example "C" for "C:\Apps".
        Dim driveLetter = ruta.Substring(0, 1)
        Dim di As New DriveInfo(driveLetter)
        Dim availableBytes As Long = di.AvailableFreeSpace


        ' Returning here leaves the form open with nothing queued or started.
        If availableBytes < tamArchivo Then
            MsgBox("No hay suficiente espacio en el disco. Se requieren 4 Gigabytes libres ")
            Return
        Else
            If tamañoInicial > 0 Then
                MsgBox("La descarga de Talvino continuara", vbInformation)
            Else
                MsgBox("La descarga de Talvino comenzará automaticamente", vbInformation)
            End If
            ' Hiding the control box leaves btnCerrar as the window's close path.
            Me.ControlBox = False
            btnPausar.Enabled = False
            btnContinuar.Enabled = False

            lblFileProgressDetails.Text = "El sistema se esta preparando para comenzar la descarga. Por favor aguarde"
            With descarga
                .Files.Clear()
                .LocalDirectory = ruta
                Dim url As String
                If System.Environment.Is64BitOperatingSystem Then
                    ' The file name, with its spaces URL-encoded, is appended directly to the
                    ' configured base URL.
                    url = My.Settings.UrlDescargas & "Talvino%20Servidor%2064.exe"
                    .Files.Add(New Bn.Classes.FileDownloader.FileInfo(url))
                Else
                    url = My.Settings.UrlDescargas & "Talvino%20Servidor%2032.exe"
                    .Files.Add(New Bn.Classes.FileDownloader.FileInfo(url))
                End If

                

                .Start()
            End With
            ' Pending messages are processed once, and only if the worker is still busy, before
            ' descargo is read.
            If descarga.bgwDownloader.IsBusy Then Application.DoEvents()
            If descarga.descargo = True Then
                btnInformar.Enabled = True
                btnCerrar.Enabled = False
            End If
        End If
    End Sub
    Private Sub btnCerrar_Click(sender As System.Object, e As System.EventArgs) Handles btnCerrar.Click
        Dim validar = MessageBox.Show("Esta seguro que desea salir?", "Megadescarga", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If validar = Windows.Forms.DialogResult.Yes Then
            descarga.Pause()
            btnContinuar.Enabled = False
            System.Windows.Forms.Application.DoEvents()
            ' The form waits three seconds after Pause, still processing messages, and then
            ' closes.
            Pausa(3)
            Me.Close()
        Else
            Return
        End If
    End Sub

    Private Sub btnInformar_Click(sender As System.Object, e As System.EventArgs) Handles btnInformar.Click
        Dim frm As New frmFinaliza
        frm.ShowDialog()
        ' envio is read only after the modal dialog has closed.
        envioFormularioAdmes = frm.envio
        administraBotones()
    End Sub
    ''' <summary>
    ''' This reapplies the completion rule after the dialog closes: btnCerrar is enabled only when
    ''' the form was sent and the download is at 100%.
    ''' </summary>
    Private Sub administraBotones()
        If envioFormularioAdmes = True Then
            If CInt(descarga.CurrentFilePercentage) = 100 Then
                btnCerrar.Enabled = True
                btnInformar.Enabled = False
                downloader_ProgressChanged()
            End If
        End If
    End Sub
    Private Sub Pausa(ByVal segundos As Double)
        Dim f As Long
        ' The target tick is the current tick plus the delay in milliseconds. For example,
        ' Pausa(3) at tick 10,000 loops until tick 13,000.
        f = My.Computer.Clock.TickCount + segundos * 1000
        While f > My.Computer.Clock.TickCount
            Application.DoEvents()
        End While
    End Sub

    Private Sub verificarFrameWork()
        Dim ndp As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\"
        ' The default 0 is returned when the value is missing, so each flag is True only when
        ' Install equals 1.
        frameWork2 = My.Computer.Registry.GetValue(ndp & "v2.0.50727", "Install", 0) = 1
        frameWork3 = My.Computer.Registry.GetValue(ndp & "v3.0", "Install", 0) = 1
        frameWork35 = My.Computer.Registry.GetValue(ndp & "v3.5", "Install", 0) = 1
        frameWork4 = My.Computer.Registry.GetValue(ndp & "v4\Full", "Install", 0) = 1
        ' The checks run from oldest to newest, so ultimoFrameWork ends as the highest version
        ' found; with 2.0 and 3.5 present it is "3.5". frameWorkOK is True if any of the four was
        ' found.
        If frameWork2 Then ultimoFrameWork = "2.0"
        If frameWork3 Then ultimoFrameWork = "3.0"
        If frameWork35 Then ultimoFrameWork = "3.5"
        If frameWork4 Then ultimoFrameWork = "4"
        frameWorkOK = ultimoFrameWork <> ""
    End Sub


End Class
