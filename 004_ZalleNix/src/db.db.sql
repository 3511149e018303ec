-- The working database of 004_ZalleNix (db.db beside the program), made on first open by stubs/OleDb.
-- Dates are kept as text in the form the program writes them; keywords compare without case, as in Jet.
create table keywords (
  id integer primary key autoincrement,
  keys text collate nocase,
  parentkeys text collate nocase,
  dayrank text,
  monthrank text,
  baidunum text,
  adddate text
);
create table kwlist (
  id integer primary key autoincrement,
  kws text collate nocase,
  setting integer
);
create table kws (
  id integer primary key autoincrement,
  txt text collate nocase,
  subtxt text,
  stat integer
);
create table ranks (
  id integer primary key autoincrement,
  se text,
  kws text collate nocase,
  urls text collate nocase,
  rank text,
  rankstr text,
  addtime text
);
create table prs (
  id integer primary key autoincrement,
  urls text collate nocase,
  pr integer,
  addtime text
);
