// Stand-in helper shared by the stand-in servers in this folder: a minimal SOAP 1.1
// endpoint over HTTP. Each operation gets the request envelope and answers the children
// of its <Operation>Response element (and SOAP headers); an error becomes a SOAP fault.
const http = require('http');

const escape = text => String(text).replace(/&/g, '&amp;').replace(/</g, '&lt;').replace(/>/g, '&gt;');

// The text of the first element with this local name, whatever its prefix; null when absent.
function field(xml, name) {
  const match = new RegExp(`<(?:\\w+:)?${name}(?:\\s[^>]*)?>([^<]*)</`).exec(xml);
  return match ? match[1].replace(/&lt;/g, '<').replace(/&gt;/g, '>').replace(/&amp;/g, '&') : null;
}

const elements = values => Object.entries(values).map(([name, value]) => `<${name}>${escape(value)}</${name}>`).join('');

function serve(port, namespace, operations) {
  return http.createServer((req, res) => {
    let body = '';
    req.setEncoding('utf8');
    req.on('data', chunk => body += chunk);
    req.on('end', () => {
      const operation = (/<(?:\w+:)?Body[^>]*>\s*<(?:\w+:)?(\w+)/.exec(body) || [])[1];
      let status = 200, content;
      try {
        if (!operations.hasOwnProperty(operation)) throw new Error(`Unknown operation: ${operation}`);
        const { header = '', result } = operations[operation](body, req);
        content = (header && `<soap:Header>${header}</soap:Header>`) +
          `<soap:Body><${operation}Response xmlns="${namespace}">${result}</${operation}Response></soap:Body>`;
      } catch (error) {
        status = 500;
        content = `<soap:Body><soap:Fault><faultcode>soap:Server</faultcode><faultstring>${escape(error.message)}</faultstring><detail /></soap:Fault></soap:Body>`;
      }
      res.writeHead(status, { 'Content-Type': 'text/xml; charset=utf-8' });
      res.end('<?xml version="1.0" encoding="utf-8"?><soap:Envelope xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">' +
        content + '</soap:Envelope>');
    });
  }).listen(port, () => console.log(`listening on port ${port}`));
}

module.exports = { serve, field, elements };
