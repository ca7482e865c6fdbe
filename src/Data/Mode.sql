-- The empty task database Mode.dll (copied to Data\<name>.mdb for each task), made at build time
-- with the sqlite3 command line tool for the Jet stand-in in stubs/OleDb.
create table DataList (
  ID integer primary key autoincrement,
  CompanyName text, AlibabaID text, MemberType text, LinkMan text, Sex text, Duty text,
  Mobile text, Phone text, Fax text, Address text, PostCode text, Email text, SiteUrl text,
  wangwang text, CompanyContext text, CompanyMode text, RegAddress text, Product text,
  Industry text, CompanyType text, RegDate text, RegCapital text, Employee text, Corporation text,
  MostlyClient text, Turnover text, DealAddress text, Brand text, Markets text, Certification text,
  MemberRegDate text,
  P_RegTime char(50), C_Experience char(50), C_Logintime char(50), C_Wealth char(50), C_Clubstuff char(50)
);
create table pagelist (
  id integer primary key autoincrement,
  company text, alibabaid text, wangwang text, userId text,
  flag integer default 0
);
