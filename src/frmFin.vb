Public Class frmFin
    Private Sub btnFinalizar_Click(sender As System.Object, e As System.EventArgs) Handles btnFinalizar.Click

    End Sub
    Private Sub fin_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.ControlBox = False
        Me.WebBrowser1.Visible = True
        ' Yesterday's day number and its month, so on 1 March this sends
        ' Dia=28 (or 29) and Mes=2.
        Dim dia As String = DateAdd(DateInterval.Day, -1, Date.Now).Day
        Dim mes As String = Month(DateAdd(DateInterval.Day, -1, Date.Now))
        MsgBox("http://www.cylabex.example/publico/a2/avidescarga.aspx?Dia=" & dia & "&Mes=" & mes & "")
        Me.WebBrowser1.Navigate("http://www.cylabex.example/publico/a2/avidescarga.aspx?Dia=" & dia & "&Mes=" & mes & "")
    End Sub

End Class
