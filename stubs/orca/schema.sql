-- Stand-in for ORCA's PostgreSQL tables: only the tables and columns that the program reads.
DROP TABLE IF EXISTS tbl_ptbyomei, tbl_ptinf, tbl_ptnum;
CREATE TABLE tbl_ptnum (ptid numeric(10) PRIMARY KEY, ptnum char(20) NOT NULL);
CREATE TABLE tbl_ptinf (ptid numeric(10) PRIMARY KEY, kananame varchar(100), name varchar(100), sex char(1),
  birthday char(8), home_post char(7), home_adrs varchar(200), home_banti varchar(200));
CREATE TABLE tbl_ptbyomei (ptid numeric(10), byomei varchar(80), sryymd char(8), tenkikbn char(1), tenkiymd char(8),
  syubyoflg char(1));
