#!/usr/bin/env python3
"""Stand-in for the manga sites and the update page that the program reads, on 127.0.0.1 only.

The program reaches it as its HTTP proxy (http_proxy=http://127.0.0.1:PORT), so it answers for
any host that the code names. Each site's pages are built, in the layout that its branch of
EXTRACTDOWNLOAD reads, from the chapter named in the address: chapters.txt holds one line
"slug|title|pages|delay in ms per image" each. Every image address answers a small PNG whose
text says which page it is. version.txt holds "version text,number" for the update page.
Usage: sites.py PORT [DIR]   (DIR holds chapters.txt and version.txt; default: this folder)
"""
import hashlib, os, re, struct, sys, time, zlib
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer
from urllib.parse import unquote, urlsplit

DIR = sys.argv[2] if len(sys.argv) > 2 else os.path.dirname(os.path.abspath(__file__))

# The page addresses of each site: slug names the chapter, c its number, p the page (default 1).
ROUTES = {
    'mangareader.net': [r'/\d+-\d+-(?P<p>\d+)/(?P<slug>[^/]+)/chapter-(?P<c>\d+)\.html', r'/(?P<slug>[^/]+)/(?P<c>\d+)(/(?P<p>\d+))?'],
    'mangafox.me': [r'/manga/(?P<slug>[^/]+)/c(?P<c>\d+)/(?P<p>\d+)\.html'],
    'submanga.com': [r'/c/(?P<slug>[^/]+)(/(?P<p>\d+))?'],
    'mangahere.com': [r'/manga/(?P<slug>[^/]+)/c(?P<c>\d+)/(?P<p>\d+)\.html'],
    'mangaeden.com': [r'/en-manga/(?P<slug>[^/]+)/(?P<c>\d+)/(?P<p>\d+)/'],
    'manga4.com': [r'/manga/(?P<slug>[^/]+)/(?P<c>\d+)/(?P<p>\d+)\.html'],
    'mangahead.com': [r'/manga/(?P<slug>[^/]+)/(?P<c>\d+)'],
    'batoto.net': [r'/read/(?P<all>_|all)/\d+/(?P<slug>[^/]+)/?(?P<p>\d+)?'],
    'fakku.net': [r'/manga/(?P<slug>[^/]+)(/read)?'],
    'perveden.com': [r'/en-manga/(?P<slug>[^/]+)/(?P<c>\d+)/(?P<p>\d+)/'],
    'hentaimangaonline.com': [r'/manga/(?P<slug>[^/]+)/', r'/image/(?P<slug>[^/]+)/(?P<p>\d+)/'],
    'lovehentaimanga.com': [r'/gallery/(?P<slug>[^/]+)/((?P<p>\d+)/)?'],
    'readmangahentai.com': [r'/(?P<slug>[^/]+)/(?P<c>\d+)'],
    'doujinshihentai.com': [r'/manga/(?P<slug>[^/]+)', r'/manga/(?P<slug>[^/]+)/(?P<p>\d+)\.jpg'],
}


def chapter(slug):
    with open(os.path.join(DIR, 'chapters.txt'), encoding='utf-8') as f:
        for line in f:
            cols = line.rstrip('\n').split('|')
            if cols[0] == slug:
                return cols[1], int(cols[2]), int(cols[3]) if len(cols) > 3 else 0
    raise KeyError(slug)


def png(text):
    def chunk(kind, data):
        return struct.pack('>I', len(data)) + kind + data + struct.pack('>I', zlib.crc32(kind + data))
    return (b'\x89PNG\r\n\x1a\n' + chunk(b'IHDR', struct.pack('>IIBBBBB', 1, 1, 8, 0, 0, 0, 0))
            + chunk(b'tEXt', b'Comment\0' + text.encode()) + chunk(b'IDAT', zlib.compress(b'\0\0'))
            + chunk(b'IEND', b''))


