#!/usr/bin/env python3
"""Stand-in for the circulation monitor's SOAP service, NORVILORService (none can be had here).
It answers the operations AdministrativeTool's FrmCirMonitor calls (getLocationClient,
getZoneClient, getCirOnLibrary, getCirOnLocation, getCirOnZone) with DataSets counted from the
library database: the check-outs (vtcidcheckout) and returns (vtcidreturn) of lib_circulation in
the given period, per location, zone and registered client.
Usage: server.py PORT DBHOST DBPORT DBNAME DBUSER DBPASSWORD"""
import os
import sys

import pymysql

sys.path.insert(0, os.path.join(os.path.dirname(os.path.abspath(__file__)), "..", "soap"))
from soap import Table, serve, text  # noqa: E402

ACTIVITY = ("select vtcidcheckout vtcid from lib_circulation where concat(checkoutdate, ' ', checkouttime) between %s and %s "
            "union all select vtcidreturn from lib_circulation where concat(returndate, ' ', returntime) between %s and %s")
CLIENTS = ("from lib_location d join lib_vtczone c on c.locationid = d.locationid "
           "join lib_virtualclient b on b.vtczoneid = c.vtczoneid ")


def main():
    port, host, dbport, name, user, pwd = sys.argv[1:7]

    def rows(sql, *params):
        conn = pymysql.connect(host=host, port=int(dbport), user=user, password=pwd, database=name,
                               charset="utf8mb4", cursorclass=pymysql.cursors.DictCursor)
        try:
            with conn.cursor() as cur:
                cur.execute(sql, params)
                return [{k.lower(): v for k, v in r.items()} for r in cur.fetchall()]
        finally:
            conn.close()

    def counted(req, columns, group, where="", *params):
        d1, d2 = text(req, "date1"), text(req, "date2")
        sql = ("select %s, count(a.vtcid) total " % group + CLIENTS +
               "left join lib_client e on e.clientid = b.clientid "
               "left join (" + ACTIVITY + ") a on a.vtcid = b.vtcid " + where + " group by " + group)
        return Table(columns + ["total"], rows(sql, d1, d2, d1, d2, *params), dataset=True)

    def location(req):
        return text(req, "locationid", "-1")

    ops = {
        "getLocationClient": lambda req: [("getLocationClientResult", Table(
            ["locationid", "locationnamethai"],
            rows("select distinct d.locationid, d.locationnamethai " + CLIENTS), dataset=True))],
        "getZoneClient": lambda req: [("getZoneClientResult", Table(
            ["vtczoneid", "vtczonename", "locationid"],
            rows("select distinct c.vtczoneid, c.vtczonename, c.locationid " + CLIENTS +
                 "where (c.locationid = %s or %s = '-1')", location(req), location(req)), dataset=True))],
        "getCirOnLibrary": lambda req: [("getCirOnLibraryResult", counted(
            req, ["locationid", "locationnamethai"], "d.locationid, d.locationnamethai"))],
        "getCirOnLocation": lambda req: [("getCirOnLocationResult", counted(
            req, ["locationid", "locationnamethai", "vtczoneid", "vtczonename"],
            "d.locationid, d.locationnamethai, c.vtczoneid, c.vtczonename",
            "where (d.locationid = %s or %s = '-1')", location(req), location(req)))],
        "getCirOnZone": lambda req: [("getCirOnZoneResult", counted(
            req, ["locationid", "locationnamethai", "vtczoneid", "vtczonename", "vtcid", "registname"],
            "d.locationid, d.locationnamethai, c.vtczoneid, c.vtczonename, b.vtcid, e.registname",
            "where (d.locationid = %s or %s = '-1') and (c.vtczoneid = %s or %s = '-1')",
            location(req), location(req), text(req, "zoneid", "-1"), text(req, "zoneid", "-1")))],
    }
    serve(int(port), ops, "NORVILORService stand-in")


if __name__ == "__main__":
    main()
