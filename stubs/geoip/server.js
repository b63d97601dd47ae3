// Stand-in for the public GeoIP SOAP service (GeoIPServiceSoap), which is gone: answers
// GetGeoIP for the address sent and GetGeoIPContext for the caller's own address, with the
// country that the geoip-country package's data gives. Port: PORT, else 8090 (002's App.config).
const geoip = require('geoip-country');
const { serve, field, elements } = require('../soap');

const countryNames = new Intl.DisplayNames(['en'], { type: 'region' });

function geoIP(address) {
  const found = geoip.lookup(address);
  return elements({
    ReturnCode: found ? 1 : 0,
    IP: address,
    ReturnCodeDetails: found ? 'Success' : 'No country found for this IP address',
    CountryName: found ? countryNames.of(found.country) : '',
    CountryCode: found ? found.country : '',
  });
}

serve(process.env.PORT || 8090, 'http://www.webservicex.net/', {
  GetGeoIP: body => ({ result: `<GetGeoIPResult>${geoIP((field(body, 'IPAddress') || '').trim())}</GetGeoIPResult>` }),
  GetGeoIPContext: (body, req) => ({ result: `<GetGeoIPContextResult>${geoIP(req.socket.remoteAddress.replace(/^::ffff:/, ''))}</GetGeoIPContextResult>` }),
});
