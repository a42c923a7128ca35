''' <summary>
''' Shows a web page for yesterday's day and month in the embedded browser; Finalizar sets envio and
''' closes only once the browser has reached the confirmation page, and otherwise asks whether to
''' close anyway.
''' </summary>
Public Class frmFinaliza
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays False when the user closes through the "finish anyway" prompt.
    ''' </summary>
    Public envio As Boolean

    Private Sub frmFinaliza_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        llenarWeb()

    End Sub


    Private Sub llenarWeb()
        Dim dia As String = DateAdd(DateInterval.Day, -1, Date.Now).Day
        Dim mes As String = Month(DateAdd(DateInterval.Day, -1, Date.Now))
        WebBrowser1.ScrollBarsEnabled = False


        Me.WebBrowser1.Navigate("http://www.cylabex.example/publico/a2/avidescarga.aspx?Dia=" & dia & "&Mes=" & mes & "")
    End Sub

    Private Sub btnFinalizar_Click(sender As System.Object, e As System.EventArgs) Handles btnFinalizar.Click
        ' Exact string match, so a query string or any other URL counts as not confirmed.
        If WebBrowser1.Document.Url.ToString.Equals("http://www.cylabex.example/publico/a2/avidescargaok.aspx") Then
            envio = True
            Me.Close()
        Else
            If MsgBox("Desea FINALIZAR igualmente?", MsgBoxStyle.YesNo, "Atención") = MsgBoxResult.Yes Then
                Me.Close()
            Else
                WebBrowser1.Focus()
            End If

        End If

    End Sub
End Class
