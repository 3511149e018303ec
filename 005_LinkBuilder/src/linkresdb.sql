-- The link-resource library (database linkresdb, table linkres) that Button19 reads through the SqlClient stand-in;
-- the web stand-in (web.exe --linkdb) makes linkresdb.mdf from it. Columns by position: id, name, url, cid (the category: ListView6's
-- rows 0-8 are cid 1, 10, 11, 3, 9, 5, 6, 7, 8), remark. The sites are those of the web stand-in's corpus.
CREATE TABLE linkres (id INTEGER PRIMARY KEY, name TEXT, url TEXT, cid INTEGER, remark TEXT);
INSERT INTO linkres VALUES (1, '网站优化实验室', 'http://www.seo-lab.cn/', 1, '博客，可留言带链接');
INSERT INTO linkres VALUES (2, '绿茶网', 'http://www.lvcha.org/', 1, '博客托管');
INSERT INTO linkres VALUES (3, '站长工具箱', 'http://www.seo-tools.com.cn/', 10, '站长论坛');
INSERT INTO linkres VALUES (4, '网址导航', 'http://www.webdir.net/', 11, '网站登录入口');
INSERT INTO linkres VALUES (5, '网址导航', 'http://www.webdir.net/', 3, '分类目录，人工审核');
INSERT INTO linkres VALUES (6, '优化123', 'http://www.youhua123.com/', 9, '友情链接交换');
INSERT INTO linkres VALUES (7, '中国茶园网', 'http://www.chayuan.com.cn/', 5, '网摘');
INSERT INTO linkres VALUES (8, 'SEO Lab', 'http://www.seo-lab.cn/', 6, 'Blog service');
INSERT INTO linkres VALUES (9, 'SEO Tools', 'http://www.seo-tools.com.cn/', 7, 'Social bookmarks');
INSERT INTO linkres VALUES (10, 'Web Directory', 'http://www.webdir.net/', 8, 'Web directory');
