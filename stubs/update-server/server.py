#!/usr/bin/env python3
"""STAND-IN for the vendor's update server, which can't be had here.

It answers GET /version.php?id=<product> with the product's newest version as plain text, read
from the data file (versions.txt beside this script unless --data names another) at each request,
and with 404 Not Found for a product that the file does not hold. The file holds one product a
line: "<product id> <newest version>". textForge reaches it through http_proxy, so a request may
carry the vendor's whole address, which is read the same way.
Usage: server.py [--port 8765] [--data versions.txt]
"""
import argparse
import os
from http.server import BaseHTTPRequestHandler, HTTPServer
from urllib.parse import parse_qs, urlparse


def newest_version(data, product):
    with open(data, encoding="utf-8") as lines:
        for line in lines:
            fields = line.split()
            if len(fields) == 2 and fields[0].lower() == product.lower():
                return fields[1]
    return None


def main():
    parser = argparse.ArgumentParser()
    parser.add_argument("--port", type=int, default=8765)
    parser.add_argument("--data", default=os.path.join(os.path.dirname(os.path.abspath(__file__)), "versions.txt"))
    args = parser.parse_args()

    class Handler(BaseHTTPRequestHandler):
        def do_GET(self):
            url = urlparse(self.path)
            product = parse_qs(url.query).get("id", [""])[0]
            version = newest_version(args.data, product) if url.path == "/version.php" else None
            body = (version or "Not Found").encode("utf-8")
            self.send_response(200 if version else 404)
            self.send_header("Content-Type", "text/plain")
            self.send_header("Content-Length", str(len(body)))
            self.end_headers()
            self.wfile.write(body)

    HTTPServer(("127.0.0.1", args.port), Handler).serve_forever()


if __name__ == "__main__":
    main()
