' Fetches a splash picture and a click-through link from fixed web addresses at load, only when a
' network is reported; any failure closes the form. Clicking opens the link only if it parses as
' an absolute http or https address.
Imports System.Net

Public Class Splash
    Private strVinculo As String

    Private Sub Splash_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            If (My.Computer.Network.IsAvailable) Then
                Using wc As WebClient = New WebClient()
                    ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    Dim bytes As Byte() = wc.DownloadData("https://www.vendor.example/repetext/splash/splash1.jpg")
                    Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream(bytes)
                    PictureBoxSplash.Image = System.Drawing.Image.FromStream(ms)
                    strVinculo = wc.DownloadString("https://www.vendor.example/repetext/splash/splash1.txt")
                End Using
            End If


        Catch
            Close()
        End Try
    End Sub

    Private Sub PictureBoxSplash_Click(sender As Object, e As EventArgs) Handles PictureBoxSplash.Click
        Try
            Dim uriVinculo As Uri = Nothing
            ' Without a downloaded link the field is Nothing, TryCreate fails and the click does
            ' nothing.
            If Uri.TryCreate(strVinculo, UriKind.Absolute, uriVinculo) AndAlso
                (uriVinculo.Scheme = Uri.UriSchemeHttp OrElse uriVinculo.Scheme = Uri.UriSchemeHttps) Then
                Process.Start(strVinculo)
            End If
        Catch

        End Try
    End Sub


End Class
