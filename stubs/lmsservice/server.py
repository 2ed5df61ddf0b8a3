#!/usr/bin/env python3
"""Stand-in for lmsservice, the union catalogue's SOAP service (none can be had here). It keeps
the MARC records (ISO 2709) that member libraries send with saveMarc in DATADIR/lmsservice.json,
one master record per title with the other libraries' copies as symbols, and answers the
operations of BelsaVik.lmsservice.ServiceSoap that Cataloging's UnionCatalog, FrmFindUC and
FrmViewMarc call: logOn, logOff, getUCBib, downloadMarc, downloadMarcByLocal, saveMarc, delMarc,
getSearchType. Librarian accounts are in the same file (one account, ucadmin, to begin with).
Usage: server.py PORT DATADIR"""
import base64
import os
import re
import sys
import time
import uuid

sys.path.insert(0, os.path.join(os.path.dirname(os.path.abspath(__file__)), "..", "soap"))
from soap import Store, child, serve, text  # noqa: E402

SEARCH_TYPES = ["LocalBibID", "Title", "Author", "ISBN", "UCBibID", "Publisher", "MaterialType", "PublicationPlace",
                "PublicationYear", "Language", "Subject", "Tags", "CallNumber", "Location", "Master", "Symbol"]
SEARCH_FIELD = {"Title": "Title", "Author": "Author", "ISBN": "ISBNISSN", "Publisher": "Publisher",
                "MaterialType": "MaterialType", "PublicationPlace": "PublicationPlace", "Subject": "Subject",
                "PublicationYear": "PublicationYear", "Language": "Language", "Tags": "Tags",
                "CallNumber": "CallNumber"}
BIB_MEMBERS = ["Author", "CallNumber", "ISBNISSN", "Language", "LocalBibID", "Location", "Master", "MaterialType",
               "PublicationPlace", "PublicationYear", "Publisher", "Subject", "Symbol", "Tags", "Title", "UCBibID"]


def parse_marc(data):
    """ISO 2709 bytes -> (leader, [(tag, data)]); the fields are split on the field terminator."""
    s = data.decode("utf-8", "replace").rstrip("\x1d")
    end = s.index("\x1e")
    directory = s[24:end]
    tags = [directory[i:i + 3] for i in range(0, len(directory) - 11, 12)]
    return s[:24], list(zip(tags, s[end + 1:].split("\x1e")))


def sub(fields, tag, codes):
    for t, d in fields:
        if t == tag:
            parts = {p[0]: p[1:].strip(" /:;,.") for p in d.split("\x1f")[1:] if p}
            return " ".join(parts[c] for c in codes if parts.get(c))
    return ""


def describe(data):
    leader, fields = parse_marc(data)
    ctrl = dict((t, d) for t, d in fields if t < "010")
    return {"Title": sub(fields, "245", "ab"), "Author": sub(fields, "100", "a") or sub(fields, "110", "a"),
            "ISBNISSN": sub(fields, "020", "a") or sub(fields, "022", "a"),
            "Publisher": sub(fields, "260", "b") or sub(fields, "264", "b"),
            "PublicationPlace": sub(fields, "260", "a") or sub(fields, "264", "a"),
            "PublicationYear": sub(fields, "260", "c") or sub(fields, "264", "c"),
            "Subject": " ".join(sub(fields, t, "a") for t in ("650", "651", "600") if sub(fields, t, "a")),
            "CallNumber": sub(fields, "050", "ab") or sub(fields, "090", "ab"),
            "Language": ctrl.get("008", "")[35:38].strip(), "MaterialType": leader[6:8],
            "Tags": " ".join(t for t, _ in fields), "LocalBibID": ctrl.get("001", "").strip()}


def norm(s):
    return re.sub(r"[\W_]+", "", (s or "").lower())


