"""Shared by the SOAP stand-ins in stubs/ (lmsservice, walaiclm3service, authservice,
NORVILORService): a tiny SOAP 1.1 server over http.server. Each stand-in hands serve() a dict
operation name -> function(request) that returns the children of <opResponse> as (name, value)
pairs; values are str, bool, int, bytes (base64), a Table (an ADO.NET DataTable/DataSet in the
XmlSerializer form), an Xml (written as is), a dict (a data-contract object, members in order) or a list of dicts
with their element name in "__type" (a data-contract array).
A plain GET answers 200 with the service name, as the clients probe the URL before calling."""
import base64
import json
import os
import re
import sys
import threading
import xml.etree.ElementTree as ET
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from xml.sax.saxutils import escape

ENV = "http://schemas.xmlsoap.org/soap/envelope/"
TNS = "http://tempuri.org/"
XS = "http://www.w3.org/2001/XMLSchema"
MSDATA = "urn:schemas-microsoft-com:xml-msdata"
DIFFGR = "urn:schemas-microsoft-com:xml-diffgram-v1"


class Fault(Exception):
    pass


class Xml(str):
    """Markup written into the response unescaped."""


class Table:
    """An ADO.NET DataTable (or, with dataset=True, a DataSet holding it) for the wire."""

    def __init__(self, columns, rows, name="Table", dataset=False):
        self.columns, self.rows, self.name, self.dataset = columns, rows, name, dataset

    def xml(self):
        cols = "".join('<xs:element name="%s" type="xs:string" minOccurs="0"/>' % c for c in self.columns)
        main = '' if self.dataset else ' msdata:MainDataTable="%s"' % self.name
        schema = ('<xs:schema id="NewDataSet" xmlns="" xmlns:xs="%s" xmlns:msdata="%s">'
                  '<xs:element name="NewDataSet" msdata:IsDataSet="true"%s msdata:UseCurrentLocale="true">'
                  '<xs:complexType><xs:choice minOccurs="0" maxOccurs="unbounded">'
                  '<xs:element name="%s"><xs:complexType><xs:sequence>%s</xs:sequence></xs:complexType></xs:element>'
                  '</xs:choice></xs:complexType></xs:element></xs:schema>') % (XS, MSDATA, main, self.name, cols)
        body = []
        for i, row in enumerate(self.rows):
            cells = "".join("<%s>%s</%s>" % (c, escape(str(row[c])), c) for c in self.columns
                            if row.get(c) is not None)
            body.append('<%s diffgr:id="%s%d" msdata:rowOrder="%d">%s</%s>' % (self.name, self.name, i + 1, i, cells, self.name))
        root = "NewDataSet" if self.dataset else "DocumentElement"
        return schema + ('<diffgr:diffgram xmlns:msdata="%s" xmlns:diffgr="%s"><%s xmlns="">%s</%s></diffgr:diffgram>'
                         % (MSDATA, DIFFGR, root, "".join(body), root))


def local(tag):
    return tag.rsplit("}", 1)[-1]


def child(elem, name):
    for c in elem:
        if local(c.tag) == name:
            return c
    return None


def text(elem, name, default=""):
    c = child(elem, name)
    return default if c is None or c.text is None else c.text


def flag(elem, name):
    return text(elem, name).strip().lower() == "true"


def tables(elem):
    """Reads a DataSet/DataTable sent in the XmlSerializer form: table name -> list of row dicts."""
    out = {}
    gram = next((e for e in elem.iter() if local(e.tag) == "diffgram"), None)
    if gram is None:
        return out
    for root in gram:
        if local(root.tag) == "before":
            continue
        for row in root:
            out.setdefault(local(row.tag), []).append({local(c.tag): c.text or "" for c in row})
    return out


def value_xml(name, value):
    if value is None:
        return ""
    if isinstance(value, bool):
        inner = "true" if value else "false"
    elif isinstance(value, bytes):
        inner = base64.b64encode(value).decode()
    elif isinstance(value, Table):
        inner = value.xml()
    elif isinstance(value, Xml):
        inner = value
    elif isinstance(value, dict):
        inner = "".join(value_xml(k, v) for k, v in value.items() if k != "__type")
    elif isinstance(value, list):
        inner = "".join(value_xml(item["__type"], item) for item in value)
    else:
        inner = escape(str(value))
    return "<%s>%s</%s>" % (name, inner, name)


class Store:
    """The stand-in's own data, kept as JSON in its data folder."""

    def __init__(self, folder, name, initial):
        os.makedirs(folder, exist_ok=True)
        self.path = os.path.join(folder, name + ".json")
        self.lock = threading.RLock()
        self.data = json.load(open(self.path, encoding="utf-8")) if os.path.exists(self.path) else initial

    def save(self):
        with open(self.path, "w", encoding="utf-8") as f:
            json.dump(self.data, f, ensure_ascii=False)


def serve(port, ops, title):
    class Handler(BaseHTTPRequestHandler):
        protocol_version = "HTTP/1.1"

        def log_message(self, *args):
            pass

        def send(self, status, body, ctype="text/xml; charset=utf-8"):
            data = body.encode("utf-8")
            self.send_response(status)
            self.send_header("Content-Type", ctype)
            self.send_header("Content-Length", str(len(data)))
            self.end_headers()
            self.wfile.write(data)

        def do_GET(self):
            self.send(200, "<html><body>%s</body></html>" % title, "text/html; charset=utf-8")

        def do_POST(self):
            raw = self.rfile.read(int(self.headers.get("Content-Length", 0)))
            try:
                root = ET.fromstring(re.sub(rb"&#([xX][0-9a-fA-F]+|[0-9]+);", ctrl_ref, raw))
                for e in root.iter():
                    e.text = e.text and e.text.translate(CTRL)
                body = child(root, "Body")
                request = body[0]
                op = local(request.tag)
                if op not in ops:
                    raise Fault("no operation " + op)
                with LOCK:
                    parts = ops[op](request)
                inner = "".join(value_xml(n, v) for n, v in parts)
                self.send(200, '<?xml version="1.0" encoding="utf-8"?><soap:Envelope xmlns:soap="%s"><soap:Body>'
                          '<%sResponse xmlns="%s">%s</%sResponse></soap:Body></soap:Envelope>' % (ENV, op, TNS, inner, op))
            except Exception as ex:  # every failure goes back to the client as a SOAP fault
                self.send(500, '<?xml version="1.0" encoding="utf-8"?><soap:Envelope xmlns:soap="%s"><soap:Body>'
                          '<soap:Fault><faultcode>soap:Server</faultcode><faultstring>%s</faultstring></soap:Fault>'
                          '</soap:Body></soap:Envelope>' % (ENV, escape(str(ex))))

    ThreadingHTTPServer(("127.0.0.1", port), Handler).serve_forever()


LOCK = threading.Lock()
# XML 1.0 has no control characters; .NET writes them (MARC's 0x1E and 0x1F) as references such as
# &#x1F;, which ElementTree refuses: they are read as private-use characters and turned back.
CTRL = {0xE000 + c: c for c in range(32) if c not in (9, 10, 13)}


def ctrl_ref(m):
    n = int(m.group(1)[1:], 16) if m.group(1)[:1] in b"xX" else int(m.group(1))
    return chr(0xE000 + n).encode() if 0xE000 + n in CTRL else m.group(0)


def args():
    """PORT DATADIR from the command line."""
    return int(sys.argv[1]), sys.argv[2]
