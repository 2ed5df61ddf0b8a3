#!/usr/bin/env python3
"""Stand-in for a Solr search server (none can be had here): keeps the documents posted to
<core>/update (XML add, delete by id or query, commit) in a JSON file per core, and answers
<core>/select queries (q, fq, rows, start, fl, wt=json|xml) for the program's SolrIndex.
Added and deleted documents become visible at commit, as in Solr. The unique key is "id".
Usage: solr_server.py PORT DATADIR"""
import json
import os
import re
import sys
import threading
import xml.etree.ElementTree as ET
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlsplit
from xml.sax.saxutils import escape, quoteattr

LOCK = threading.Lock()
CORES = {}  # core path -> {"docs": {id: {field: [values]}}, "pending": [ops]}


def core(path):
    if path not in CORES:
        name = os.path.join(DATA, re.sub(r"[^A-Za-z0-9]+", "_", path.strip("/")) + ".json")
        docs = json.load(open(name, encoding="utf-8")) if os.path.exists(name) else {}
        CORES[path] = {"docs": docs, "pending": [], "file": name}
    return CORES[path]


# ---- query language: field:value, field:"phrase", value*, *:*, AND/OR/NOT, +/-, ( ) ----
TOKEN = re.compile(r'\s*(\(|\)|(?:(?:[^\s()"\\]|\\.)+:)?"(?:[^"\\]|\\.)*"|(?:[^\s()"\\]|\\.)+)')


def tokens(q):
    out, pos = [], 0
    while pos < len(q):
        m = TOKEN.match(q, pos)
        if not m:
            break
        out.append(m.group(1))
        pos = m.end()
    return out


def unescape(s):
    return re.sub(r"\\(.)", r"\1", s)


def words(s):
    return re.findall(r"\w+", s.lower())


def term_matches(doc, field, value):
    if value.startswith('"'):
        value, phrase, prefix = unescape(value[1:-1]), True, False
    else:
        prefix = value.endswith("*") and not value.endswith("\\*")
        value, phrase = unescape(value[:-1] if prefix else value), False
    fields = doc.keys() if field in (None, "*") else [field]
    for f in fields:
        for v in doc.get(f, []):
            if value == "*" or v == value or v.lower() == value.lower():
                return True
            vw, tw = words(v), words(value)
            if not tw:
                continue
            if prefix and len(tw) == 1 and any(w.startswith(tw[0]) for w in vw):
                return True
            if any(vw[i:i + len(tw)] == tw for i in range(len(vw) - len(tw) + 1)):
                return True
    return False


def parse(q, default_field):
    toks = tokens(q)
    pos = [0]

    def peek():
        return toks[pos[0]] if pos[0] < len(toks) else None

    def take():
        pos[0] += 1
        return toks[pos[0] - 1]

    def expr():
        clauses = []  # (occur, matcher): occur is "must", "should" or "not"
        op = "OR"
        while peek() not in (None, ")"):
            t = peek()
            if t in ("AND", "&&", "OR", "||"):
                op = "AND" if take() in ("AND", "&&") else "OR"
                if op == "AND" and clauses and clauses[-1][0] == "should":
                    clauses[-1] = ("must", clauses[-1][1])
                continue
            occur = "must" if op == "AND" else "should"
            if t in ("NOT", "!"):
                take()
                occur = "not"
            elif t[0] in "+-" and len(t) > 1:
                toks[pos[0]] = t[1:]
                occur = "must" if t[0] == "+" else "not"
            clauses.append((occur, unary()))
            op = "OR"
        return lambda d: match_clauses(clauses, d)

    def unary():
        t = take()
        if t == "(":
            m = expr()
            if peek() == ")":
                take()
            return m
        field, value = None, t
        m = re.match(r'((?:[^:\\"]|\\.)+):(.+)$', t)
        if m:
            field, value = unescape(m.group(1)), m.group(2)
        if field == "*" and value == "*":
            return lambda d: True
        fld = field or default_field
        return lambda d: term_matches(d, fld, value)

    return expr()


def match_clauses(clauses, d):
    if not clauses:
        return False
    if any(o == "not" and m(d) for o, m in clauses):
        return False
    must = [m for o, m in clauses if o == "must"]
    should = [m for o, m in clauses if o == "should"]
    if must and not all(m(d) for m in must):
        return False
    if should and not must:
        return any(m(d) for m in should)
    return bool(must) or all(o == "not" for o, _ in clauses)


