#!/usr/bin/env python3
"""Stand-in finance server: a small working replacement for the finance web sites that
FinanceFrameworkNet reads (quote.yahoo.co.jp quotes and search, table.yahoo.co.jp price history,
headlines.yahoo.co.jp news lists and articles, ca.c.yimg.jp news photos), which can't be had here.

It is the program's HTTP proxy: start it with a port and run the program with
http_proxy=http://127.0.0.1:PORT, so the URLs in the code stay as written. The pages hold the
markers that the readers search for, in the markup that IE's outerHTML gives. Stocks and news come
from data.json beside this file; prices are computed from each stock's base price for any date.

    python3 server.py PORT
"""
import datetime
import hashlib
import json
import math
import os
import sys
import urllib.parse
from http.server import BaseHTTPRequestHandler, ThreadingHTTPServer

with open(os.path.join(os.path.dirname(os.path.abspath(__file__)), "data.json"), encoding="utf-8") as f:
    DATA = json.load(f)
STOCKS = {s["code"]: s for s in DATA["stocks"]}
ROWS_PER_PAGE = 50
NEWS_PER_PAGE = 3
# A blank 1x1 GIF for the news photos.
BLANK_GIF = bytes.fromhex("47494638396101000100800000ffffff00000021f90401000000002c00000000010001000002024401003b")


def unit_hash(*keys):
    """A number in [0, 1) fixed by the keys."""
    digest = hashlib.sha256("|".join(str(k) for k in keys).encode()).digest()
    return int.from_bytes(digest[:8], "big") / 2 ** 64


def last_weekday(day):
    while day.weekday() >= 5:
        day -= datetime.timedelta(days=1)
    return day


def previous_weekday(day):
    return last_weekday(day - datetime.timedelta(days=1))


def split_day(stock):
    """The split's day: so many weekdays before the latest weekday, so it moves with today."""
    split = stock.get("split")
    if not split:
        return None
    day = last_weekday(datetime.date.today())
    for _ in range(split["weekdays_ago"]):
        day = previous_weekday(day)
    return day


def day_prices(stock, day):
    """(open, high, low, close, volume, adjusted close) of a weekday, as traded that day."""
    n = day.toordinal()
    code = stock["code"]
    walk = (0.12 * math.sin(n / 15.0 + unit_hash(code, "phase") * 6.28)
            + 0.04 * math.sin(n / 4.0 + unit_hash(code, "phase2") * 6.28)
            + 0.03 * (unit_hash(code, n) - 0.5))
    close = stock["base"] * (1 + walk)
    open_ = close * (1 + 0.02 * (unit_hash(code, n, "open") - 0.5))
    high = max(open_, close) * (1 + 0.01 * unit_hash(code, n, "high"))
    low = min(open_, close) * (1 - 0.01 * unit_hash(code, n, "low"))
    volume = int(stock["volume"] * (0.5 + unit_hash(code, n, "volume")))
    ratio = 1
    split = split_day(stock)
    if split and day < split:
        ratio = stock["split"]["to"] / stock["split"]["from"]
    digits = stock.get("decimals", 0)
    adjusted = round(close, digits)
    return tuple(round(v * ratio, digits) for v in (open_, high, low, close)) + (volume, adjusted)


def number(value, digits=0):
    return "---" if value == "---" else "{:,.{}f}".format(value, digits)


def page(title, body):
    return "<HTML><HEAD><TITLE>%s</TITLE></HEAD><BODY>%s</BODY></HTML>" % (title, body)


