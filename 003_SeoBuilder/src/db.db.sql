-- 003_SeoBuilder's local database (db.db): the tables its code reads and writes. The OleDb stand-in makes db.db from this file on first open.
CREATE TABLE siteclass (id INTEGER PRIMARY KEY AUTOINCREMENT, title TEXT, parentid INTEGER, classlevel INTEGER);
INSERT INTO siteclass (id, title, parentid, classlevel) VALUES (1, '我的网站', 0, 0);
INSERT INTO siteclass (id, title, parentid, classlevel) VALUES (2, '我关注的网站', 0, 0);
CREATE TABLE website (id INTEGER PRIMARY KEY AUTOINCREMENT, url TEXT, title TEXT, classid INTEGER, pclassid INTEGER, lastlinktime TEXT);
CREATE TABLE seohis (id INTEGER PRIMARY KEY AUTOINCREMENT, siteurl TEXT DEFAULT '', addtime TEXT DEFAULT '',
  baidus TEXT DEFAULT '', baidud TEXT DEFAULT '', baidusnap TEXT DEFAULT '', baiduzd7 TEXT DEFAULT '', baiduzd30 TEXT DEFAULT '', baiduzd365 TEXT DEFAULT '',
  googles TEXT DEFAULT '', googled TEXT DEFAULT '', googlezd7 TEXT DEFAULT '', googlezd30 TEXT DEFAULT '', googlezd365 TEXT DEFAULT '',
  yahoos TEXT DEFAULT '', yahood TEXT DEFAULT '', yahoosnap TEXT DEFAULT '', sogous TEXT DEFAULT '', sogoud TEXT DEFAULT '', sogousnap TEXT DEFAULT '',
  sosos TEXT DEFAULT '', sosod TEXT DEFAULT '', sososnap TEXT DEFAULT '', youdaos TEXT DEFAULT '', youdaod TEXT DEFAULT '', youdaosnap TEXT DEFAULT '',
  pr TEXT DEFAULT '', alexa TEXT DEFAULT '', sogourank TEXT DEFAULT '', cnrank TEXT DEFAULT '');
CREATE TABLE links (id INTEGER PRIMARY KEY AUTOINCREMENT, website TEXT, linkurl TEXT, linktitle TEXT);
CREATE TABLE linkcheck (id INTEGER PRIMARY KEY AUTOINCREMENT, website TEXT, checktime TEXT, checkstr TEXT);
CREATE TABLE kws (id INTEGER PRIMARY KEY AUTOINCREMENT, txt TEXT, se TEXT);
CREATE TABLE keywords (id INTEGER PRIMARY KEY AUTOINCREMENT, keys TEXT, monthrank TEXT, dayrank TEXT, parentkeys TEXT, baidunum TEXT, googlenum TEXT);
