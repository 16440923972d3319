#!/usr/bin/python3
# Stand-in for the mobile server at Server_URL (127.0.0.1:8000), which keeps the phones' app users
# and pushes to them; the real one can't be had here. GET serves the files of the folder it is
# started in (QuaneTra's uploads/BravaZo.zip, the message pictures). POST /BravaZo.php answers 200
# and prints the post's action and maid ids, one line each; it approves nothing. Other POSTs: 404.
from http.server import SimpleHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs


class Handler(SimpleHTTPRequestHandler):
    def do_POST(self):
        body = self.rfile.read(int(self.headers.get("Content-Length") or 0)).decode("utf-8")
        if self.path != "/BravaZo.php":
            self.send_error(404)
            return
        fields = parse_qs(body)
        print("BravaZo.php", *("%s=%s" % (k, fields[k][0]) for k in ("action", "maid_id", "old_maid_id") if k in fields), flush=True)
        self.send_response(200)
        self.send_header("Content-Length", "0")
        self.end_headers()


ThreadingHTTPServer(("127.0.0.1", 8000), Handler).serve_forever()