def main():
    port, folder = int(sys.argv[1]), sys.argv[2]
    store = Store(folder, "lmsservice", {
        "librarians": {"ucadmin": {"pwd": "ucadmin", "LibrarianID": "1", "GroupID": "1", "LocationID": "1",
                                   "LocationPrefix": "UC", "CtrlTag": "001"}},
        "sessions": {}, "records": {}})
    db = store.data

    def session(req):
        return db["sessions"].get(text(req, "sessionid"))

    def records_of(location, localbibid):
        return [u for u, r in db["records"].items() if r["LocationID"] == location and r["LocalBibID"] == localbibid]

    def bib(ucbibid):
        r = db["records"][ucbibid]
        symbols = [u for u, o in db["records"].items() if o.get("Master") == ucbibid]
        item = {"__type": "BibData"}
        for m in BIB_MEMBERS:
            item[m] = {"UCBibID": ucbibid, "Location": r["LocationPrefix"], "Symbol": ",".join(
                db["records"][s]["LocationPrefix"] for s in symbols) or None}.get(m, r.get(m) or None)
        return item

    def log_on(req):
        user = db["librarians"].get(text(req, "user"))
        if user is None or user["pwd"] != text(req, "pwd"):
            return [("logOnResult", {"ErrMessage": "ชื่อผู้ใช้หรือรหัสผ่านไม่ถูกต้อง"})]
        sid = uuid.uuid4().hex
        db["sessions"][sid] = dict(user, UserName=text(req, "user"))
        store.save()
        info = {"SessionID": sid, "LogonTime": time.strftime("%Y%m%d %H%M%S")}
        info.update((k, user[k]) for k in ("LibrarianID", "GroupID", "LocationID", "LocationPrefix", "CtrlTag"))
        info["UserName"] = text(req, "user")
        return [("logOnResult", info)]

    def log_off(req):
        found = db["sessions"].pop(text(req, "sessionid"), None) is not None
        store.save()
        return [("logOffResult", found)]

    def save_marc(req):
        user = session(req)
        if user is None:
            return [("saveMarcResult", False), ("recType", "Errors"), ("err", "session not logged on")]
        data = base64.b64decode(text(req, "marcRecord"))
        try:
            rec = describe(data)
        except ValueError:
            return [("saveMarcResult", False), ("recType", "Reject"), ("err", "not an ISO 2709 record")]
        if not rec["Title"]:
            return [("saveMarcResult", False), ("recType", "Reject"), ("err", "the record has no title (245)")]
        location = text(req, "locationid")
        rec.update(LocationID=location, LocationPrefix=user["LocationPrefix"] if location == user["LocationID"]
                   else location, marc=base64.b64encode(data).decode(), savedby=user["UserName"])
        mine = records_of(location, rec["LocalBibID"]) if rec["LocalBibID"] else []
        if mine:
            ucbibid = mine[0]
            rec["Master"] = db["records"][ucbibid].get("Master")
            kind = "UpdateSymbol" if rec["Master"] else "UpdateMaster"
        else:
            ucbibid = str(max([int(u) for u in db["records"]] or [0]) + 1)
            same = [u for u, r in db["records"].items() if not r.get("Master") and (
                (rec["ISBNISSN"] and norm(r["ISBNISSN"]) == norm(rec["ISBNISSN"])) or
                (norm(r["Title"]) == norm(rec["Title"]) and norm(r["Author"]) == norm(rec["Author"])))]
            rec["Master"] = same[0] if same else None
            kind = "Symbol" if same else "Master"
        db["records"][ucbibid] = rec
        store.save()
        return [("saveMarcResult", True), ("recType", kind), ("repeat", rec["Master"] or ucbibid)]

    def get_uc_bib(req):
        kind, keyword = text(req, "searchtype"), text(req, "keyword")
        prefix, rectype = text(req, "locationPrefix", "*"), text(req, "rectype", "None")
        hits = []
        for u, r in sorted(db["records"].items(), key=lambda kv: int(kv[0])):
            if rectype == "Master" and r.get("Master") or rectype == "Symbol" and not r.get("Master"):
                continue
            if prefix not in ("", "*") and r["LocationPrefix"] != prefix and r["LocationID"] != prefix:
                continue
            if kind == "LocalBibID":
                ok = r["LocalBibID"] == keyword
            elif kind == "UCBibID":
                ok = u == keyword
            elif kind in ("Location", "Symbol", "Master"):
                ok = keyword in (r["LocationPrefix"], r["LocationID"], r.get("Master"))
            else:
                ok = norm(keyword) in norm(r.get(SEARCH_FIELD.get(kind, "Title")))
            if ok:
                hits.append(u)
        page, per = max(int(text(req, "pageno", "1")), 1), max(int(text(req, "perpage", "20")), 1)
        return [("getUCBibResult", [bib(u) for u in hits[(page - 1) * per:page * per]]), ("totalRecord", len(hits))]

    def download_by_local(req):
        mine = records_of(text(req, "locationid"), text(req, "localbibid"))
        return [("downloadMarcByLocalResult", base64.b64decode(db["records"][mine[0]]["marc"]) if mine else None)]

    def del_marc(req):
        if session(req) is None:
            return [("delMarcResult", False), ("err", "session not logged on")]
        mine = records_of(text(req, "locationid"), text(req, "localbibid"))
        if not mine:
            return [("delMarcResult", False), ("err", "no such record of this location")]
        for u in mine:
            heirs = [s for s, r in db["records"].items() if r.get("Master") == u]
            for s in heirs:  # the first symbol becomes the master of the rest
                db["records"][s]["Master"] = None if s == heirs[0] else heirs[0]
            del db["records"][u]
        store.save()
        return [("delMarcResult", True)]

    ops = {
        "logOn": log_on,
        "logOff": log_off,
        "saveMarc": save_marc,
        "delMarc": del_marc,
        "getUCBib": get_uc_bib,
        "downloadMarc": lambda req: [("downloadMarcResult", base64.b64decode(
            db["records"][text(req, "ucbibid")]["marc"]) if text(req, "ucbibid") in db["records"] else None)],
        "downloadMarcByLocal": download_by_local,
        "getSearchType": lambda req: [("getSearchTypeResult", [
            {"__type": "SearchTypePairs", "Keys": k, "Label": re.sub(r"(?<=[a-z])(?=[A-Z])", " ", k)}
            for k in SEARCH_TYPES])],
    }
    serve(port, ops, "lmsservice stand-in")


if __name__ == "__main__":
    main()
