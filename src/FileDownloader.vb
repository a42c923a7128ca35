Namespace Bn.Classes

    ''' <summary>
    ''' Downloads the queued files into LocalDirectory on bgwDownloader. A partial file already there
    ''' is continued: only the rest is fetched with an HTTP Range request and appended.
    ''' </summary>
    Public Class FileDownloader

        ''' <summary>A file to download; it is saved under the URL's last segment, URL-decoded.</summary>
        Public Class FileInfo
            Public ReadOnly Path As String
            Public ReadOnly Name As String

            Public Sub New(ByVal path As String)
                Me.Path = path
                Name = Uri.UnescapeDataString(path.Substring(path.LastIndexOf("/"c) + 1))
            End Sub
        End Class

        ''' <summary>Raised on the thread that called Start.</summary>
        Public Event ProgressChanged()

        Public WithEvents bgwDownloader As New System.ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True}
        Public Files As New List(Of FileInfo)
        Public LocalDirectory As String
        Public descargo As Boolean

        ''' <summary>Size of the whole current file, in bytes.</summary>
        Public CurrentFileSize As Long
        ''' <summary>Bytes received since Start.</summary>
        Public TotalProgress As Long
        ''' <summary>Bytes per second received lately.</summary>
        Public DownloadSpeed As Long

        ' True: a file already in LocalDirectory is replaced; False: it is continued.
        Private ReadOnly reemplazar As Boolean
        Private ReadOnly reanudar As New System.Threading.ManualResetEvent(True)
        Private bytesEnDisco As Long
        Private ReadOnly reloj As Stopwatch = Stopwatch.StartNew()
        Private recibidosVentana As Long

        Public Sub New(ByVal replaceExisting As Boolean)
            reemplazar = replaceExisting
        End Sub

        ''' <summary>The part of the whole current file that is on disk; 100 only when all of it is.</summary>
        Public ReadOnly Property CurrentFilePercentage As Integer
            Get
                If CurrentFileSize = 0 Then Return 0
                Return CInt(bytesEnDisco * 100 \ CurrentFileSize)
            End Get
        End Property

        Public ReadOnly Property IsPaused As Boolean
            Get
                Return Not reanudar.WaitOne(0)
            End Get
        End Property

        Public Sub Start()
            descargo = False
            bgwDownloader.RunWorkerAsync()
        End Sub

        Public Sub Pause()
            reanudar.Reset()
        End Sub

        Public Sub [Resume]()
            reanudar.Set()
        End Sub

        Public Shared Function FormatSizeBinary(ByVal size As Long, ByVal decimals As Integer) As String
            Dim unidades() As String = {"B", "KiB", "MiB", "GiB", "TiB"}
            Dim valor As Double = size
            Dim i As Integer = 0
            While valor >= 1024 AndAlso i < unidades.Length - 1
                valor /= 1024
                i += 1
            End While
            Return valor.ToString("F" & decimals) & " " & unidades(i)
        End Function

        Private Sub bgwDownloader_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwDownloader.DoWork
            Dim bloque(65535) As Byte
            Dim leidos As Integer
            For Each archivo As FileInfo In Files
                Dim destino As String = Path.Combine(LocalDirectory, archivo.Name)
                If reemplazar Then File.Delete(destino)
                Do
                    bytesEnDisco = If(File.Exists(destino), New IO.FileInfo(destino).Length, 0)
                    Dim solicitud As HttpWebRequest = WebRequest.Create(archivo.Path)
                    If bytesEnDisco > 0 Then solicitud.AddRange(bytesEnDisco)
                    Dim respuesta As HttpWebResponse
                    Try
                        respuesta = solicitud.GetResponse()
                    Catch ex As WebException When ex.Response IsNot Nothing AndAlso CType(ex.Response, HttpWebResponse).StatusCode = 416
                        ' The range starts at the file's end: the file is already whole.
                        CurrentFileSize = bytesEnDisco
                        Exit Do
                    End Try
                    If respuesta.StatusCode <> HttpStatusCode.PartialContent Then bytesEnDisco = 0
                    CurrentFileSize = bytesEnDisco + respuesta.ContentLength
                    Using salida As New FileStream(destino, If(bytesEnDisco > 0, FileMode.Append, FileMode.Create)), entrada As Stream = respuesta.GetResponseStream()
                        Do
                            leidos = entrada.Read(bloque, 0, bloque.Length)
                            salida.Write(bloque, 0, leidos)
                            bytesEnDisco += leidos
                            TotalProgress += leidos
                            recibidosVentana += leidos
                            If reloj.ElapsedMilliseconds >= 500 Then
                                DownloadSpeed = recibidosVentana * 1000 \ reloj.ElapsedMilliseconds
                                recibidosVentana = 0
                                reloj.Restart()
                                bgwDownloader.ReportProgress(0)
                            End If
                        Loop While leidos > 0 AndAlso Not IsPaused
                        If leidos > 0 Then solicitud.Abort()
                    End Using
                    If leidos = 0 Then Exit Do
                    ' Paused: every byte received is in the file; the rest is asked for on Resume.
                    bgwDownloader.ReportProgress(0)
                    reanudar.WaitOne()
                    recibidosVentana = 0
                    reloj.Restart()
                    bgwDownloader.ReportProgress(0)
                Loop
            Next
            descargo = True
            bgwDownloader.ReportProgress(100)
        End Sub

        Private Sub bgwDownloader_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwDownloader.ProgressChanged
            RaiseEvent ProgressChanged()
        End Sub
    End Class
End Namespace
