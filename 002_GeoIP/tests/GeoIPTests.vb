' Needs the GeoIP stand-in (stubs/geoip) at the address of App.config, and a display (xvfb-run).
Public Class GeoIPTests

    <Xunit.Fact>
    Public Sub CheckIPShowsHostNameCountryNameAndCode()
        ' Setting this before the form is created keeps WinForms from installing its
        ' synchronization context on the test thread when the first control is made.
        WindowsFormsSynchronizationContext.AutoInstall = False ' as My.MyApplication.OnInitialize does
        Using form As New Global.GeoIP.Form1()
            form.Show()
            form.Controls("TextBox1").Text = "8.8.8.8"

            ' The asserts read the labels straight after, so they rely on the click handler having
            ' finished its work before PerformClick returns.
            CType(form.Controls("Button1"), Button).PerformClick()

            ' The expected host name comes from the same DNS lookup the test machine does, so this
            ' check follows the local resolver's answer instead of a fixed name.
            Xunit.Assert.Equal(System.Net.Dns.GetHostEntry("8.8.8.8").HostName, form.Controls("Label6").Text)
            Xunit.Assert.Equal("United States", form.Controls("Label7").Text)
            Xunit.Assert.Equal("US", form.Controls("Label8").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Neither address resolves to a host: Label6 must then read "unbekannt", and both country
    ''' labels must stay empty.
    ''' </summary>
    <Xunit.Theory>
    <Xunit.InlineData("999.1.1.1")>
    <Xunit.InlineData("0.0.0.0")>
    Public Sub AnAddressWhoseHostIsNotFoundShowsUnknownHostAndTheServicesAnswer(address As String)
        WindowsFormsSynchronizationContext.AutoInstall = False
        Using form As New Global.GeoIP.Form1()
            form.Show()
            form.Controls("TextBox1").Text = address

            CType(form.Controls("Button1"), Button).PerformClick()

            Xunit.Assert.Equal("unbekannt", form.Controls("Label6").Text)
            Xunit.Assert.Equal("", form.Controls("Label7").Text)
            Xunit.Assert.Equal("", form.Controls("Label8").Text)
        End Using
    End Sub

    <Xunit.Fact>
    Public Sub GeoIPContextAnswersTheCallersOwnAddressWhichHasNoCountry()
        ' Calls the proxy directly, without the form, through the endpoint configuration named
        ' GeoIPServiceSoap; GetGeoIPContext takes no address and reports on the caller, so
        ' loopback, ReturnCode 0 and empty country fields are expected.
        Dim answer = New Global.GeoIP.GeoIPS.GeoIPServiceSoapClient("GeoIPServiceSoap").GetGeoIPContext()

        Xunit.Assert.Equal("127.0.0.1", answer.IP)
        Xunit.Assert.Equal(0, answer.ReturnCode)
        Xunit.Assert.Equal("", answer.CountryCode)
        Xunit.Assert.Equal("", answer.CountryName)
    End Sub

End Class
