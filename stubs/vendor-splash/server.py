#!/usr/bin/env python3
"""STAND-IN for the vendor's splash server: an HTTPS server on 127.0.0.1:443 that serves the files of
this folder (repetext/splash/splash1.jpg, a blank placeholder picture, and splash1.txt, the link that
a click on the splash opens). start.sh makes the certificate and starts it."""
import functools, http.server, os, ssl, sys

here = os.path.dirname(os.path.abspath(__file__))
port = int(sys.argv[1]) if len(sys.argv) > 1 else 443
handler = functools.partial(http.server.SimpleHTTPRequestHandler, directory=here)
server = http.server.ThreadingHTTPServer(('127.0.0.1', port), handler)
context = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
context.load_cert_chain(os.path.join(here, 'cert.pem'), os.path.join(here, 'key.pem'))
server.socket = context.wrap_socket(server.socket, server_side=True)
server.serve_forever()
