"""Stand-in for the maker's web server (http://www.lanlevel.example/scripts/), which can't be had
here. stubs/run starts it on 127.0.0.1 and points the program at it through HTTP_PROXY, so a
request's path is the whole URL. It answers the two scripts the form calls:
  GET PMSymGetDate.php?a=CODE  the latest catalog date for CODE from dates.ini beside it, or NA
  POST RenveNo.php             appends the decoded report, as a line of JSON, to the reports file
                               (LANLEVEL_REPORTS) and confirms it
Anything else is 404. Usage: server.py PORT
"""
import json
import os
import sys
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import parse_qs, urlsplit

DATES = os.path.join(os.path.dirname(os.path.abspath(__file__)), "dates.ini")
REPORTS = os.environ["LANLEVEL_REPORTS"]


class Handler(BaseHTTPRequestHandler):
    def reply(self, status, text):
        body = text.encode("utf-8")
        self.send_response(status)
        self.send_header("Content-Type", "text/plain; charset=utf-8")
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def do_GET(self):
        url = urlsplit(self.path)
        if url.path != "/scripts/PMSymGetDate.php":
            return self.reply(404, "Not found")
        code = parse_qs(url.query).get("a", [""])[0]
        with open(DATES, encoding="utf-8") as f:
            dates = dict(line.strip().split("=", 1) for line in f if "=" in line and not line.startswith(";"))
        self.reply(200, dates.get(code, "NA"))

    def do_POST(self):
        if urlsplit(self.path).path != "/scripts/RenveNo.php":
            return self.reply(404, "Not found")
        form = parse_qs(self.rfile.read(int(self.headers["Content-Length"])).decode("utf-8"), keep_blank_values=True)
        report = {key: form.get(key, [""])[0] for key in "abcdefghijkl"}
        with open(REPORTS, "a+", encoding="utf-8") as f:
            f.seek(0)
            number = len(f.readlines()) + 1
            f.write(json.dumps(report) + "\n")
        self.reply(200, "Thank you. Report %d for part %s of %s has been received." % (number, report["g"], report["e"]))


HTTPServer(("127.0.0.1", int(sys.argv[1])), Handler).serve_forever()
