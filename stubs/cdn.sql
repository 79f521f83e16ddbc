-- Stand-in for the host ERP's SQL Server database: schema CDN with only the tables and columns
-- that JK_OPT_WZ2FPF and the COM stand-in read or write, and a few sample rows.
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
CREATE SCHEMA cdn;
CREATE TABLE cdn.dokdefinicje (ddf_ddfid serial PRIMARY KEY, ddf_symbol varchar(10), ddf_klasa int);
CREATE TABLE cdn.kontrahenci (knt_kntid serial PRIMARY KEY, knt_kod varchar(20), knt_nazwa1 varchar(100));
CREATE TABLE cdn.towary (twr_twrid serial PRIMARY KEY, twr_kod varchar(20));
CREATE TABLE cdn.tranag (trn_trnid serial PRIMARY KEY, trn_ddfid int, trn_numerpelny varchar(30), trn_podid int,
  trn_bufor int, trn_datadok date, trn_uwagi text);
CREATE TABLE cdn.traelem (tre_treid serial PRIMARY KEY, tre_trnid int, tre_twrid int, tre_twrkod varchar(20),
  tre_iloscjm numeric(12,4), tre_cenat numeric(12,2));
INSERT INTO cdn.dokdefinicje (ddf_symbol, ddf_klasa) VALUES ('WZ', 2), ('WZ1', 2), ('PZ', 3), ('FPF', 1);
INSERT INTO cdn.kontrahenci (knt_kod, knt_nazwa1) VALUES ('KOWALSKI', 'Jan Kowalski'), ('ALFA', 'Alfa Sp. z o.o.'),
  ('BETA', 'Beta S.A.');
INSERT INTO cdn.towary (twr_kod) VALUES ('SRUBA'), ('NAKRETKA'), ('PODKLADKA');
INSERT INTO cdn.tranag (trn_ddfid, trn_numerpelny, trn_podid, trn_bufor, trn_datadok) VALUES
  (1, 'WZ/1/2026', 2, 0, '2026-12-01'), (2, 'WZ1/1/2026', 3, 0, '2026-12-02'), (1, 'WZ/2/2026', 2, 1, '2026-12-03'),
  (3, 'PZ/1/2026', 1, 0, '2026-12-04');
INSERT INTO cdn.traelem (tre_trnid, tre_twrid, tre_twrkod, tre_iloscjm, tre_cenat) VALUES
  (1, 1, 'SRUBA', 10, 0.5), (1, 2, 'NAKRETKA', 20, 0.25), (2, 3, 'PODKLADKA', 5, 0.1), (3, 1, 'SRUBA', 2, 0.5),
  (4, 2, 'NAKRETKA', 100, 0.2);
