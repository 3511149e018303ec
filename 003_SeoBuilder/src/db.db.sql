-- 003_SeoBuilder's local database (db.db): the tables its code reads and writes. The OleDb stand-in makes db.db from this file on first open.
CREATE TABLE siteclass (id INTEGER PRIMARY KEY AUTOINCREMENT, title TEXT, parentid INTEGER, classlevel INTEGER);
INSERT INTO siteclass (id, title, parentid, classlevel) VALUES (1, '我的网站', 0, 0);
INSERT INTO siteclass (id, title, parentid, classlevel) VALUES (2, '我关注的网站', 0, 0);
CREATE TABLE website (id INTEGER PRIMARY KEY AUTOINCREMENT, url TEXT, title TEXT, classid INTEGER, pclassid INTEGER, lastlinktime TEXT);
CREATE TABLE seohis (id INTEGER PRIMARY KEY AUTOINCREMENT, siteurl TEXT, addtime TEXT,
  baidus TEXT, baidud TEXT, baidusnap TEXT, baiduzd7 TEXT, baiduzd30 TEXT, baiduzd365 TEXT,
  googles TEXT, googled TEXT, googlezd7 TEXT, googlezd30 TEXT, googlezd365 TEXT,
  yahoos TEXT, yahood TEXT, yahoosnap TEXT, sogous TEXT, sogoud TEXT, sogousnap TEXT,
  sosos TEXT, sosod TEXT, sososnap TEXT, youdaos TEXT, youdaod TEXT, youdaosnap TEXT,
  pr TEXT, alexa TEXT, sogourank TEXT, cnrank TEXT);
CREATE TABLE links (id INTEGER PRIMARY KEY AUTOINCREMENT, website TEXT, linkurl TEXT, linktitle TEXT);
CREATE TABLE linkcheck (id INTEGER PRIMARY KEY AUTOINCREMENT, website TEXT, checktime TEXT, checkstr TEXT);
CREATE TABLE kws (id INTEGER PRIMARY KEY AUTOINCREMENT, txt TEXT, se TEXT);
CREATE TABLE keywords (id INTEGER PRIMARY KEY AUTOINCREMENT, keys TEXT, monthrank TEXT, dayrank TEXT, parentkeys TEXT, baidunum TEXT, googlenum TEXT);
