# Stands in for the web servers the VB host program (065/047/019/062/054) and the WPF program
# (030/010/029) call: update server, context probes, single sign-on form, portal env dump,
# licence/metrics server (always refuses), and the FAQ/news/message-of-the-day pages; for the ASUP
# parts (052/035) two storage systems' management API, the ASUP repository (a web folder) and the
# ASUP REST search service (port 4242); the three web sizers of 051 (database, CIFS home directories,
# custom applications) on their internal and partner hosts; BRANOVEL's usage server; eSOW's upload
# server (its files kept in run/uploads) and the staff directory (port 10080). Listens on 127.0.0.1:80, :443 (TLS),
# :4242 and :10080 and routes
# by the Host header; up.sh points the host names at this machine.
# Usage: serve.py --hosts | serve.py CERTDIR   (CERTDIR holds cert.pem/key.pem; it is deleted once loaded)
import base64, configparser, http.cookies, http.server, os, secrets, shutil, ssl, sys, threading, urllib.parse
import xml.etree.ElementTree as ET
from xml.sax.saxutils import escape

HERE = os.path.dirname(os.path.abspath(__file__))
STATIC = {"updates.example": "updates", "synergy.portal.example": "updates",
          "my.portal.example": "pages", "synergy.example": "pages", "motd.synergy.example": "pages",
          "support-portal.example": "pages", "support.portal.example": "pages",
          "support-tst.corp.portal.example": "pages",
          "login.portal.example": "pages", "loginstage.portal.example": "pages",
          "my.galdalor.example": "pages", "synergy.galdalor.example": "updates",
          "now.galdalor.example": "pages", "now-tst.corp.galdalor.example": "pages",
          "asup-archive.example": "asup"}
SIGNIN = {"login.portal.example", "loginstage.portal.example", "login.galdalor.example", "loginstage.galdalor.example"}
SIGNIN_PATHS = ("/sso_action.html", "/galdalor_action.html", "/oamforms/login.html")
DEVICES = {"filer01.example", "filer02.example"}
ASUP_API = {"asup-api.example"}
API_SEARCH = {"filerSerial": "SERIAL_NUMBER", "filerName": "HOST_NAME", "filerSystemID": "SYSTEM_ID"}
LICENCE = {"metrics.example", "stats.example", "metrics-host.example"}
USAGE = {"branovel.example"}
UPLOAD = {"sesadmin.example"}
DIRECTORY = {"directory.example", "directory.corp.example"}
# The staff directory's people (made up): last and first name, e-mail, job title, phone, nickname, user name.
STAFF = [("Reyes", "Dana", "dana.reyes@galdalor.example", "Solution Architect", "555-0101", "Dana", "dreyes"),
         ("Okafor", "Chidi", "chidi.okafor@galdalor.example", "Project Manager", "555-0102", "Chidi", "cokafor")]
SIZER_HOSTS = {"perf-build.internal.example", "partner-apps.example"}
# A sizer's page (path in lower case, without the partner host's sizingTools/): the head, the
# heading the plug-in reads the version from, the root of its result XML, and its inputs (name,
# label, default, options of a select); fields whose name holds Cap or Size are capacities in TB.
PLATFORMS = ["FAS2240", "FAS3140", "FAS6280"]
SIZERS = {
    "dbsizer/unifieddatabase.jsp": ("<title>Universal Database Sizer 10.2.1</title>", "", "DB_SUGGESTED_CONFIG", [
        ("customerName", "Customer Name", "Acme", None), ("filerPlatform", "Controller Platform", "FAS3140", PLATFORMS),
        ("numDstVols", "# of SnapMirror destinations", "1", None), ("smDstCap1", "Destination 1 Capacity (TB)", "12", None)]),
    "cifssizer/cifsizer.jsp": ("<title>CIFS Home Directory Sizer</title>",
        "<h1>GaldaLor CIFS Home Directory Sizer -- Version 4.2.1</h1>", "CIFS_RECOMMENDED_CONFIG", [
        ("customerName", "Customer Name", "Acme", None), ("filerPlatform", "Controller Platform", "FAS3140", PLATFORMS),
        ("basicWorkloadCount", "# of User Profiles", "1", None), ("basicTotUsersValue_1", "Total Users", "2000", None),
        ("basicTotCapValue_1", "Total Capacity (TB)", "20", None), ("basicServerCount", "# of Servers", "0", None)]),
    "customsizer/customsizer.jsp": ("<title>GaldaLor Custom Application Sizer 3.7.10</title>", "", "CAS_SUGGESTED_CONFIG", [
        ("customerName", "Customer Name", "Acme", None), ("filerPlatform", "Controller Platform", "FAS3140", PLATFORMS),
        ("basicWorkloadCount", "# of Workloads", "1", None), ("basicTputValue_1", "Throughput Value", "5000", None),
        ("basicDataSizeValue_1", "Data Size in TB (Usable)", "30", None)])}
