-- 011_test's word dictionary (dict.db, opened as dictConn): the plain schema; the Jet stand-in makes dict.db from it on first open.
create table kws (id integer primary key autoincrement, kws1 text, kws2 text, stat integer default 0);
