#!/usr/bin/env python3
# Stand-in for the licence-record web server ("suserver") that the tray program
# 010_SUCollector polls. GET /suserver/site?request=data answers the licence records of
# the data file it is given (lines "product,serial,ip"; read anew on every request) as the
# XML list SerialUploader.LoadSerials reads (Serializer.FromXml of List<SerialData>).
# GET /suserver/importdata.php (SerialReporter's blacklist report) is logged on stdout.
# Usage: python3 suserver.py DATAFILE [--port 80]   (the tray program asks http://localhost/)
import argparse
import datetime
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import parse_qs, urlsplit
from xml.sax.saxutils import escape


def read_records(path):
    with open(path, encoding="utf-8") as f:
        for line in f:
            line = line.strip()
            if line and not line.startswith("#"):
                yield [part.strip() for part in line.split(",")]


def records_xml(path):
    now = datetime.datetime.now(datetime.timezone.utc).strftime("%Y-%m-%dT%H:%M:%S")
    items = "".join(
        "<SerialData><Product>%s</Product><Serial>%s</Serial><IP>%s</IP><Time>%s</Time></SerialData>"
        % (escape(product), escape(serial), escape(ip), now)
        for product, serial, ip in read_records(path))
    return '<?xml version="1.0"?><ArrayOfSerialData>%s</ArrayOfSerialData>' % items


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlsplit(self.path)
        query = parse_qs(url.query)
        if url.path == "/suserver/site" and query.get("request") == ["data"]:
            self.answer(200, "text/xml", records_xml(self.server.data_file))
        elif url.path == "/suserver/importdata.php":
            print("importdata %s from %s: %s" % (datetime.datetime.now(datetime.timezone.utc).isoformat(),
                  self.client_address[0], {k: v[0] for k, v in query.items()}), flush=True)
            self.answer(200, "text/plain", "logged")
        else:
            self.answer(404, "text/plain", "not found")

    def answer(self, status, content_type, text):
        body = text.encode("ascii", "xmlcharrefreplace")
        self.send_response(status)
        self.send_header("Content-Type", content_type)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)


if __name__ == "__main__":
    parser = argparse.ArgumentParser()
    parser.add_argument("data_file")
    parser.add_argument("--port", type=int, default=80)
    args = parser.parse_args()
    server = HTTPServer(("localhost", args.port), Handler)
    server.data_file = args.data_file
    print("suserver on localhost:%d serving %s" % (args.port, args.data_file), flush=True)
    server.serve_forever()
