' Resolves the address typed into TextBox1 to a host name by reverse DNS and shows it, then asks
' the SOAP service for the country name and code.
Imports System.Net.Dns 'Win bibliothek
Public Class Form1
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        Dim Client As New GeoIPS.GeoIPServiceSoapClient("GeoIPServiceSoap")
        Dim IPAddress As String = TextBox1.Text
        Try
            Label6.Text = GetHostEntry(IPAddress).HostName 'Host wird zugewiesen
        Catch ex As System.Net.Sockets.SocketException
            Label6.Text = "unbekannt"
        Catch ex As ArgumentException
            Label6.Text = "unbekannt"
        End Try
        ' Each GetGeoIP call sends its own request, so the country name and the code come from two
        ' separate replies.
        Label7.Text = Client.GetGeoIP(IPAddress).CountryName
        Label8.Text = Client.GetGeoIP(IPAddress).CountryCode
        Client.Close()

    End Sub
End Class
