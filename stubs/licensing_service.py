"""Stand-in for the maker's licensing web service, which the Generator's License Request dialog
asks for a demo licence (GET /bririmex/bririmex.asmx/GetLicense?PublicKey=...&EmailAddress=...).
A licence server: it always refuses. The reply holds ErrorCode before ErrorMessage, as the
dialog reads them: 1 (an error) when no public key came, else 2 (a warning) naming the address.
Serves http://127.0.0.1:8080; the dialog's host name points here through /etc/hosts."""
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import parse_qs, urlsplit
from xml.sax.saxutils import escape


class LicensingService(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlsplit(self.path)
        if url.path != '/bririmex/bririmex.asmx/GetLicense':
            self.send_error(404)
            return
        query = parse_qs(url.query)
        public_key = query.get('PublicKey', [''])[0]
        email_address = query.get('EmailAddress', [''])[0]
        if public_key == '':
            code, message = 1, 'No public key came with the request for ' + email_address
        else:
            code, message = 2, 'No demo license is issued online for ' + email_address + \
                '. The request for the public key ' + public_key + ' goes to the vendor by mail.'
        body = ('<?xml version="1.0" encoding="utf-8"?>\n<LicenseReply>\n  <ErrorCode>%d</ErrorCode>\n'
                '  <ErrorMessage>%s</ErrorMessage>\n</LicenseReply>\n' % (code, escape(message))).encode()
        self.send_response(200)
        self.send_header('Content-Type', 'text/xml; charset=utf-8')
        self.send_header('Content-Length', str(len(body)))
        self.end_headers()
        self.wfile.write(body)


HTTPServer(('127.0.0.1', 8080), LicensingService).serve_forever()