def quote_page(code):
    stock = STOCKS.get(code)
    if stock is None:
        return page("Yahoo!ファイナンス", "<P>指定された銘柄は見つかりませんでした</P>")
    digits = stock.get("decimals", 0)
    day = last_weekday(datetime.date.today())
    open_, high, low, close, volume, _ = day_prices(stock, day)
    previous = day_prices(stock, previous_weekday(day))[3]
    if split_day(stock) == day:
        previous = previous * stock["split"]["from"] / stock["split"]["to"]
    change = round(close - previous, digits)
    percent = change / previous * 100
    if change > 0:
        change_cell = "<FONT color=#ff0000>+%s (+%.2f%%)</FONT>" % (number(change, digits), percent)
    elif change < 0:
        change_cell = "<FONT color=#0000ff>%s (%.2f%%)</FONT>" % (number(change, digits), percent)
    else:
        change_cell = "0 (0.00%)"
    shares = stock.get("shares", "---")

    def ratio(value, divisor):
        return "---" if value == "---" or divisor == "---" else value / divisor

    form = "(%s) " % stock["form"] if stock.get("form") else ""
    rows = [
        ("前日終値", number(previous, digits)),
        ("出来高", number(volume) if stock["volume"] else "---"),
        ("時価総額", (number(close * shares / 1000000) if shares != "---" else "---") + "百万円"),
        ("始値", number(open_, digits)), ("高値", number(high, digits)), ("安値", number(low, digits)),
        ("売気配", stock.get("bid", number(close + 1, digits))), ("買気配", stock.get("ask", number(close - 1, digits))),
        ("発行済株式数", number(shares) + "株"),
        ("配当利回り", number(ratio(stock.get("dividend", "---"), close / 100), 2) + "%"),
        ("1株配当", form + number(stock.get("dividend", "---"), 2) + "円"),
        ("株価収益率", form + number(ratio(close, stock.get("eps", "---")), 2) + "倍"),
        ("1株利益", form + number(stock.get("eps", "---"), 2) + "円"),
        ("純資産倍率", form + number(ratio(close, stock.get("bps", "---")), 2) + "倍"),
        ("1株株主資本", form + number(stock.get("bps", "---"), 2) + "円"),
        ("株主資本比率", form + number(stock.get("equity_ratio", "---"), 1) + "%"),
        ("株主資本利益率", form + number(stock.get("roe", "---"), 1) + "%"),
        ("総資産利益率", form + number(stock.get("roa", "---"), 1) + "%"),
        ("調整1株益", form + number(stock.get("adj_eps", "---"), 2) + "円"),
        ("決算年月", stock.get("kessan", "---")),
        ("単元株数", number(stock.get("unit", "---")) + "株"),
    ]
    now = datetime.datetime.now()
    body = ("<TABLE><TR><TD><SMALL>現在の日時：%d月%d日 %d時%02d分</SMALL></TD></TR></TABLE>"
            "<TABLE><TR><TD noWrap>&nbsp;<B>%s</B> (%s:%s)</TD></TR>"
            "<TR><TD noWrap>取引値<BR><B>%s</B></TD><TD noWrap>前日比<BR>%s</TD></TR>"
            % (now.month, now.day, now.hour, now.minute, stock["name"], stock["market"], code[:-2],
               number(close, digits), change_cell))
    body += "".join("<TR><TD noWrap>%s<BR>%s</TD></TR>" % row for row in rows) + "</TABLE>"
    return page("%s - Yahoo!ファイナンス" % stock["name"], body)


def search_page(text):
    hits = [s for s in DATA["stocks"] if text and (text.lower() in s["code"].lower() or text in s["name"])]
    rows = "".join('<TR><TD noWrap align=left><A href="/q?s=%s&amp;d=t">%s</A></TD>'
                   "<TD noWrap align=left><SMALL>%s</SMALL></TD></TR>" % (s["code"], s["code"], s["name"])
                   for s in hits)
    return page("銘柄検索", "<TABLE><TR><TH>コード</TH><TH>基本情報</TH></TR>%s</TABLE>" % rows)


def history_rows(stock, first, last, unit):
    """(label, prices, split notice) newest first, weekdays only; a week or a month per row for w and m."""
    days = []
    day = last_weekday(last)
    while day >= first:
        days.append(day)
        day = previous_weekday(day)
    if unit == "d":
        groups = [[d] for d in days]
    else:
        key = (lambda d: d.isocalendar()[:2]) if unit == "w" else (lambda d: (d.year, d.month))
        groups = []
        for d in days:
            if groups and key(groups[-1][0]) == key(d):
                groups[-1].append(d)
            else:
                groups.append([d])
    rows = []
    split = split_day(stock)
    for group in groups:
        prices = [day_prices(stock, d) for d in reversed(group)]
        open_, close, adjusted = prices[0][0], prices[-1][3], prices[-1][5]
        high = max(p[1] for p in prices)
        low = min(p[2] for p in prices)
        volume = sum(p[4] for p in prices)
        oldest = group[-1]
        label = "%d年%d月" % (oldest.year, oldest.month) if unit == "m" else "%d年%d月%d日" % (oldest.year, oldest.month, oldest.day)
        notice = "分割: 1株 -> %d株" % stock["split"]["to"] if unit == "d" and split == oldest else None
        rows.append((label, (open_, high, low, close, volume, adjusted), notice))
    return rows


