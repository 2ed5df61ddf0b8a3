#!/usr/bin/env python3
"""The server-status page that AdministrativeTool's FrmServer shows (lib_fileurl group 'Monitor'): a
stand-in for the library server's monitoring page, run as CGI by the file server's HTTP side
(stubs/files/serve.sh). It reports this machine's uptime, load, memory and the file server's disk,
and whether each server the program uses answers on its port, as of the request."""
import os
import shutil
import socket
import time

SERVERS = [("Database (MariaDB in Oracle mode)", 1521), ("File server FTP", 21), ("File server HTTP", 80),
           ("Mail SMTP", 25), ("Union catalogue lmsservice", 8091), ("Parallel site walaiclm3service", 8092),
           ("UC-TAL authorities authservice", 8093), ("Circulation monitor NORVILORService", 8094),
           ("Index services IndexHost", 8095), ("Solr", int(os.environ.get("ELVERIX_SOLR_PORT", 8983))),
           ("Z39.50 Zebra", int(os.environ.get("ELVERIX_Z3950_PORT", 2100)))]


def answers(port):
    try:
        socket.create_connection(("127.0.0.1", port), 1).close()
        return True
    except OSError:
        return False


memory = {k: int(v.split()[0]) // 1024 for k, v in (line.split(":", 1) for line in open("/proc/meminfo"))}
up = int(float(open("/proc/uptime").read().split()[0]))
disk = shutil.disk_usage(os.path.dirname(os.path.dirname(os.path.abspath(__file__))))
rows = "".join("<tr><td>%s</td><td>%d</td><td>%s</td></tr>" % (name, port, "ทำงาน (up)" if answers(port) else "ไม่ตอบ (down)")
               for name, port in SERVERS)
print("Content-Type: text/html; charset=utf-8\n")
print("""<html><head><meta charset="utf-8"><title>Monitor</title></head><body>
<h3>สถานะเครื่องแม่ข่าย / Server status</h3>
<p>%s: %s, up %d days %02d:%02d</p>
<p>Load %.2f %.2f %.2f</p>
<p>Memory %d of %d MB free; file server disk %d of %d GB free</p>
<table><tr><th>Server</th><th>Port</th><th>Status</th></tr>%s</table>
</body></html>""" % (socket.gethostname(), time.strftime("%Y-%m-%d %H:%M:%S"), up // 86400, up % 86400 // 3600,
                     up % 3600 // 60, *os.getloadavg(), memory["MemAvailable"], memory["MemTotal"],
                     disk.free >> 30, disk.total >> 30, rows))
