# Stands in for the web servers the VB host program (065/047/019/062/054) and the WPF program
# (030/010/029) call: update server,
# context probes, single sign-on form, portal env dump, licence/metrics server (always refuses),
# and the FAQ/news/message-of-the-day pages. Listens on 127.0.0.1:80 and :443 (TLS) and routes by
# the Host header; up.sh points the host names at this machine.
# Usage: serve.py --hosts | serve.py CERTDIR   (CERTDIR holds cert.pem/key.pem; it is deleted once loaded)
import configparser, http.cookies, http.server, os, secrets, shutil, ssl, sys, threading, urllib.parse

HERE = os.path.dirname(os.path.abspath(__file__))
STATIC = {"updates.example": "updates", "synergy.portal.example": "updates",
          "my.portal.example": "pages", "synergy.example": "pages", "motd.synergy.example": "pages",
          "support-portal.example": "pages", "support.portal.example": "pages",
          "support-tst.corp.portal.example": "pages",
          "login.portal.example": "pages", "loginstage.portal.example": "pages",
          "my.galdalor.example": "pages", "synergy.galdalor.example": "updates",
          "now.galdalor.example": "pages", "now-tst.corp.galdalor.example": "pages"}
SIGNIN = {"login.portal.example", "loginstage.portal.example", "login.galdalor.example", "loginstage.galdalor.example"}
SIGNIN_PATHS = ("/sso_action.html", "/galdalor_action.html", "/oamforms/login.html")
LICENCE = {"metrics.example", "stats.example", "metrics-host.example"}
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
        if host in STATIC and self.command in ("GET", "HEAD"):
            self.directory = os.path.join(HERE, STATIC[host])
            return http.server.SimpleHTTPRequestHandler.do_GET(self) if self.command == "GET" \
                else http.server.SimpleHTTPRequestHandler.do_HEAD(self)
        self.reply(404)

    do_GET = do_POST = do_HEAD = route


def serve(port, context=None):
    httpd = http.server.ThreadingHTTPServer(("127.0.0.1", port), Handler)
    if context:
        httpd.socket = context.wrap_socket(httpd.socket, server_side=True)
    threading.Thread(target=httpd.serve_forever, daemon=True).start()


if __name__ == "__main__":
    if sys.argv[1] == "--hosts":
        print(" ".join(sorted(set(STATIC) | SIGNIN | LICENCE)))
        sys.exit()
    tls = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
    tls.load_cert_chain(os.path.join(sys.argv[1], "cert.pem"), os.path.join(sys.argv[1], "key.pem"))
    shutil.rmtree(sys.argv[1])
    serve(80)
    serve(443, tls)
    threading.Event().wait()
