#!/usr/bin/env python3
"""Stand-in for walaiclm3service, the parallel site's SOAP service (none can be had here): a
second library whose own catalogue (bibs with their MARC rows, items, keyword index) is kept in
DATADIR/walaiclm3service.json. It answers the operations of BelsaVik.walaiclm3service.ServiceSoap
that BibDataLink, Acquisition (CheckMessageRepeat) and Cataloging's FrmItem/FrmItemList call.
Usage: server.py PORT DATADIR"""
import os
import re
import sys
import time

sys.path.insert(0, os.path.join(os.path.dirname(os.path.abspath(__file__)), "..", "soap"))
from soap import Fault, Store, Table, child, flag, serve, tables, text  # noqa: E402

ITEM_FIELDS = ["txtBarcode", "txtAccess", "cmbCallNo", "txtVolume", "nudCopy", "cmbItemClass", "cmbCollection",
               "cmbLocation", "cmbCurLocate", "cmbItemStatus", "nudPrice", "cmbItemSource", "txtPublicNote",
               "txtStaffNote", "txtCiMessage", "txtCoMessage", "rdbByPolicy", "nudMaxItem", "txtEventNote"]


def subfields(data):
    """'$aTitle$bRest' or with the MARC delimiter 0x1F -> {'a': 'Title', 'b': 'Rest'} (first of each)."""
    out = {}
    for part in re.split("[\x1f$]", data or "")[1:]:
        if part:
            out.setdefault(part[0], part[1:].strip(" /:;,."))
    return out


def basic(rows):
    first = lambda tag: next((r for r in rows if r.get("tagid") == tag), None)
    def sub(tag, codes):
        r = first(tag)
        s = subfields(r.get("subfield")) if r else {}
        return " ".join(s[c] for c in codes if s.get(c))
    leader = (first("Leader") or first("000") or {}).get("subfield", "")
    return {"title": sub("245", "ab"), "author": sub("100", "a") or sub("110", "a") or sub("111", "a"),
            "isbn": sub("020", "a") or sub("022", "a"), "year": sub("260", "c") or sub("264", "c"),
            "edition": sub("250", "a"), "mattypeid": "2" if leader[7:8] == "s" else "1"}


def norm(s):
    return re.sub(r"[\W_]+", "", (s or "").lower())