def history_page(query):
    stock = STOCKS.get(query.get("s", ""))
    if stock is None:
        return page("Yahoo!ファイナンス", "<P>指定された銘柄は見つかりませんでした</P>")
    first = datetime.date(int(query["c"]), int(query["a"]), int(query["b"]))
    last = datetime.date(int(query["f"]), int(query["d"]), int(query["e"]))
    offset = int(query.get("y", "0"))
    digits = stock.get("decimals", 0)
    html = []
    for label, prices, notice in history_rows(stock, first, last, query.get("g", "d")):
        if notice:
            html.append("<TR bgcolor=#ffffff><TD><SMALL>%s</SMALL></TD><TD colspan=6 align=center><SMALL>%s</SMALL></TD></TR>" % (label, notice))
        open_, high, low, close, volume, adjusted = prices
        html.append("<TR align=right bgcolor=#ffffff><TD><SMALL>%s</SMALL></TD><TD><SMALL>%s</SMALL></TD>"
                    "<TD><SMALL>%s</SMALL></TD><TD><SMALL>%s</SMALL></TD><TD><SMALL><B>%s</B></SMALL></TD>"
                    "<TD><SMALL>%s</SMALL></TD><TD><SMALL>%s</SMALL></TD></TR>"
                    % (label, number(open_, digits), number(high, digits), number(low, digits),
                       number(close, digits), number(volume), number(adjusted, digits)))
    return page("%s - 時系列" % stock["name"],
                "<B>%s</B><TABLE><TR><TD>株価時系列データ</TD></TR></TABLE><TABLE>"
                "<TR><TH>日付</TH><TH>始値</TH><TH>高値</TH><TH>安値</TH><TH>終値</TH><TH>出来高</TH><TH>調整後終値*</TH></TR>"
                "%s</TABLE>" % (stock["name"], "".join(html[offset:offset + ROWS_PER_PAGE])))


def class_news(news_class, photo_only):
    return [(i + 1, n) for i, n in enumerate(DATA["news"])
            if n["class"] == news_class and (n.get("photo") or not photo_only)]


def news_list_page(query):
    date = query.get("d", "")
    items = class_news(query.get("c", ""), query.get("ty") == "p")
    page_no = int(query.get("p", "0"))
    pages = (len(items) + NEWS_PER_PAGE - 1) // NEWS_PER_PAGE
    links = "".join('<LI><A href="http://headlines.yahoo.co.jp/hl?a=%s-%08d-fsv-%s">%s</A></LI>' % (date, i, n["class"], n["headline"])
                    for i, n in items[page_no * NEWS_PER_PAGE:(page_no + 1) * NEWS_PER_PAGE])
    count = '<TD noWrap align=right width="30%%"><SMALL>1/%dページを表示</SMALL></TD>' % pages if page_no == 0 and pages else "<TD></TD>"
    return page("ヘッドライン", '<TABLE><TR><TD><A href="http://headlines.yahoo.co.jp/">トップ</A></TD>%s</TR></TABLE><UL>%s</UL>' % (count, links))


def article_page(article):
    date, number_, _, news_class = article.split("-", 3)
    item = DATA["news"][int(number_) - 1]
    photo = ("<IMG src=http://ca.c.yimg.jp/news/%s-%s-fsv-%s/view.gif>" % (date, number_, news_class)) if item.get("photo") else ""
    return page(item["headline"], "<CENTER>ニュース</CENTER><BR><BR><H3>%s</H3>%s<BR><SMALL>%s</SMALL><P>%s</P>"
                % (item["headline"], photo, item["caption"], item["headline"]))


class Handler(BaseHTTPRequestHandler):
    def do_GET(self):
        url = urllib.parse.urlsplit(self.path)
        host = url.hostname or self.headers.get("Host", "").split(":")[0]
        query = dict(urllib.parse.parse_qsl(url.query, keep_blank_values=True, encoding="euc-jp"))
        try:
            if host == "ca.c.yimg.jp" and url.path.startswith("/news/"):
                return self.send(BLANK_GIF, "image/gif")
            if host == "quote.yahoo.co.jp" and url.path == "/q":
                html = search_page(query.get("s", "")) if query.get("d") == "v1" else quote_page(query.get("s", ""))
            elif host == "table.yahoo.co.jp" and url.path == "/t":
                html = history_page(query)
            elif host == "headlines.yahoo.co.jp" and url.path == "/hl" and "a" in query:
                html = article_page(query["a"])
            elif host == "headlines.yahoo.co.jp" and url.path == "/hl":
                html = news_list_page(query)
            else:
                return self.send_error(404)
        except (KeyError, ValueError, IndexError):
            return self.send_error(404)
        self.send(html.encode("euc-jp"), "text/html; charset=EUC-JP")

    def send(self, body, content_type):
        self.send_response(200)
        self.send_header("Content-Type", content_type)
        self.send_header("Content-Length", str(len(body)))
        self.end_headers()
        self.wfile.write(body)

    def log_message(self, *args):
        pass


if __name__ == "__main__":
    ThreadingHTTPServer(("127.0.0.1", int(sys.argv[1])), Handler).serve_forever()
