# Stand-in for the suite's two web sites, which can't be had here: the package site that AppFormEx
# posts the phone's packages to (iphone/soft/api/softupdate.php) and downloads .pxl packages from
# (iphone/soft/api/down.php), and the feedback site that BugCollectForm opens (iphone/soft/guestbook.php).
# It serves the packages in packages/<bundle id>/ (zipped on request) and keeps feedback in feedback.log.
# Usage: python3 site.py [port]  (port 0 or none: a free one); it prints its address on the first line.
import html, io, os, sys, zipfile
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import parse_qs, urlsplit
import re

HERE = os.path.dirname(os.path.abspath(__file__))
PACKAGES = os.path.join(HERE, 'packages')


def plist_value(text, key):
    m = re.search(r'<key>\s*' + re.escape(key) + r'\s*</key>\s*<string>\s*(.*?)\s*</string>', text, re.S)
    return m.group(1) if m else ''


def version(v):
    return [int(p) if p.isdigit() else 0 for p in re.split(r'[.\s]+', v.strip()) if p]


def catalog():
    for bundle in sorted(os.listdir(PACKAGES)):
        with open(os.path.join(PACKAGES, bundle, 'Info.plist'), encoding='utf-8') as f:
            yield bundle, f.read()


def page(title, body):
    return ('<html><head><title>%s</title></head><body>%s</body></html>' % (html.escape(title), body)).encode('utf-8')


class Site(BaseHTTPRequestHandler):
    def answer(self, data, kind='text/html; charset=utf-8', status=200):
        self.send_response(status)
        self.send_header('Content-Type', kind)
        self.send_header('Content-Length', str(len(data)))
        self.end_headers()
        self.wfile.write(data)

    def form(self):
        length = int(self.headers.get('Content-Length') or 0)
        return parse_qs(self.rfile.read(length).decode('utf-8', 'replace'), keep_blank_values=True)

    def do_GET(self):
        url = urlsplit(self.path)
        query = parse_qs(url.query)
        if url.path.endswith('/api/down.php'):
            bundle = query.get('f_id', [''])[0]
            folder = os.path.join(PACKAGES, os.path.basename(bundle))
            if not bundle or not os.path.isdir(folder) or not query.get('sign'):
                return self.answer(page('Not found', 'No such package.'), status=404)
            data = io.BytesIO()
            with zipfile.ZipFile(data, 'w') as pxl:
                for name in sorted(os.listdir(folder)):
                    pxl.write(os.path.join(folder, name), name)
            return self.answer(data.getvalue(), 'application/octet-stream')
        if url.path.endswith('/guestbook.php'):
            return self.answer(page('Feedback', '<form method="post" action="guestbook.php">'
                                    'Name <input name="name"><br>E-mail <input name="email"><br>'
                                    '<textarea name="content"></textarea><br><input type="submit" value="Send"></form>'))
        self.answer(page('Not found', 'Not found.'), status=404)

    def do_POST(self):
        url = urlsplit(self.path)
        form = self.form()
        if url.path.endswith('/guestbook.php'):
            entry = ' | '.join('%s=%s' % (k, form.get(k, [''])[0].replace('\n', ' ')) for k in ('name', 'email', 'content'))
            with open(os.path.join(HERE, 'feedback.log'), 'a', encoding='utf-8') as f:
                f.write(entry + '\n')
            return self.answer(page('Feedback', 'Thank you for your feedback.'))
        if url.path.endswith('/api/softupdate.php'):
            installed = {}
            for key, values in form.items():
                m = re.match(r'softinfo\[(\d+)\]\[identifier\]$', key)
                if m:
                    installed[values[0]] = form.get('softinfo[%s][version]' % m.group(1), [''])[0]
            rows = []
            for bundle, info in catalog():
                name, latest = plist_value(info, 'RDPxlPackageName'), plist_value(info, 'RDPxlPackageVersion')
                link = 'down.php?f_id=%s&f_name=%s' % (bundle, bundle)
                if bundle not in installed:
                    action = '<a href="%s">Download</a>' % html.escape(link)
                elif version(installed[bundle]) < version(latest):
                    action = '<a href="%s&cmd=update">Update from %s</a>' % (html.escape(link), html.escape(installed[bundle]))
                else:
                    action = 'Installed'
                rows.append('<tr><td>%s</td><td>%s</td><td>%s</td><td>%s</td></tr>' % (
                    html.escape(name), html.escape(latest), html.escape(plist_value(info, 'RDPxlPackageDesc')), action))
            return self.answer(page('Packages', '<table>%s</table>' % ''.join(rows)))
        self.answer(page('Not found', 'Not found.'), status=404)

    def log_message(self, *args):
        pass


if __name__ == '__main__':
    server = ThreadingHTTPServer(('127.0.0.1', int(sys.argv[1]) if len(sys.argv) > 1 else 0), Site)
    print('http://127.0.0.1:%d/' % server.server_address[1], flush=True)
    server.serve_forever()