def main():
    port, folder = int(sys.argv[1]), sys.argv[2]
    store = Store(folder, "walaiclm3service", {"bibs": {}, "items": {}, "index": {}})
    db = store.data

    def next_id(table):
        return str(max([int(k) for k in db[table]] or [0]) + 1)

    def bib_of(req):
        bibid = text(req, "bibid")
        return bibid, db["bibs"].get(bibid)

    def repeat(title, author, isbn, year, edition):
        found = [b for b, r in db["bibs"].items() if norm(r["title"]) == norm(title)
                 and all(not want or norm(r[k]) == norm(want) for k, want in
                         (("author", author), ("isbn", isbn), ("year", year), ("edition", edition)))]
        head = "%s / %s\n-------------------------------------------------------\n" % (title, author)
        if found:
            return head + "ซ้ำ BibID " + ", ".join(found), True, found[0], "ซ้ำ"
        return head + "ไม่ซ้ำ", False, "", "ไม่ซ้ำ"

    def item_rows(items):
        return [{"itemid": i, "bibid": it["bibid"], "barcode": it["txtBarcode"], "callno": it["cmbCallNo"],
                 "unit": it["txtVolume"], "copy": it["nudCopy"], "collectionname": it["cmbCollection"],
                 "locationname": it["cmbLocation"], "itemstatusname": it["cmbItemStatus"],
                 "itemstatusid": it["cmbItemStatus"]} for i, it in items]

    item_cols = ["itemid", "bibid", "barcode", "callno", "unit", "copy", "collectionname", "locationname",
                 "itemstatusname", "itemstatusid"]

    def search(req):
        words = norm(text(req, "keyword"))
        kind = text(req, "searchtype").lower()
        hits = []
        for bibid, r in sorted(db["bibs"].items(), key=lambda kv: int(kv[0])):
            if kind in r and kind != "":
                hay = norm(r[kind])
            else:
                hay = " ".join(db["index"].get(bibid, [])) or norm(r["title"] + r["author"] + r["isbn"])
            if words in hay:
                hits.append({"bibid": bibid, "title": r["title"], "author": r["author"], "isbn": r["isbn"]})
        return hits

    def create_bib(req):
        rows = next(iter(tables(child(req, "ds")).values()), [])
        if not rows:
            raise Fault("the data set holds no MARC rows")
        bibid = next_id("bibs")
        db["bibs"][bibid] = dict(basic(rows), rows=rows, createby=text(req, "username"),
                                 locationid=text(req, "locationid"))
        store.save()
        return [("CreateBibResult", bibid)]

    def add_index(req):
        bibid = text(req, "bibid")
        rows = next(iter(tables(child(req, "ds")).values()), [])
        words = [norm(v) for r in rows for v in subfields(r.get("subfield")).values() if norm(v)]
        if flag(req, "isnew"):
            db["index"][bibid] = words
        else:
            db["index"].setdefault(bibid, []).extend(words)
        store.save()
        return []

    def add_item(req):
        bibid = text(req, "bibid")
        if bibid not in db["bibs"]:
            return [("AddItemResult", False)]
        itm = child(req, "itm")
        item = {f: text(itm, f) for f in ITEM_FIELDS}
        if any(it["txtBarcode"] == item["txtBarcode"] for it in db["items"].values()):
            return [("AddItemResult", False)]
        accom = child(req, "accomList")
        item.update(bibid=bibid, createby=text(req, "username"), acctag=text(req, "acctag"),
                    accompany=[a.text for a in accom] if accom is not None else [])
        db["items"][next_id("items")] = item
        store.save()
        return [("AddItemResult", True)]

    def check_message_repeat(req):
        msg, rep, bibid, note = repeat(*(text(req, k) for k in ("title", "author", "isbn", "year", "edition")))
        return [("CheckMessageRepeatResult", msg), ("isRepeat", rep), ("BIBID", bibid), ("repeatNote", note)]

    def accompany(req):
        wanted = [a.text for a in child(req, "accomList")]
        return [("GetAccompanyResult", Table(item_cols, item_rows(
            (i, it) for i, it in db["items"].items() if it["txtBarcode"] in wanted)))]

    def by_bib(req):
        bibid, bib = bib_of(req)
        return bibid, [(i, it) for i, it in db["items"].items() if it["bibid"] == bibid]

    ops = {
        "GetMaxBibid": lambda req: [("GetMaxBibidResult", max([int(k) for k in db["bibs"]] or [0]))],
        "GetMaxItemid": lambda req: [("GetMaxItemidResult", max([int(k) for k in db["items"]] or [0]))],
        "GetServerDateTime": lambda req: [("GetServerDateTimeResult", time.strftime("%Y%m%d %H%M%S"))],
        "GetDataFromBibid": lambda req: [("GetDataFromBibidResult", Table(
            ["tagid", "indicator1", "indicator2", "subfield"], (bib_of(req)[1] or {"rows": []})["rows"]))],
        "CheckRepeat": lambda req: [("CheckRepeatResult", repeat(
            *(text(req, k) for k in ("title", "author", "isbn", "year", "edition")))[0])],
        "CheckMessageRepeat": check_message_repeat,
        "GetBibBasicInfo": lambda req: [("GetBibBasicInfoResult", Table(
            ["bibid", "title", "author", "mattypeid"],
            [dict(bib_of(req)[1], bibid=bib_of(req)[0])] if bib_of(req)[1] else []))],
        "GetItemByBib": lambda req: [("GetItemByBibResult", Table(item_cols, item_rows(by_bib(req)[1])))],
        "GetCallNoByBib": lambda req: [("GetCallNoByBibResult", Table(["callnum"], [
            {"callnum": c} for c in sorted({it["cmbCallNo"] for _, it in by_bib(req)[1] if it["cmbCallNo"]})]))],
        "GetItemExcludeMe": lambda req: [("GetItemExcludeMeResult", Table(item_cols, item_rows(
            (i, it) for i, it in db["items"].items()
            if it["txtBarcode"] == text(req, "barcode") and i != text(req, "itemid"))))],
        "GetAccompany": accompany,
        "ExistBarcode": lambda req: [("ExistBarcodeResult", any(
            it["txtBarcode"] == text(req, "barcode") for it in db["items"].values()))],
        "CreateBib": create_bib,
        "AddItem": add_item,
        "AddIndex": add_index,
        "SearchKeyword": lambda req: [("SearchKeywordResult", Table(["bibid", "title", "author", "isbn"], search(req)[
            (int(text(req, "pageno", "1")) - 1) * int(text(req, "rowperpage", "20")):
            int(text(req, "pageno", "1")) * int(text(req, "rowperpage", "20"))]))],
        "SearchKeywordTotal": lambda req: [("SearchKeywordTotalResult", len(search(req)))],
    }
    serve(port, ops, "walaiclm3service stand-in")


if __name__ == "__main__":
    main()