# ---- update messages ----
def update_ops(body):
    ops = []
    if not body.strip():
        return ops
    root = ET.fromstring(body)
    for el in [root] if root.tag != "update" else list(root):
        if el.tag == "add":
            for doc in el.findall("doc"):
                fields = {}
                for f in doc.findall("field"):
                    fields.setdefault(f.get("name"), []).append(f.text or "")
                ops.append(("add", fields))
        elif el.tag == "delete":
            for i in el.findall("id"):
                ops.append(("delete_id", i.text or ""))
            for q in el.findall("query"):
                ops.append(("delete_query", q.text or ""))
        elif el.tag in ("commit", "optimize"):
            ops.append(("commit", None))
        elif el.tag == "rollback":
            ops.append(("rollback", None))
        else:
            raise ValueError("Unknown update command <%s>" % el.tag)
    return ops


def apply(c, ops):
    for kind, arg in ops:
        if kind == "commit":
            for k, a in c["pending"]:
                if k == "add":
                    if "id" not in a:
                        raise ValueError("Document is missing mandatory uniqueKey field: id")
                    c["docs"][a["id"][0]] = a
                elif k == "delete_id":
                    c["docs"].pop(a, None)
                else:
                    m = parse(a, None)
                    for i in [i for i, d in c["docs"].items() if m(d)]:
                        del c["docs"][i]
            c["pending"] = []
            json.dump(c["docs"], open(c["file"], "w", encoding="utf-8"), ensure_ascii=False)
        elif kind == "rollback":
            c["pending"] = []
        else:
            c["pending"].append((kind, arg))


# ---- responses ----
def respond_xml(header, result=None):
    out = ['<?xml version="1.0" encoding="UTF-8"?>\n<response><lst name="responseHeader">'
           '<int name="status">%d</int><int name="QTime">0</int></lst>' % header]
    if result is not None:
        found, start, docs = result
        out.append('<result name="response" numFound="%d" start="%d">' % (found, start))
        for d in docs:
            out.append("<doc>")
            for k, vs in d.items():
                if len(vs) == 1:
                    out.append("<str name=%s>%s</str>" % (quoteattr(k), escape(vs[0])))
                else:
                    out.append("<arr name=%s>%s</arr>" % (quoteattr(k), "".join("<str>%s</str>" % escape(v) for v in vs)))
            out.append("</doc>")
        out.append("</result>")
    out.append("</response>")
    return "".join(out), "application/xml; charset=UTF-8"


def respond_json(header, result=None):
    r = {"responseHeader": {"status": header, "QTime": 0}}
    if result is not None:
        found, start, docs = result
        r["response"] = {"numFound": found, "start": start,
                         "docs": [{k: vs[0] if len(vs) == 1 else vs for k, vs in d.items()} for d in docs]}
    return json.dumps(r, ensure_ascii=False), "application/json; charset=UTF-8"


class Handler(BaseHTTPRequestHandler):
    protocol_version = "HTTP/1.0"

    def do_GET(self):
        self.handle_request(b"")

    def do_POST(self):
        self.handle_request(self.rfile.read(int(self.headers.get("Content-Length") or 0)))

    def handle_request(self, body):
        url = urlsplit(self.path)
        params = parse_qs(url.query)
        one = lambda k, d=None: params.get(k, [d])[0]
        wt = respond_xml if one("wt", "json") == "xml" else respond_json
        path, _, handler = url.path.rstrip("/").rpartition("/")
        try:
            with LOCK:
                c = core(path)
                if handler == "update":
                    ops = update_ops(body.decode("utf-8"))
                    if one("commit") == "true":
                        ops.append(("commit", None))
                    apply(c, ops)
                    text, ctype = wt(0)
                elif handler == "select":
                    matchers = [parse(q, one("df")) for q in [one("q", "*:*")] + params.get("fq", [])]
                    hits = [d for d in c["docs"].values() if all(m(d) for m in matchers)]
                    start, rows = int(one("start", "0")), int(one("rows", "10"))
                    fl = [f for f in re.split(r"[,\s]+", one("fl", "*")) if f]
                    docs = [{k: v for k, v in d.items() if "*" in fl or k in fl} for d in hits[start:start + rows]]
                    text, ctype = wt(0, (len(hits), start, docs))
                else:
                    self.send_error(404, "Unknown handler " + url.path)
                    return
        except (ValueError, ET.ParseError) as ex:
            self.send_error(400, str(ex))
            return
        data = text.encode("utf-8")
        self.send_response(200)
        self.send_header("Content-Type", ctype)
        self.send_header("Content-Length", str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def log_message(self, fmt, *args):
        pass


if __name__ == "__main__":
    DATA = sys.argv[2]
    os.makedirs(DATA, exist_ok=True)
    ThreadingHTTPServer(("127.0.0.1", int(sys.argv[1])), Handler).serve_forever()
