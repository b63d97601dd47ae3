' Needs the GeoIP stand-in (stubs/geoip) on port 8090.
Public Class ContractTests

    <Xunit.Fact>
    Public Sub ChannelForTheContractAnswersGetGeoIP()
        ' Builds the channel from the contract interface and a plain BasicHttpBinding alone, with
        ' no generated client and no configured endpoint, so only the contract's wire shape is
        ' tested.
        Dim factory As New System.ServiceModel.ChannelFactory(Of Global.GeoIP.GeoIPS.GeoIPServiceSoap)(New System.ServiceModel.BasicHttpBinding(), "http://localhost:8090/geoipservice.asmx")

        Dim answer = factory.CreateChannel().GetGeoIP("81.2.69.142")

        Xunit.Assert.Equal(1, answer.ReturnCode)
        Xunit.Assert.Equal("81.2.69.142", answer.IP)
        Xunit.Assert.Equal("United Kingdom", answer.CountryName)
        Xunit.Assert.Equal("GB", answer.CountryCode)
    End Sub

End Class