sessions = {}  # ObSSOCookie value -> user name
cfg = configparser.ConfigParser()
cfg.read(os.path.join(HERE, "config.ini"))


class Handler(http.server.SimpleHTTPRequestHandler):
    protocol_version = "HTTP/1.1"

    def reply(self, status, body=b"", headers=()):
        self.send_response(status)
        for k, v in headers:
            self.send_header(k, v)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def route(self):
        host = (self.headers.get("Host") or "").split(":")[0].lower()
        path = urllib.parse.urlsplit(self.path).path
        body = self.rfile.read(int(self.headers.get("Content-Length") or 0))
        if host in LICENCE or path.startswith(("/PostMetrics/", "/PostHolaMetrics2/")):
            # Licence server: every post is refused with an empty 403, which SynergyMetricsPost
            # counts as a failed post (no signed reply, so no entitlements).
            return self.reply(403)
        if host in SIGNIN and self.command == "POST" and path in SIGNIN_PATHS:
            cookie = "; path=/; domain=." + host.split(".", 1)[1]
            form = urllib.parse.parse_qs(body.decode("utf-8"))
            user = form.get("user", [""])[0]
            if user and form.get("password", [""])[0] == cfg.get("signin", "password"):
                token = secrets.token_hex(16)
                sessions[token] = user
                cookies = ["ObSSOCookie=" + token + cookie, "ObFormLoginCookie=done" + cookie]
                target = "https://support.portal.example/willows/elproxy"
            else:
                cookies = ["ObSSOCookie=loggedoutcontinue" + cookie]
                target = "https://%s/sso_action.html" % host
            return self.reply(302, headers=[("Location", target)] + [("Set-Cookie", c) for c in cookies])
        if path == "/NOW/main/envdump.cgi":
            jar = http.cookies.SimpleCookie(self.headers.get("Cookie") or "")
            user = sessions.get(jar["ObSSOCookie"].value if "ObSSOCookie" in jar else "")
            if user is None:
                return self.reply(403)
            dump = ("HTTP_SM_USERDN: uid={0},ou=internal,o=galdalor.com\nHTTP_LOGIN: {0}\nHTTP_CRMLOGIN: {0}\n"
                    "HTTP_FIRSTNAME: {0}\nHTTP_LASTNAME: User\nHTTP_MAIL: {0}@portal.example\n").format(user)
            return self.reply(200, dump.encode(), [("Content-Type", "text/plain")])
        if host in DEVICES:
            return self.device(host, path, body)
        if host in ASUP_API:
            return self.asup_api(path)
        if host in SIZER_HOSTS:
            return self.sizer(path, body)
        if host in USAGE:
            return self.usage(path, body)
        if host in UPLOAD:
            return self.upload(path, body)
        if host in DIRECTORY:
            return self.staff_directory(path)
        if host in STATIC and self.command in ("GET", "HEAD"):
            self.directory = os.path.join(HERE, STATIC[host])
            return http.server.SimpleHTTPRequestHandler.do_GET(self) if self.command == "GET" \
                else http.server.SimpleHTTPRequestHandler.do_HEAD(self)
        self.reply(404)

    do_GET = do_POST = do_HEAD = route

    def device(self, host, path, body):
        # A storage system's management API (GaldaLor.Manage's NaServer POSTs to /manage): the login
        # in config.ini, else 401; a system-cli request gets the text of device/<name>/<command>
        # (spaces and slashes as _), or "<command>: not found" for a command the folder lacks.
        self.server_version, self.sys_version = "GaldaLor/7.3.1", ""
        login = "%s:%s" % (cfg.get("device", "user"), cfg.get("device", "password"))
        if self.headers.get("Authorization") != "Basic " + base64.b64encode(login.encode()).decode():
            return self.reply(401, headers=[("WWW-Authenticate", 'Basic realm="device"')])
        if self.command != "POST" or path != "/manage":
            return self.reply(404)
        args = [a.text or "" for a in ET.fromstring(body).iter("arg")]
        name = os.path.join(HERE, "device", host.split(".")[0], "_".join(args).replace("/", "_"))
        out = open(name).read() if args and os.path.isfile(name) else "%s: not found\n" % " ".join(args)
        xml = '<manage><results status="passed"><cli-output>%s</cli-output></results></manage>' % escape(out)
        self.reply(200, xml.encode(), [("Content-Type", "text/xml")])

    def asup_api(self, path):
        # ASUP REST search service: /filerSerial|filerName|filerSystemID/<q> lists the filers of
        # filers.xml whose field equals q as <filers><filer .../></filers>; /asups/<SYSTEM_ID> lists
        # that filer's ASUPs as <asups><asup ...><partner .../></asup></asups>, each with the ASUP
        # its PARTNER_ASUP_ID names.
        kind, _, query = path.strip("/").partition("/")
        query = urllib.parse.unquote(query)
        filers = ET.parse(os.path.join(HERE, "filers.xml")).getroot()
        if kind in API_SEARCH:
            out = ET.Element("filers")
            out.extend(ET.Element("filer", f.attrib) for f in filers if f.get(API_SEARCH[kind]) == query)
        elif kind == "asups":
            out, asups = ET.Element("asups"), {a.get("ASUP_ID"): a for a in filers.iter("asup")}
            for a in (a for f in filers if f.get("SYSTEM_ID") == query for a in f):
                asup = ET.SubElement(out, "asup", a.attrib)
                if a.get("PARTNER_ASUP_ID") in asups:
                    ET.SubElement(asup, "partner", asups[a.get("PARTNER_ASUP_ID")].attrib)
        else:
            return self.reply(404)
        self.reply(200, ET.tostring(out), [("Content-Type", "text/xml")])

    def sizer(self, path, body):
        # A web sizer (051), not its sizing: a GET shows its input form (posting to a new window,
        # as the plug-ins expect; the custom sizer's is the page's second form); the plug-in's replay
        # "processorType=rehydrate&sizingInput=<xmlapi>…" (UTF-16 for the database sizer, whose
        # one param dbSizerGlobals holds the inputs as a query string) shows it filled in; a posted
        # form gives a result page: "Sizing ID:", and in the cell of table synergy_xml the result
        # XML, one suggested system of the posted platform with a disk per TB of the posted
        # capacities, and the posted inputs for the unified sizer.
        key = path.lower().lstrip("/").replace("sizingtools/", "", 1)
        if key not in SIZERS:
            return self.reply(404)
        head, heading, root, fields = SIZERS[key]
        text = body.decode("utf-16-le" if body[1:2] == b"\0" else "latin-1")
        if body and not text.startswith("processorType=rehydrate&sizingInput="):
            posted = dict(urllib.parse.parse_qsl(text))
            tb = sum(float(v) for k, v in posted.items() if ("Cap" in k or "Size" in k) and v.replace(".", "", 1).isdigit())
            disks, members = max(6, -int(-tb // 1)), "".join(
                "<member><name>%s</name><value>%s</value></member>" % (escape(k), escape(v)) for k, v in posted.items())
            shelves = ("TOTAL_SHELVES_NEEDED" if root.startswith("CIFS") else "SHELVES_NEEDED", -(-disks // 24))
            config = ("<SUGGESTED_CONFIG><CONFIG_NUM>1</CONFIG_NUM><PLATFORM_NAME>%s</PLATFORM_NAME><NUM_HEADS>2</NUM_HEADS>"
                      "<DRIVE_TYPE>SAS</DRIVE_TYPE><SYSTEM_UTILIZATION>50</SYSTEM_UTILIZATION></SUGGESTED_CONFIG>"
                      "<TOTAL_DISK_NEEDED>%d</TOTAL_DISK_NEEDED><DISK_OPS_PER_HOST_OPS>1.2</DISK_OPS_PER_HOST_OPS>"
                      "<DISK_DETERMINED_BY>Capacity</DISK_DETERMINED_BY><CAPACITY_UTILIZATION>80</CAPACITY_UTILIZATION>"
                      "<%s>%d</%s>") % ((escape(posted.get("filerPlatform", PLATFORMS[1])), disks) + shelves + shelves[:1])
            xml = "<%s><%s_INFO>%s</%s_INFO></%s>" % (root, root, config, root, root)
            if root.startswith("DB"):
                xml = ("<SIZING_INPUT><PARAMS><PARAM><NAME>dbSizerGlobals</NAME><VALUE>%s</VALUE></PARAM></PARAMS></SIZING_INPUT>"
                       % escape(urllib.parse.urlencode(posted)) + xml +
                       "<DB_XML_INPUTS_FOR_UNIFIED_SIZER><methodCall>%s</methodCall></DB_XML_INPUTS_FOR_UNIFIED_SIZER>" % members)
            elif root.startswith("CAS"):
                xml += "<CAS_XML_INPUTS_FOR_UNIFIED_SIZER>%s</CAS_XML_INPUTS_FOR_UNIFIED_SIZER>" % members
            else:
                xml += "</td></tr><tr><td>XML Inputs for Unified Sizer</td></tr><tr><td>%s" % escape(members)
            page = '%s<p>Sizing ID: %d</p><table id="synergy_xml"><tr><td>%s</td></tr></table>' % (heading, secrets.randbelow(99999), xml)
        else:
            values = {}
            if body:
                params = ET.fromstring(text.split("=", 2)[2]).iter("param")
                values = {p.findtext("name"): ",".join(v.text or "" for v in p.iter("value")) for p in params}
                values.update(urllib.parse.parse_qsl(values.pop("dbSizerGlobals", "")))
            rows = "".join('<tr><td>%s</td><td>%s</td></tr>' % (label, (
                '<select name="%s">%s</select>' % (name, "".join('<option value="%s"%s>%s</option>' % (
                    o, " selected" if o == values.get(name, default) else "", o) for o in options)) if options else
                '<input type="text" name="%s" value="%s">' % (name, escape(values.get(name, default), {'"': "&quot;"}))))
                for name, label, default, options in fields)
            first = '<form name="perfstat" action="PerfUpload.jsp"></form>' if root.startswith("CAS") else ""
            page = ('%s%s<form name="sizer" method="post" target="_blank" action="%s"><table>%s</table>'
                    '<input type="submit" value="Estimate"></form>') % (heading, first, key.split("/")[-1], rows)
        page = "<html><head>%s</head><body>%s</body></html>" % (head, page)
        self.reply(200, page.encode("utf-8"), [("Content-Type", "text/html; charset=utf-8")])

    def usage(self, path, body):
        # BRANOVEL's usage server: the client's probe GET /usermatrix/ping gets a non-empty answer;
        # POST /usermatrix/upload answers 1 to a usage log (<UserMatrix> of <data> entries), or 0 to
        # anything else, which the client keeps to send again.
        if path == "/usermatrix/ping":
            return self.reply(200, b"1", [("Content-Type", "text/plain")])
        if path != "/usermatrix/upload" or self.command != "POST":
            return self.reply(404)
        try:
            log = ET.fromstring(body)
        except ET.ParseError:
            log = None
        ok = log is not None and log.tag == "UserMatrix"
        self.reply(200, b"1" if ok else b"0", [("Content-Type", "text/plain")])

    def upload(self, path, body):
        # eSOW's upload server (um_admin_url + Default.aspx): a GET probe gets a non-empty answer; a
        # POST ?timestamp&fileName&ipAddress is kept as run/uploads/<fileName> and answered 1.
        if path != "/Default.aspx":
            return self.reply(404)
        if self.command == "POST":
            name = os.path.basename(urllib.parse.parse_qs(urllib.parse.urlsplit(self.path).query).get("fileName", [""])[0])
            if not name:
                return self.reply(200, b"0", [("Content-Type", "text/plain")])
            os.makedirs(os.path.join(HERE, "..", "..", "run", "uploads"), exist_ok=True)
            with open(os.path.join(HERE, "..", "..", "run", "uploads", name), "wb") as f:
                f.write(body)
        self.reply(200, b"1", [("Content-Type", "text/plain")])

    def staff_directory(self, path):
        # The staff directory (port 10080): any page answers the internal-network probe; /empSearch
        # lists STAFF as <CED_PERSON_DATA><PERSON> elements with their fields.
        fields = ("LAST_NAME", "FIRST_NAME", "EMAIL", "JOB_TITLE", "PHONE_NUM", "NICKNAME", "USERNAME")
        if path != "/empSearch":
            return self.reply(200, b"<html><body>Staff directory</body></html>", [("Content-Type", "text/html")])
        people = "".join("<PERSON>%s</PERSON>" % "".join("<%s>%s</%s>" % (f, escape(v), f) for f, v in zip(fields, p)) for p in STAFF)
        self.reply(200, ("<CED_PERSON_DATA>%s</CED_PERSON_DATA>" % people).encode(), [("Content-Type", "text/xml")])


def serve(port, context=None):
    httpd = http.server.ThreadingHTTPServer(("127.0.0.1", port), Handler)
    if context:
        httpd.socket = context.wrap_socket(httpd.socket, server_side=True)
    threading.Thread(target=httpd.serve_forever, daemon=True).start()


if __name__ == "__main__":
    if sys.argv[1] == "--hosts":
        print(" ".join(sorted(set(STATIC) | SIGNIN | LICENCE | DEVICES | ASUP_API | SIZER_HOSTS | USAGE | UPLOAD | DIRECTORY)))
        sys.exit()
    tls = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    tls.load_cert_chain(os.path.join(sys.argv[1], "cert.pem"), os.path.join(sys.argv[1], "key.pem"))
    shutil.rmtree(sys.argv[1])
    serve(80)
    serve(443, tls)
    serve(4242)
    serve(10080)
    threading.Event().wait()
