#!/usr/bin/env python3
"""Stand-in for authservice, the UC-TAL shared authority file's SOAP service (none can be had
here). It keeps authority headings in DATADIR/authservice.json and answers the operations
Authority's (and SerialControl's) AuthFrmUCLink call: SearchAuth, SearchAuthExactly, ShowLCSH,
Generate_Authority, SearchByID, ReSyntatic (plus HelloWorld of the contract).
Usage: server.py PORT DATADIR"""
import os
import re
import sys

sys.path.insert(0, os.path.join(os.path.dirname(os.path.abspath(__file__)), "..", "soap"))
from soap import Store, Table, flag, serve, text  # noqa: E402

COLUMNS = ["AUTHID", "AUTHTAG", "AUTHTYPE", "AUTHINDC1", "AUTHINDC2", "AUTHVIEWCATALOG", "AUTHVIEWOPAC", "AUTHLANG",
           "TYPENAMETHAI", "TYPENAMEENG", "AUTHSTATUS", "HEADINGSTATUS", "SEESTATUS", "SEEID", "SEEALSOSTATUS",
           "REFSYMBOL"]
TYPES = {"100": ("ชื่อบุคคล", "Personal name"), "110": ("ชื่อนิติบุคคล", "Corporate name"),
         "111": ("ชื่อการประชุม", "Meeting name"), "130": ("ชื่อเรื่องแบบฉบับ", "Uniform title"),
         "150": ("หัวเรื่อง", "Topical term"), "151": ("ชื่อภูมิศาสตร์", "Geographic name")}


def resyntax(heading):
    """Collapses runs of spaces, drops spaces around subdivisions (--) and before punctuation."""
    s = re.sub(r"\s+", " ", heading or "").strip()
    s = re.sub(r"\s*--\s*", "--", s)
    return re.sub(r"\s+([,.;:)])", r"\1", s).strip(" .,;:")


def plain(heading):
    return resyntax(re.sub(r"[$\x1f][a-z0-9]", lambda m: "--" if m.start() > 0 and m.group()[1] in "vxyz" else " ",
                           heading or ""))


def norm(s):
    return re.sub(r"[\W_]+", "", plain(s).lower())


def main():
    port, folder = int(sys.argv[1]), sys.argv[2]
    store = Store(folder, "authservice", {"auth": {}})
    db = store.data["auth"]

    def row(authid, refsymbol=""):
        a = db[authid]
        return dict(a, AUTHID=authid, REFSYMBOL=refsymbol)

    def search(req, exact):
        want, tag, kind = norm(text(req, "keyword")), text(req, "auth_tag").strip(), text(req, "auth_type").strip()
        hits = [i for i, a in sorted(db.items(), key=lambda kv: int(kv[0]))
                if (not tag or a["AUTHTAG"] == tag) and (not kind or a["AUTHTYPE"] == kind)
                and (norm(a["AUTHVIEWCATALOG"]) == want if exact else want in norm(a["AUTHVIEWCATALOG"]))]
        return Table(COLUMNS, [row(i) for i in hits])

    def generate(req):
        content, tag = text(req, "auth_content"), text(req, "auth_tag").strip()
        same = [i for i, a in db.items() if a["AUTHTAG"] == tag and norm(a["AUTHVIEWCATALOG"]) == norm(content)]
        if same:
            return [("Generate_AuthorityResult", same[0])]
        authid = str(max([int(i) for i in db] or [0]) + 1)
        names = TYPES.get(tag, ("หัวเรื่อง", "Heading"))
        db[authid] = {"AUTHTAG": tag, "AUTHTYPE": text(req, "auth_type").strip(),
                      "AUTHINDC1": text(req, "indc1"), "AUTHINDC2": text(req, "indc2"),
                      "AUTHVIEWCATALOG": resyntax(content), "AUTHVIEWOPAC": plain(content),
                      "AUTHLANG": "tha" if re.search("[\u0e00-\u0e7f]", content) else "eng",
                      "TYPENAMETHAI": names[0], "TYPENAMEENG": names[1], "AUTHSTATUS": "1", "HEADINGSTATUS": "1",
                      "SEESTATUS": text(req, "see_status", "0").strip() or "0", "SEEID": "", "SEEALSOSTATUS": "0",
                      "LEADER": text(req, "leader"), "F008": text(req, "_008"),
                      "ACCESSORY": flag(req, "gen_accessory")}
        store.save()
        return [("Generate_AuthorityResult", authid)]

    def show_lcsh(req):
        authid = text(req, "auth_id")
        if authid not in db:
            return [("ShowLCSHResult", Table(COLUMNS, []))]
        refs = [row(i, "UF") for i, a in db.items() if a["SEEID"] == authid]
        refs += [row(db[authid]["SEEID"], "USE")] if db[authid]["SEEID"] in db else []
        return [("ShowLCSHResult", Table(COLUMNS, [row(authid)] + refs))]

    ops = {
        "HelloWorld": lambda req: [("HelloWorldResult", "Hello World")],
        "SearchAuth": lambda req: [("SearchAuthResult", search(req, False))],
        "SearchAuthExactly": lambda req: [("SearchAuthExactlyResult", search(req, True))],
        "ShowLCSH": show_lcsh,
        "Generate_Authority": generate,
        "SearchByID": lambda req: [("SearchByIDResult", Table(
            COLUMNS, [row(text(req, "auth_id"))] if text(req, "auth_id") in db else []))],
        "ReSyntatic": lambda req: [("ReSyntaticResult", resyntax(text(req, "view_catalog")))],
    }
    serve(port, ops, "authservice stand-in")


if __name__ == "__main__":
    main()
