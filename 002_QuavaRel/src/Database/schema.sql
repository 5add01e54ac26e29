-- The order database, bin/Database/PMS.mdb, made from this text at the first start
CREATE TABLE Master (Code INTEGER PRIMARY KEY, OrderText TEXT, OrderOR TEXT, bestell_dat TEXT, bestell_nr TEXT, liefer_term TEXT, kunr TEXT, Grp_Code TEXT, tz_pro TEXT, kopf_projekt TEXT, kopf_sach TEXT);
CREATE TABLE Details (Code INTEGER, LineNo INTEGER, Fld1 TEXT, Fld2 TEXT, Fld3 TEXT, Fld4 TEXT, Fld5 TEXT, Fld6 TEXT, Fld7 TEXT, Fld8 TEXT, Fld9 TEXT, Fld10 TEXT, Fld11 TEXT, Fld12 TEXT, Fld13 TEXT, Fld14 TEXT, Fld15 TEXT, Fld16 TEXT, Fld17 TEXT, Fld18 TEXT, Fld19 TEXT, Fld20 TEXT, PRIMARY KEY (Code, LineNo));
CREATE TABLE GlassMaster (Rec_Code INTEGER PRIMARY KEY, Gls_Code INTEGER, Glass TEXT, IsAvailable BOOLEAN);
-- The saved query of the search screen.
CREATE VIEW SearchRes AS SELECT * FROM Master INNER JOIN Details ON Master.Code = Details.Code;
