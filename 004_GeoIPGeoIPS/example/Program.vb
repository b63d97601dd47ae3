' Example for 004: asks the GeoIP service for the country of the address given on the command
' line, through a WCF channel for the GeoIPServiceSoap contract. The address of the service is
' the second argument, else the GeoIP stand-in (stubs/geoip) on this machine.
' Usage: mono GeoIPExample.exe 8.8.8.8 [http://localhost:8090/geoipservice.asmx]
Module Program

    Sub Main(args As String())
        Dim address As String = If(args.Length > 1, args(1), "http://localhost:8090/geoipservice.asmx")
        Dim factory As New System.ServiceModel.ChannelFactory(Of Global.GeoIP.GeoIPS.GeoIPServiceSoap)(New System.ServiceModel.BasicHttpBinding(), address)
        Dim answer As Global.GeoIP.GeoIPS.GeoIP = factory.CreateChannel().GetGeoIP(args(0))
        Console.WriteLine(answer.CountryName & " (" & answer.CountryCode & ")")
    End Sub

End Module
