-- The railway website's MySQL (MariaDB) tables, as the program's website exports name them
-- (frmConvertBedasht, frmRailWayImport). Loading it again leaves existing tables and rows as they are.
CREATE TABLE IF NOT EXISTS btplan (
  id int PRIMARY KEY,
  caption text,
  f_parentid int,
  hirarchytxt text,
  desc1 text,
  ordno int
);
CREATE TABLE IF NOT EXISTS btabrogatingtype (
  id int PRIMARY KEY,
  caption text
);
CREATE TABLE IF NOT EXISTS btlawapprovecategory (
  id int PRIMARY KEY,
  caption text
);
CREATE TABLE IF NOT EXISTS btauthenticitystatus (
  id int PRIMARY KEY,
  caption text
);
CREATE TABLE IF NOT EXISTS btorganization (
  id int PRIMARY KEY,
  caption text,
  orglevel int,
  isapprover int,
  isexecuter int
);
CREATE TABLE IF NOT EXISTS lawapproved (
  id int PRIMARY KEY,
  caption text,
  islaw int,
  isregulation int,
  isopinion int,
  f_btlawapprovecategoryid int,
  approveddate varchar(50),
  publishdate varchar(50),
  impartdate varchar(50),
  sno bigint,
  nahadno varchar(50),
  publishno varchar(50),
  f_authenticitystatusid int,
  validationdate varchar(50),
  executedate varchar(50),
  f_btabrogatingtypeid int
);
CREATE TABLE IF NOT EXISTS lawapprovedorganization (
  id int PRIMARY KEY,
  f_lawapprovedid int,
  f_btorganizationid int,
  isapprover int,
  isexecuter int,
  iscopycarbon int,
  approveddate varchar(50)
);
CREATE TABLE IF NOT EXISTS lawapprovednote (
  id int PRIMARY KEY,
  f_btnotetypeid int,
  f_lawapprovedid int,
  f_lawapprovedsectionid int,
  notetext longtext
);
CREATE TABLE IF NOT EXISTS lawapprovedplan (
  id int PRIMARY KEY,
  f_btplanid int,
  f_lawapprovedid int,
  f_lawapprovedsectionid int
);
CREATE TABLE IF NOT EXISTS lawapprovedsection (
  id int PRIMARY KEY,
  f_lawapprovedid int,
  sectiontext longtext,
  sectioncaption text,
  textorder int
);
CREATE TABLE IF NOT EXISTS orgapproved (
  id int AUTO_INCREMENT PRIMARY KEY,
  f_urgency_id int,
  is_old int,
  caption text,
  regdate varchar(50),
  f_btclassificationtitleid int,
  f_btapprovedtypeid int,
  f_orgchartid_approver int,
  appdate varchar(50),
  f_orgchartid_notification int,
  notificationdate varchar(50),
  notification_number varchar(50),
  rundate varchar(50),
  f_btappstatusid int,
  has_legal_confirmation int,
  expiredate varchar(50),
  desc1 text,
  body longtext,
  status int,
  f_mmuser_id int,
  edition_date varchar(50),
  f_orgchartid_proposer int,
  is_editable int,
  rejected_by_legal int,
  sno int
);
CREATE TABLE IF NOT EXISTS orgapprovedchart (
  f_orgapprovedid int,
  f_btorgchartid int,
  f_btorgroletypeid int
);
CREATE TABLE IF NOT EXISTS orgapprovedplan (
  f_orgapprovedid int,
  f_btplanid int
);
CREATE TABLE IF NOT EXISTS orgapprovedsubplan (
  f_orgapprovedid int,
  f_btplanid int
);
