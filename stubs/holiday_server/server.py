#!/usr/bin/env python3
"""Stand-in for the holiday-file server that A Real Budget downloads holidays from.

The real server can't be had. This one runs on loopback and serves, under /holiday_files/:
  Holiday_file_list.txt   one file name a line, "<code>_<country>.xml", built from holidays.txt
  <code>_<country>.xml     that country's holidays, written in the program's own holidays file
                           format (the XmlSerializer form of List(Of C_Holiday) with its
                           C_YearlyPattern), built from holidays.txt on each request.
Point the program at it with the setting ARB_HOLIDAY_FILES_URL=http://127.0.0.1:<port>/holiday_files/
Usage: python3 server.py [port]   (default 8765)
"""
import os, sys, urllib.parse
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from xml.sax.saxutils import escape

HERE = os.path.dirname(os.path.abspath(__file__))
WEEKDAYS = ["Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"]
TYPES = {"day": "NthDay", "workday": "NthWorkday", "ordinal": "Ordinal"}


def read_spec():
    countries = {}
    with open(os.path.join(HERE, "holidays.txt"), encoding="utf-8") as f:
        for line in f:
            line = line.strip()
            if not line or line.startswith("#"):
                continue
            code, country, name, rule, month, nth, weekday, days = line.split("|")
            countries.setdefault(f"{code}_{country}.xml", []).append(
                (name, TYPES[rule], int(month), int(nth), weekday, int(days)))
    return countries


def holiday_file(holidays):
    out = ['<?xml version="1.0" encoding="utf-8"?>',
           '<ArrayOfC_Holiday xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance" '
           'xmlns:xsd="http://www.w3.org/2001/XMLSchema">']
    for order, (name, kind, month, nth, weekday, days) in enumerate(holidays):
        # OrdinalSelectionPattern holds the weekday as the pattern combo boxes tag it: Sunday = 3
        ordinal = WEEKDAYS.index(weekday) + 3 if weekday else 3
        out += ["  <C_Holiday>",
                f"    <Key>{order + 1}</Key>",
                f"    <ListOrder>{order}</ListOrder>",
                f"    <Name>{escape(name)}</Name>",
                f"    <NumberDays>{days}</NumberDays>",
                "    <ObserveOnWeekend>true</ObserveOnWeekend>",
                "    <Pattern>",
                f"      <TypeOfPattern>{kind}</TypeOfPattern>",
                "      <EveryYYears>1</EveryYYears>",
                f"      <NthValue>{nth}</NthValue>",
                f"      <OrdinalSelectionPattern>{ordinal}</OrdinalSelectionPattern>",
                f"      <SelectedMonth>{month}</SelectedMonth>",
                "    </Pattern>",
                "  </C_Holiday>"]
    out.append("</ArrayOfC_Holiday>")
    return "\r\n".join(out) + "\r\n"


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        path = urllib.parse.unquote(urllib.parse.urlparse(self.path).path)
        if not path.startswith("/holiday_files/"):
            return self.send_error(404)
        name = path[len("/holiday_files/"):]
        countries = read_spec()
        if name == "Holiday_file_list.txt":
            body = "\r\n".join(sorted(countries)) + "\r\n"
        elif name in countries:
            body = holiday_file(countries[name])
        else:
            return self.send_error(404)
        data = body.encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", "text/plain; charset=utf-8" if name.endswith(".txt") else "application/xml")
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)


if __name__ == "__main__":
    port = int(sys.argv[1]) if len(sys.argv) > 1 else 8765
    ThreadingHTTPServer(("127.0.0.1", port), Handler).serve_forever()