def page(site, path):
    """The HTML of a page address of the site, made from its chapter."""
    for pattern in ROUTES[site]:
        m = re.fullmatch(pattern, path)
        if m:
            break
    else:
        raise KeyError(path)
    slug, c, p = m['slug'], m.groupdict().get('c') or '1', int(m.groupdict().get('p') or 1)
    title, n, _ = chapter(slug)
    nxt = p < n

    def img(i, pad=0):
        return f'http://img.{site}/{slug}/{c}/{str(i).zfill(pad)}.jpg'
    options = ''.join(f'<option value="{i}">{i}</option>' for i in range(1, n + 1))
    if site == 'mangareader.net':
        return (f"<script>document['chapterno'] = {c};</script><h2 class=\"c2\"><a href=\"/{slug}\" title=\"{title}\">{title}</a></h2>"
                f'<select id="pageMenu">{options}</select> of {n}</div>'
                + (f"<script>document['pu'] = '{img(p + 1)}';</script>" if nxt else '')
                + f'<div id="imgholder"><img id="img" src="{img(p)}" alt=""></div>')
    if site == 'mangafox.me':
        return (f'<meta property="og:description" content="{title}" /><script>var total_pages={n};</script>'
                f'<a href="#" onclick="return enlarge()"><img src="{img(p)}" id="image"></a>'
                + (f'<script>runQueue();</script><img src="{img(p + 1)}">' if nxt else ''))
    if site == 'submanga.com':
        return f'<title>{title}&mdash; submanga</title><select>{options}</select><table><tr><td>{p}</td></tr></table><img src="{img(p)}">'
    if site == 'mangahere.com':
        return (f'<h1><a href="/manga/{slug}/">{title}</a></h1><script>var total_pages = {n};</script>'
                f'<script>var img = new Image(); img.src = "{img(p)}?v=1";</script>'
                + (f'<script>runQueue();</script><img src="{img(p + 1)}?v=1">' if nxt else ''))
    if site in ('mangaeden.com', 'perveden.com'):
        head = (f'<title>\n {title}-{c} - Read Manga Online Free Manga Eden</title>' if site == 'mangaeden.com'
                else f'<meta name="description" content="PervEden {title}: N/A" />')
        return (head + f'<div class="pageInfo">{p} of {n}</div><img id="mainImg" src="{img(p)}">'
                + (f"<script>nextimg.src = '{img(p + 1)}';</script>" if nxt else ''))
    if site == 'manga4.com':
        return (f'<title>Manga4 - {title} manga - Chapter {c}</title><script>var pages={n};</script>'
                f'<div class="center clear"><img src="{img(p)}"></div>'
                + (f'<script>cacheImage.src = "{img(p + 1)}";</script>' if nxt else ''))
    if site == 'mangahead.com':
        return (f'<meta name="keywords" content="{title}" /><script>slideshow_init();</script><img src="{img(1, 2)}">'
                f'<a id="page_last" href="/manga/{slug}/{c}/{str(n).zfill(2)}.jpg?action=big">last</a>')
    if site == 'batoto.net':
        if m['all'] == 'all':
            return (f'<title>{title} | Batoto!</title><!-- WIDE SKYSCRAPER CODE -->'
                    + "<img src='http://media.fastclick.net/ad.gif' />".join(f"<img src='{img(i)}' />" for i in range(1, n + 1)))
        return (f'<title>{title} Page {p} | Batoto!</title><ul><li><select name="page_select">'
                + ''.join(f'<option value="http://www.batoto.net/read/_/1/{slug}/{i}">page {i}</option>' for i in range(1, n + 1))
                + f'</select></li></ul><div id="full_image"><img src="{img(p)}"></div>'
                + (f'<script>var img = new Image(); img.src = "{img(p + 1)}";</script>' if nxt else ''))
    if site == 'fakku.net':
        thumbs = ','.join(f'"http://t.fakku.net/{slug}/thumbs/{str(i).zfill(3)}.thumb.jpg"' for i in range(1, n + 1))
        return (f"<script>var thumbs = [{thumbs}];\nfunction imgpath(x) {{ return '{img(1, 3)}'; }}</script>"
                f'<a class="a-series-title manga-title" href="/series/{slug}">{title}</a>')
    if site == 'hentaimangaonline.com':
        if path.startswith('/manga/'):
            return f'<a href="/image/{slug}/1/">{title}</a>'
        return (f'<a href="/">Manga List</a> &raquo; <a href="/manga/{slug}/">{title}</a>'
                f'<span>Page: {p}/{n}</span><img id="p" src="/images/{slug}/{p}.jpg">')
    if site == 'lovehentaimanga.com':
        name = hashlib.md5(f'{slug}{p}'.encode()).hexdigest()[:6]
        return (f'<select name="chapter"><option value="/gallery/{slug}/">{title}</option></select>\n'
                f'<select name="page">{options}</select> of {n} </span><img src="mangas/{slug}/{name}-{p}.jpg">'
                + (f'<script>case 39: location = "http://lovehentaimanga.com/gallery/{slug}/{p + 1}/"; break;</script>' if nxt else ''))
    if site == 'readmangahentai.com':
        return (f'<script>var manganame = "{title}"; var chapter = "{c}"; var pages = [];'
                + ''.join(f'pages.push("{img(i)}?v=1");' for i in range(1, n + 1)) + 'multipage_load();</script>')
    if site == 'doujinshihentai.com':
        if not m.groupdict().get('p'):
            return ''.join(f'<a name="{str(i).zfill(3)}.jpg"></a>' for i in range(1, n + 1))
        return (f'<a id="page_last" href="/manga/{slug}/{str(n).zfill(3)}.jpg?action=big&size=original">last</a>'
                f'<a href="#" style="cursor: pointer;"><img src="/images/{title}/{str(p).zfill(3)}.jpg"></a>')
    raise KeyError(site)


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urlsplit(self.path)
        host = (url.hostname or self.headers.get('Host', '').split(':')[0]).lower()
        path = unquote(url.path)
        site = re.sub(r'^(www\.|img\.)', '', host)
        try:
            if path.endswith('/checkforupdates.html'):
                with open(os.path.join(DIR, 'version.txt'), encoding='utf-8') as f:
                    version, number = f.read().strip().split(',')
                body, kind = f'Latest version: {version}<br>{number}<br>'.encode(), 'text/html'
            elif host.startswith('img.') or '/images/' in path or '/mangas/' in path:
                time.sleep(chapter(path.split('/')[1])[2] / 1000 if host.startswith('img.') else 0)
                body, kind = png('page %d' % int(re.search(r'(\d+)\.\w+$', path)[1])), 'image/png'
            else:
                body, kind = page(site, path).encode(), 'text/html; charset=utf-8'
        except (KeyError, OSError, TypeError, ValueError):
            self.send_error(404)
            return
        self.send_response(200)
        self.send_header('Content-Type', kind)
        self.send_header('Content-Length', str(len(body)))
        self.end_headers()
        self.wfile.write(body)


if __name__ == '__main__':
    ThreadingHTTPServer(('127.0.0.1', int(sys.argv[1])), Handler).serve_forever()
