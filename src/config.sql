-- Schema and starting data of config.cfg; the build makes config.cfg next to the exe from this file.
-- The serial below is not valid for the school name: the licence check stays in force.
create table sysinfo (schoolname text, serialno text, islink integer, backcolor integer, city text, state text);
insert into sysinfo values ('Example Middle School', '000000000000000000000000', 1, 1, '北京', '直辖市');

create table ringfile (id integer primary key, ringname text, ringurl text);
insert into ringfile (ringname, ringurl) values ('上课铃', 'ring\bell1.wav'), ('下课铃', 'ring\bell2.wav'), ('广播体操', 'ring\music1.wav');

create table shortcut (id integer primary key, caption text, ringfile integer);
insert into shortcut (caption, ringfile) values ('上课铃', 1), ('下课铃', 2), ('广播体操', 3), ('预备铃', 1), ('眼保健操', 3),
  ('午休', 2), ('放学', 2), ('集合', 1), ('音乐', 3), ('紧急', 1);

create table schedule (id integer primary key, ringfile integer, starthour text, startminute text, dayoftheweek integer, times integer, weather integer, project integer);
insert into schedule (ringfile, starthour, startminute, dayoftheweek, times, weather, project) values
  (1, '08', '00', 0, 2, 0, 1), (2, '08', '45', 0, 0, 0, 1), (3, '10', '00', 1, 1, 1, 1), (1, '14', '00', 0, 2, 0, 1), (2, '16', '30', 5, 0, 0, 1);

create table poweroff (project integer, dayoftheweek integer, offhour text, offminute text, inuse integer);
with recursive n(v) as (select 1 union all select v + 1 from n where v < 10)
insert into poweroff select p.v, d.v, '17', '30', 0 from n p, n d where d.v <= 7 order by p.v, d.v;

create table playlist (id integer primary key, filestr text);
