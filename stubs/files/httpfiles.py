#!/usr/bin/env python3
"""The file server's HTTP side (stubs/files/serve.sh): python3's http.server with CGI over the
folder that the FTP side serves, which also takes a file uploaded by POST to a path outside
cgi-bin, as WebClient.UploadFile sends it (multipart/form-data, one part holding the file; a plain
body is the file itself), and stores it under that path, where the FTP side and the readers of the
folder find it. Arguments: address, port, folder."""
import os
import sys
from functools import partial
from http.server import CGIHTTPRequestHandler, ThreadingHTTPServer


class Handler(CGIHTTPRequestHandler):
    def do_POST(self):
        if self.is_cgi():
            return self.run_cgi()
        body = self.rfile.read(int(self.headers.get("Content-Length", 0)))
        boundary = self.headers.get_param("boundary")
        if boundary:
            # Each part is "--boundary CRLF headers CRLF CRLF data CRLF"; the file is the part with a filename.
            parts = [p.partition(b"\r\n\r\n") for p in body.split(b"--" + boundary.encode())]
            body = next((data[:-2] for head, _, data in parts if b"filename=" in head), None)
            if body is None:
                return self.send_error(400, "No file in the form")
        path = self.translate_path(self.path)
        os.makedirs(os.path.dirname(path), exist_ok=True)
        with open(path, "wb") as f:
            f.write(body)
        self.send_response(201)
        self.send_header("Content-Length", "0")
        self.end_headers()


ThreadingHTTPServer((sys.argv[1], int(sys.argv[2])), partial(Handler, directory=sys.argv[3])).serve_forever()
