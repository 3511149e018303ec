#!/usr/bin/env python3
# Builds the two SQL Server databases of 005_LinkBuilder for the SqlClient stand-in (stubs/SqlClient: a database is
# the SQLite file "<Database>.mdf" in the program's folder): usage: python3 scripts/linkdb.py <program folder>
#  links.mdf      the vendor's link index that the backlink analysis (Form1.10.vb, GetData25..32) searches: every page
#                 of the web stand-in's corpus (stubs/web/corpus) as a row of one of the tables link5..link12, its
#                 columns by position: id, page URL, its links '#'-joined, their anchors '~!'-joined (both lists
#                 start with their separator, so item i of the one lines up with item i of the other); addresses
#                 without "http://", as the sites are kept in the program.
#  linkresdb.mdf  the link-resource library (Form1.13.vb, Button19) from 005_LinkBuilder/src/linkresdb.sql.
import os, sqlite3, sys

root = os.path.dirname(os.path.dirname(os.path.abspath(__file__)))
out = sys.argv[1]


def bare(u):
    return u[7:] if u.lower().startswith("http://") else u


pages = []
corpus = os.path.join(root, "stubs", "web", "corpus")
for name in sorted(os.listdir(corpus)):
    if not name.endswith(".txt"):
        continue
    page = None
    for line in open(os.path.join(corpus, name), encoding="utf-8"):
        line = line.strip()
        if line == "" or line.startswith("#") or ":" not in line:
            continue
        key, value = line.split(":", 1)
        key, value = key.strip().lower(), value.strip()
        if key == "url":
            page = [bare(value), [], []]
            pages.append(page)
        elif key == "link" and page is not None:
            parts = value.split("|")
            page[1].append(bare(parts[0].strip()))
            page[2].append(parts[1].strip() if len(parts) > 1 else "")

path = os.path.join(out, "links.mdf")
if os.path.exists(path):
    os.remove(path)
db = sqlite3.connect(path)
for k in range(5, 13):
    db.execute("create table link%d (id integer primary key, pageurl text, links text, anchors text)" % k)
for i, (url, links, anchors) in enumerate(pages):
    db.execute("insert into link%d (pageurl, links, anchors) values (?, ?, ?)" % (5 + i % 8),
               (url, "".join("#" + l for l in links), "".join("~!" + a for a in anchors)))
db.commit()
db.close()

path = os.path.join(out, "linkresdb.mdf")
if os.path.exists(path):
    os.remove(path)
db = sqlite3.connect(path)
db.executescript(open(os.path.join(root, "005_LinkBuilder", "src", "linkresdb.sql"), encoding="utf-8").read())
db.commit()
db.close()
