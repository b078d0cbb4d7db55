-- SQLite schema of the tables and columns the program's SQL uses (serves the remote-service stand-in and the local-file mode).

CREATE TABLE aipebookset (
  id INTEGER PRIMARY KEY,
  convalue TEXT
);
CREATE TABLE approved (
  id INTEGER PRIMARY KEY,
  approvaldate TEXT,
  appyear TEXT,
  body TEXT,
  effectivecap TEXT,
  effectiveid TEXT,
  executercap TEXT,
  executerid TEXT,
  ISCONGRESS INTEGER,
  ISCORRECTIONLETTER INTEGER,
  islaw INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  liketitle TEXT,
  ordno INTEGER,
  originid INTEGER,
  originType TEXT,
  rowno INTEGER,
  rulegroup TEXT,
  rulegrouptitle TEXT,
  statuscap TEXT,
  statusdate TEXT,
  stm ROWVERSION,
  title TEXT,
  topiccap TEXT,
  topicid TEXT
);
CREATE TABLE approved1 (
  id INTEGER PRIMARY KEY,
  approvaldate TEXT,
  appyear TEXT,
  body TEXT,
  effectivecap TEXT,
  effectiveid TEXT,
  executercap TEXT,
  executerid TEXT,
  ISCONGRESS INTEGER,
  ISCORRECTIONLETTER INTEGER,
  islaw INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  originid INTEGER,
  originType TEXT,
  rowno INTEGER,
  rulegroup TEXT,
  rulegrouptitle TEXT,
  statuscap TEXT,
  statusdate TEXT,
  stm ROWVERSION,
  title TEXT,
  topiccap TEXT,
  topicid TEXT
);
CREATE TABLE approvedeffective (
  id INTEGER PRIMARY KEY,
  effectivecap TEXT,
  effectiveid TEXT,
  f_lwlawid INTEGER
);
CREATE TABLE approvedexecuter (
  id INTEGER PRIMARY KEY,
  executercap TEXT,
  executerid TEXT,
  f_lwlawid INTEGER
);
CREATE TABLE approvedimported (
  id INTEGER PRIMARY KEY,
  appdaten TEXT,
  approvaldate TEXT,
  approvercapn TEXT,
  body TEXT,
  bodyn TEXT,
  [desc] TEXT,
  f_lwplanid INTEGER,
  lwplancap TEXT,
  lwplanrel TEXT,
  originid INTEGER,
  rulegrouptitle TEXT,
  statuscap TEXT,
  statuscapn TEXT,
  title TEXT,
  titlen TEXT
);
CREATE TABLE approvedmajles (
  id INTEGER PRIMARY KEY,
  appdate TEXT,
  approvercap TEXT,
  caption TEXT,
  codedesc TEXT,
  desc1 TEXT,
  desc2 TEXT,
  f_approvedmajlesfileid INTEGER,
  f_lwlawid INTEGER,
  f_lwplanid INTEGER,
  radif INTEGER,
  relcap TEXT,
  reltype TEXT,
  sno TEXT,
  stepdesc TEXT,
  usrname TEXT
);
CREATE TABLE approvedmajlesfile (
  id INTEGER PRIMARY KEY,
  f_lwplanid INTEGER,
  fileheader TEXT,
  fileName TEXT,
  FileNamePath TEXT,
  plancap TEXT,
  tblrowcnt INTEGER
);
CREATE TABLE approvedmajlessabt (
  id INTEGER PRIMARY KEY,
  appdate TEXT,
  approvercap TEXT,
  caption TEXT,
  codedesc TEXT,
  desc1 TEXT,
  desc2 TEXT,
  radif INTEGER,
  relcap TEXT,
  reltype TEXT,
  sno TEXT,
  stepdesc TEXT
);
CREATE TABLE approvedrailway (
  id INTEGER PRIMARY KEY,
  appcategory TEXT,
  appcategorycap1 TEXT,
  approvaldate TEXT,
  approvercaprail TEXT,
  bodyrailsecids TEXT,
  originid INTEGER,
  sno TEXT,
  statuscaprail TEXT,
  title TEXT,
  titlerail TEXT,
  rowno TEXT,
  rulegrouptitle TEXT,
  executercap TEXT,
  topiccap TEXT,
  statuscap TEXT,
  effectivecap TEXT,
  body TEXT,
  bodyrail TEXT,
  appdaterail TEXT,
  effectivecaprail TEXT,
  executercaprail TEXT,
  eblaghnorail TEXT,
  eblaghdaterail TEXT,
  publishnorail TEXT,
  publishdaterail TEXT,
  shooradaterail TEXT,
  rundaterail TEXT,
  deadlinerail TEXT,
  effectionrail TEXT,
  [desc] TEXT,
  appyear TEXT,
  effectiveid TEXT,
  executerid TEXT,
  ISCONGRESS INTEGER,
  ISCORRECTIONLETTER INTEGER,
  islaw INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  liketitle TEXT,
  ordno INTEGER,
  originType TEXT,
  rulegroup TEXT,
  statusdate TEXT,
  stm INTEGER,
  topicid TEXT
);
CREATE TABLE approvedsec (
  id INTEGER PRIMARY KEY,
  effectivecaps TEXT,
  effectiveids TEXT,
  f_approvedid INTEGER,
  notetext TEXT,
  originid INTEGER,
  plancaps TEXT,
  planids TEXT,
  sectext TEXT,
  stm ROWVERSION,
  textordno TEXT
);
CREATE TABLE approvedsecplan (
  id INTEGER PRIMARY KEY,
  f_lwlawid INTEGER,
  f_lwsecid INTEGER,
  plancap TEXT,
  planid TEXT
);
CREATE TABLE brisabex (
  id INTEGER PRIMARY KEY,
  IsBarname INTEGER,
  IsBudghet INTEGER,
  IsMovafeghatName INTEGER,
  IsShoora INTEGER,
  ruleno TEXT,
  status TEXT
);
CREATE TABLE btauthenticitystatus (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE btorganization (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  isapprover INTEGER,
  isexecuter INTEGER,
  orglevel INTEGER
);
CREATE TABLE btplan (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  desc1 TEXT,
  f_parentid INTEGER,
  hirarchytxt TEXT,
  ordno INTEGER
);
CREATE TABLE cmbasetable (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  F_CMBASETABLETYPEID INTEGER
);
CREATE TABLE cmkeyword (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE cmorganization (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  ISLAWAPPROVER INTEGER
);
CREATE TABLE DivanHealthOpinion941217 (
  id INTEGER PRIMARY KEY,
  cap TEXT,
  date1 TEXT,
  body1 TEXT,
  code1 TEXT,
  no1 TEXT
);
CREATE TABLE FarhangMotaradefMotazad (
  id INTEGER PRIMARY KEY,
  cap TEXT,
  capmean TEXT
);
CREATE TABLE lawapproved (
  id INTEGER PRIMARY KEY,
  approveddate TEXT,
  caption TEXT,
  executedate TEXT,
  f_authenticitystatusid INTEGER,
  f_btabrogatingtypeid INTEGER,
  f_btlawapprovecategoryid INTEGER,
  impartdate TEXT,
  islaw INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  nahadno TEXT,
  publishdate TEXT,
  publishno TEXT,
  sno TEXT,
  validationdate TEXT
);
CREATE TABLE lawapprovedorganization (
  id INTEGER PRIMARY KEY,
  approveddate TEXT,
  f_btorganizationid INTEGER,
  f_lawapprovedid INTEGER,
  isapprover INTEGER,
  iscopycarbon INTEGER,
  isexecuter INTEGER
);
CREATE TABLE lawapprovedplan (
  id INTEGER PRIMARY KEY,
  f_btplanid INTEGER,
  f_lawapprovedid INTEGER,
  f_lawapprovedsectionid INTEGER
);
CREATE TABLE lawapprovedsection (
  id INTEGER PRIMARY KEY,
  f_lawapprovedid INTEGER,
  sectioncaption TEXT,
  SECTIONTEXT TEXT,
  TEXTORDER INTEGER
);
CREATE TABLE lwapprover (
  id INTEGER PRIMARY KEY,
  APPROVEDATE TEXT,
  F_CMORGANIZATIONID INTEGER,
  F_LWPHASEID INTEGER
);
CREATE TABLE lwCodificationStep (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE LWEXECUTOR (
  id INTEGER PRIMARY KEY,
  F_CMORGANIZATIONID INTEGER,
  f_lwlawid INTEGER
);
CREATE TABLE lwfav (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  desc1 TEXT,
  f_lwplanid INTEGER,
  lwlawids TEXT,
  lwlawsectionids TEXT,
  sentQ TEXT
);
CREATE TABLE lwfav1 (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  f_lwplanid INTEGER
);
CREATE TABLE lwkeyword (
  id INTEGER PRIMARY KEY,
  capmean TEXT,
  caption TEXT,
  cnt INTEGER,
  cntrepeat INTEGER,
  desc1 TEXT,
  f_lwkeywordid INTEGER,
  weightdef INTEGER,
  wordtype INTEGER
);
CREATE TABLE lwlaw (
  id INTEGER PRIMARY KEY,
  a TEXT,
  ad TEXT,
  ap TEXT,
  apcaption TEXT,
  APPROVEDATE TEXT,
  APPROVEDATELast TEXT,
  approverdesc TEXT,
  c TEXT,
  caption TEXT,
  CONGRESSNO TEXT,
  CONTENTTEXT TEXT,
  d TEXT,
  desc1 TEXT,
  expireDate TEXT,
  f_aipuserid_syncer INTEGER,
  F_CMBASETABLEID_LASTSTATUS INTEGER,
  F_CMORGANIZATIONIDApprover INTEGER,
  F_LWBASETABLEID_CLASSIFICATION INTEGER,
  F_LWBASETABLEID_LAWTYPE INTEGER,
  F_LWBASETABLEID_REGULATIONTYPE INTEGER,
  f_lwlawstatusid INTEGER,
  f_lwlawtanghihid INTEGER,
  f_lwlawtypeid INTEGER,
  hasParentPath INTEGER,
  ISCONGRESS INTEGER,
  ISCORRECTIONLETTER INTEGER,
  islaw INTEGER,
  isLawOther INTEGER,
  isLawTasmim INTEGER,
  isLayehe INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  l TEXT,
  LASTEXPIREDATE TEXT,
  lawno TEXT,
  ln TEXT,
  lwstatus TEXT,
  majlesno TEXT,
  n TEXT,
  OPINIONNO TEXT,
  originid INTEGER,
  perc1 TEXT,
  regDate_sync TEXT,
  regTime_sync TEXT,
  rn TEXT,
  rt TEXT,
  ruleno TEXT,
  s TEXT,
  sno TEXT,
  sourceid INTEGER,
  statuscap TEXT,
  usy TEXT
);
CREATE TABLE lwlaw_rel (
  id INTEGER PRIMARY KEY,
  f_lwlawid INTEGER,
  f_lwlawid_rel INTEGER,
  f_lwsecid_rel INTEGER
);
CREATE TABLE LWLAWCHANGE (
  id INTEGER PRIMARY KEY,
  F_LWLAWID_EFFECTED INTEGER,
  F_LWLAWID_EFFECTIVE INTEGER
);
CREATE TABLE lwlawConfirm (
  id INTEGER PRIMARY KEY,
  APPROVEDATE TEXT,
  APPROVEDATE1 TEXT,
  APPROVEDATELast TEXT,
  approverdesc TEXT,
  approverdesc1 TEXT,
  c TEXT,
  caption TEXT,
  CAPTION1 TEXT,
  f_aipuserid_syncer INTEGER,
  f_aipuserid_update INTEGER,
  F_CMORGANIZATIONIDApprover INTEGER,
  F_CMORGANIZATIONIDApprover1 INTEGER,
  folderdesc TEXT,
  folderno TEXT,
  isAddedNew INTEGER,
  isConfirmedApproverId INTEGER,
  isConfirmedCap INTEGER,
  isConfirmedDate INTEGER,
  isConfirmedIsLaw INTEGER,
  ISCONGRESS INTEGER,
  ISCORRECTIONLETTER INTEGER,
  islaw INTEGER,
  isLawOther INTEGER,
  isLawTasmim INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  l TEXT,
  o TEXT,
  ot TEXT,
  r TEXT,
  regdate TEXT,
  regDate_sync TEXT,
  regtime TEXT,
  regTime_sync TEXT,
  t TEXT
);
CREATE TABLE lwlawConfirmLog (
  id INTEGER,
  APPROVEDATE TEXT,
  APPROVEDATE1 TEXT,
  APPROVEDATELast TEXT,
  approverdesc TEXT,
  approverdesc1 TEXT,
  c TEXT,
  caption TEXT,
  CAPTION1 TEXT,
  f_aipuserid_syncer INTEGER,
  f_aipuserid_update INTEGER,
  F_CMORGANIZATIONIDApprover INTEGER,
  F_CMORGANIZATIONIDApprover1 INTEGER,
  folderdesc TEXT,
  folderno TEXT,
  isAddedNew INTEGER,
  isConfirmedApproverId INTEGER,
  isConfirmedCap INTEGER,
  isConfirmedDate INTEGER,
  isConfirmedIsLaw INTEGER,
  ISCONGRESS INTEGER,
  ISCORRECTIONLETTER INTEGER,
  islaw INTEGER,
  isLawOther INTEGER,
  isLawTasmim INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  l TEXT,
  o TEXT,
  ot TEXT,
  r TEXT,
  regdate TEXT,
  regDate_sync TEXT,
  regtime TEXT,
  regTime_sync TEXT,
  t TEXT
);
CREATE TABLE lwlawConfirmSyncLog (
  id INTEGER,
  APPROVEDATE TEXT,
  APPROVEDATE1 TEXT,
  APPROVEDATELast TEXT,
  approverdesc TEXT,
  approverdesc1 TEXT,
  c TEXT,
  caption TEXT,
  CAPTION1 TEXT,
  f_aipuserid_syncer INTEGER,
  f_aipuserid_update INTEGER,
  F_CMORGANIZATIONIDApprover INTEGER,
  F_CMORGANIZATIONIDApprover1 INTEGER,
  folderdesc TEXT,
  folderno TEXT,
  isAddedNew INTEGER,
  isConfirmedApproverId INTEGER,
  isConfirmedCap INTEGER,
  isConfirmedDate INTEGER,
  isConfirmedIsLaw INTEGER,
  ISCONGRESS INTEGER,
  ISCORRECTIONLETTER INTEGER,
  islaw INTEGER,
  isLawOther INTEGER,
  isLawTasmim INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  l TEXT,
  o TEXT,
  ot TEXT,
  r TEXT,
  regdate TEXT,
  regDate_sync TEXT,
  regtime TEXT,
  regTime_sync TEXT,
  t TEXT
);
CREATE TABLE lwlawEdited (
  id INTEGER,
  a TEXT,
  ad TEXT,
  ap TEXT,
  apcaption TEXT,
  APPROVEDATE TEXT,
  APPROVEDATELast TEXT,
  approverdesc TEXT,
  c TEXT,
  caption TEXT,
  CONGRESSNO TEXT,
  CONTENTTEXT TEXT,
  d TEXT,
  desc1 TEXT,
  expireDate TEXT,
  f_aipuserid_syncer INTEGER,
  F_CMBASETABLEID_LASTSTATUS INTEGER,
  F_CMORGANIZATIONIDApprover INTEGER,
  F_LWBASETABLEID_CLASSIFICATION INTEGER,
  F_LWBASETABLEID_LAWTYPE INTEGER,
  F_LWBASETABLEID_REGULATIONTYPE INTEGER,
  f_lwlawstatusid INTEGER,
  f_lwlawtanghihid INTEGER,
  f_lwlawtypeid INTEGER,
  hasParentPath INTEGER,
  ISCONGRESS INTEGER,
  ISCORRECTIONLETTER INTEGER,
  islaw INTEGER,
  isLawOther INTEGER,
  isLawTasmim INTEGER,
  isLayehe INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  l TEXT,
  LASTEXPIREDATE TEXT,
  lawno TEXT,
  ln TEXT,
  lwstatus TEXT,
  majlesno TEXT,
  n TEXT,
  OPINIONNO TEXT,
  originid INTEGER,
  perc1 TEXT,
  regDate_sync TEXT,
  regTime_sync TEXT,
  rn TEXT,
  rt TEXT,
  ruleno TEXT,
  s TEXT,
  sno TEXT,
  sourceid INTEGER,
  statuscap TEXT,
  usy TEXT
);
CREATE TABLE lwlawindex (
  id INTEGER PRIMARY KEY,
  desc1 TEXT,
  f_lwkeywordid INTEGER,
  f_lwlawid INTEGER,
  f_lwsectionid INTEGER,
  wordmeanlawsec TEXT,
  wordorder INTEGER
);
CREATE TABLE lwlawindexthesaurus (
  id INTEGER PRIMARY KEY,
  f_NORVEVIADastourThesaurusContentid INTEGER,
  f_NORVEVIADastourThesaurusid INTEGER,
  wordorder INTEGER
);
CREATE TABLE lwlawnote (
  id INTEGER PRIMARY KEY,
  copyFlag INTEGER,
  f_aipuserid INTEGER,
  f_aipuserid_del INTEGER,
  f_lwlawid INTEGER,
  f_lwlawid_eff INTEGER,
  F_LWLAWID_EFFECTED INTEGER,
  F_LWLAWID_EFFECTIVE INTEGER,
  f_lwlawstatusid INTEGER,
  f_lwlawtanghihid INTEGER,
  f_lwplanid INTEGER,
  f_lwsecid INTEGER,
  f_lwsecid_eff INTEGER,
  f_parentid INTEGER,
  hasParentPath INTEGER,
  isGroupNote BIT,
  isTaghti INTEGER,
  isTasariKol2Joz INTEGER,
  notetext TEXT,
  notetype INTEGER,
  regtime TEXT,
  regtime_del TEXT,
  relatedParentId INTEGER,
  TaghtiDesc TEXT,
  username TEXT
);
CREATE TABLE lwlawnotelog (
  id INTEGER PRIMARY KEY,
  copyFlag INTEGER,
  f_aipuserid INTEGER,
  f_aipuserid_del INTEGER,
  f_lwlawid INTEGER,
  f_lwlawid_eff INTEGER,
  f_lwlawstatusid INTEGER,
  f_lwlawtanghihid INTEGER,
  f_lwplanid INTEGER,
  f_lwsecid INTEGER,
  f_lwsecid_eff INTEGER,
  isGroupNote BIT,
  isTaghti INTEGER,
  notetext TEXT,
  notetype INTEGER,
  regtime TEXT,
  regtime_del TEXT,
  TaghtiDesc TEXT,
  username TEXT
);
CREATE TABLE lwlawPlan (
  id INTEGER PRIMARY KEY,
  desc1 TEXT,
  f_aipuserid INTEGER,
  f_lwlawplanid INTEGER,
  f_lwlawsecid INTEGER,
  f_lwplanid INTEGER,
  f_lwplanletterid INTEGER,
  isTaghti INTEGER,
  planlevel INTEGER,
  planstate INTEGER,
  recstate INTEGER,
  regdate TEXT,
  regdatedel TEXT,
  regtime TEXT,
  regtimedel TEXT,
  sectext TEXT,
  username TEXT,
  username_deleter TEXT
);
CREATE TABLE lwlawplan_planletter (
  id INTEGER PRIMARY KEY,
  desc1 TEXT,
  f_aipuserid INTEGER,
  f_lwlawplanid INTEGER,
  f_lwplanletterid INTEGER,
  regdate TEXT,
  regtime TEXT
);
CREATE TABLE lwlawproperty (
  id INTEGER PRIMARY KEY,
  APPROVEDATE TEXT,
  caption TEXT,
  desc1 TEXT,
  doticno TEXT,
  f_aipuserid INTEGER,
  F_CMORGANIZATIONID_approver INTEGER,
  f_lwlawid INTEGER,
  F_lwlawpropertyID INTEGER,
  f_lwlawstatusid INTEGER,
  majlesno TEXT,
  regdate TEXT,
  regtime TEXT,
  sno TEXT
);
CREATE TABLE lwlawpropertyLog (
  id INTEGER PRIMARY KEY,
  APPROVEDATE TEXT,
  caption TEXT,
  desc1 TEXT,
  doticno TEXT,
  f_aipuserid INTEGER,
  F_CMORGANIZATIONID_approver INTEGER,
  f_lwlawid INTEGER,
  F_lwlawpropertyID INTEGER,
  f_lwlawstatusid INTEGER,
  majlesno TEXT,
  regdate TEXT,
  regtime TEXT,
  sno TEXT
);
CREATE TABLE lwlawreapetedinfo (
  id INTEGER PRIMARY KEY,
  f_lwlawid INTEGER,
  rpids TEXT
);
CREATE TABLE lwlawsectionstatus (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE lwlawstatus (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE lwlawstructure (
  id INTEGER PRIMARY KEY,
  F_BASETABLEID_SECTIONTYPE INTEGER,
  f_lwlawid INTEGER
);
CREATE TABLE lwlawSyncLog (
  id INTEGER,
  a TEXT,
  ad TEXT,
  ap TEXT,
  apcaption TEXT,
  APPROVEDATE TEXT,
  APPROVEDATELast TEXT,
  approverdesc TEXT,
  c TEXT,
  caption TEXT,
  CONGRESSNO TEXT,
  CONTENTTEXT TEXT,
  d TEXT,
  desc1 TEXT,
  expireDate TEXT,
  f_aipuserid_syncer INTEGER,
  F_CMBASETABLEID_LASTSTATUS INTEGER,
  F_CMORGANIZATIONIDApprover INTEGER,
  F_LWBASETABLEID_CLASSIFICATION INTEGER,
  F_LWBASETABLEID_LAWTYPE INTEGER,
  F_LWBASETABLEID_REGULATIONTYPE INTEGER,
  f_lwlawstatusid INTEGER,
  f_lwlawtanghihid INTEGER,
  f_lwlawtypeid INTEGER,
  hasParentPath INTEGER,
  ISCONGRESS INTEGER,
  ISCORRECTIONLETTER INTEGER,
  islaw INTEGER,
  isLawOther INTEGER,
  isLawTasmim INTEGER,
  isLayehe INTEGER,
  ISOPINION INTEGER,
  ISREGULATION INTEGER,
  l TEXT,
  LASTEXPIREDATE TEXT,
  lawno TEXT,
  ln TEXT,
  lwstatus TEXT,
  majlesno TEXT,
  n TEXT,
  OPINIONNO TEXT,
  originid INTEGER,
  perc1 TEXT,
  regDate_sync TEXT,
  regTime_sync TEXT,
  rn TEXT,
  rt TEXT,
  ruleno TEXT,
  s TEXT,
  sno TEXT,
  sourceid INTEGER,
  statuscap TEXT,
  usy TEXT
);
CREATE TABLE lwlawtanghih (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE lwlawtext (
  id INTEGER PRIMARY KEY,
  f_lwlawid INTEGER,
  f_lwphaseid INTEGER,
  txt TEXT
);
CREATE TABLE lwlawtextErr (
  id INTEGER PRIMARY KEY,
  f_lwlawid INTEGER,
  f_lwphaseid INTEGER,
  desc1 TEXT
);
CREATE TABLE lwlawtype (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE lwphase (
  id INTEGER PRIMARY KEY,
  APPROVEDATE TEXT,
  APPROVEDOCDATE TEXT,
  APPROVEDOCNO TEXT,
  COMMANDDATE TEXT,
  COMMANDNO TEXT,
  COMMANDTEXT TEXT,
  DISTRIBUTETEXT TEXT,
  F_CMORGANIZATIONID INTEGER,
  f_lwlawid INTEGER,
  HASNOTE INTEGER,
  LAWTEXT TEXT,
  majlesfolderno TEXT,
  NEWSPAPERDATE TEXT,
  NEWSPAPERNO TEXT,
  [NO] INTEGER,
  printdate TEXT,
  printno TEXT
);
CREATE TABLE lwPlan (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  desc1 TEXT,
  f_parentid INTEGER,
  hierarchy TEXT,
  keynahadIds TEXT,
  lawsecId INTEGER,
  ordno INTEGER,
  planlevel INTEGER,
  plantype INTEGER,
  topicnahadIds TEXT
);
CREATE TABLE lwplanletter (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  date1 TEXT,
  desc1 TEXT,
  f_aipuserid_rec INTEGER,
  f_aipuserid_reg INTEGER,
  f_aipuserid_sender INTEGER,
  f_lwCodificationStepid INTEGER,
  f_lwplanid INTEGER,
  f_lwplanletterid INTEGER,
  lettertext TEXT,
  no1 TEXT,
  querytext TEXT,
  regdate TEXT,
  regtime TEXT,
  viewdate TEXT,
  viewtime TEXT
);
CREATE TABLE lwplanletterrefer (
  id INTEGER PRIMARY KEY,
  actioncaption TEXT,
  acttime TEXT,
  estimatedate1 TEXT,
  estimatedate2 TEXT,
  estimatedate3 TEXT,
  estimatetime1 TEXT,
  estimatetime2 TEXT,
  estimatetime3 TEXT,
  f_aipuserid_rec INTEGER,
  f_aipuserid_reg INTEGER,
  f_aipuserid_sender INTEGER,
  f_lwplanletterid INTEGER,
  parentid INTEGER,
  referdesc TEXT,
  regdate TEXT,
  regtime TEXT,
  responsedesc TEXT,
  viewdatelast TEXT,
  viewtimelast TEXT
);
CREATE TABLE lwplanletterreferLog (
  id INTEGER PRIMARY KEY,
  f_aipuserid INTEGER,
  f_lwplanletterid INTEGER,
  logcap TEXT,
  logdesc TEXT,
  regdate TEXT,
  regtime TEXT,
  username TEXT
);
CREATE TABLE lwsection (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  F_CMBaseTableID_SectionStatus INTEGER,
  f_lwlawid INTEGER,
  f_lwlawstatusid INTEGER,
  F_LWLAWSTRUCTUREID INTEGER,
  f_lwlawtanghihid INTEGER,
  F_LWPHASEID INTEGER,
  f_parentid INTEGER,
  FIRSTSATENO INTEGER,
  FULLPATH TEXT,
  h TEXT,
  hierarchy TEXT,
  hr TEXT,
  l TEXT,
  p TEXT,
  regdate TEXT,
  regtime TEXT,
  SECTIONLEVEL INTEGER,
  SECTIONTEXT TEXT,
  SECTIONTYPENO INTEGER,
  SECTIONTYPENOTEXT TEXT,
  StateNo INTEGER,
  TEXTORDER INTEGER
);
CREATE TABLE lwsectionchange (
  id INTEGER PRIMARY KEY,
  DESCRIPTION TEXT,
  F_CMBaseTableID_SectionStatus INTEGER,
  F_LWLAWID_EFFECTED INTEGER,
  F_LWLAWID_EFFECTIVE INTEGER,
  F_LWSECTIONID_EFFECTED INTEGER,
  F_LWSECTIONID_EFFECTIVE INTEGER,
  StateNo INTEGER
);
CREATE TABLE lwsectionedited (
  id INTEGER PRIMARY KEY,
  desc1 TEXT,
  f_aipuserid INTEGER,
  f_lwlawid INTEGER,
  f_lwsectionid INTEGER,
  islasttext INTEGER,
  regdate TEXT,
  regtime TEXT,
  SECTIONTEXT TEXT,
  sectiontextold TEXT
);
CREATE TABLE lwsectionf (
  id INTEGER,
  caption TEXT,
  F_CMBaseTableID_SectionStatus INTEGER,
  f_lwlawid INTEGER,
  f_lwlawstatusid INTEGER,
  F_LWLAWSTRUCTUREID INTEGER,
  f_lwlawtanghihid INTEGER,
  F_LWPHASEID INTEGER,
  f_parentid INTEGER,
  FIRSTSATENO INTEGER,
  FULLPATH TEXT,
  h TEXT,
  hierarchy TEXT,
  hr TEXT,
  l TEXT,
  p TEXT,
  regdate TEXT,
  regtime TEXT,
  SECTIONLEVEL INTEGER,
  SECTIONTEXT TEXT,
  SECTIONTYPENO INTEGER,
  SECTIONTYPENOTEXT TEXT,
  StateNo INTEGER,
  TEXTORDER INTEGER
);
CREATE TABLE lwsectionlog (
  id INTEGER PRIMARY KEY,
  F_CMBaseTableID_SectionStatus INTEGER,
  f_lwlawid INTEGER,
  F_LWPHASEID INTEGER,
  f_lwsectionid INTEGER,
  SECTIONTEXT TEXT,
  StateNo INTEGER
);
CREATE TABLE lwsectiontopic (
  id INTEGER PRIMARY KEY,
  f_lwlawid INTEGER,
  F_SectionID INTEGER,
  F_TOPICID INTEGER
);
CREATE TABLE lwsectiontopicExtTopic (
  id INTEGER PRIMARY KEY,
  f_lwlawid INTEGER,
  F_LWPHASEID INTEGER,
  F_SectionID INTEGER,
  F_SECTIONID_Parent INTEGER,
  F_TOPICID INTEGER
);
CREATE TABLE lwtopic (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  CODE TEXT,
  f_parentid INTEGER,
  hierarchy TEXT
);
CREATE TABLE MMKeyword (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  f_lwkeywordid INTEGER,
  f_lwplanid INTEGER,
  OrderNo INTEGER
);
CREATE TABLE MMKeywordProccessd (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  keytype INTEGER,
  wordid INTEGER,
  cnt INTEGER,
  f_lwplanid INTEGER
);
CREATE TABLE MMKeywordProccessdApproved (
  id INTEGER PRIMARY KEY,
  wordid INTEGER,
  keycap TEXT,
  f_lwlawid INTEGER,
  secid INTEGER
);
CREATE TABLE MMLog (
  id INTEGER PRIMARY KEY,
  actdesc TEXT,
  datetime1 TEXT,
  f_aipuserid INTEGER
);
CREATE TABLE MMTableStamp (
  id INTEGER PRIMARY KEY,
  LastStampSent TEXT,
  TableName TEXT
);
CREATE TABLE mmtopic (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  fehrestlevel INTEGER,
  hierarchy TEXT,
  ordno INTEGER
);
CREATE TABLE MMVersionInfo (
  id INTEGER PRIMARY KEY,
  verno TEXT,
  versiontype INTEGER
);
CREATE TABLE NORVEVIADastourThesaurus (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  isword INTEGER,
  sourceid INTEGER
);
CREATE TABLE NORVEVIADastourThesaurusContent (
  id INTEGER PRIMARY KEY,
  approvedcap TEXT,
  approvedsec TEXT,
  approvedsecid INTEGER,
  lid INTEGER,
  rel_thesaurus_cap TEXT,
  rel_thesaurus_id INTEGER,
  roozmajmooeheader TEXT,
  seccap TEXT,
  sectextabstract TEXT
);
CREATE TABLE NORVEVIAGroup (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  desc1 TEXT,
  expireDate TEXT,
  expiredateno INTEGER,
  F_NORVEVIAGroupTypeID INTEGER,
  F_NORVEVIAUserID_admin INTEGER,
  F_NORVEVIAUserID_adminAlter INTEGER,
  hierarchyUserCreator TEXT,
  isActive BIT,
  lastupdatetim TEXT,
  regdatetime TEXT,
  f_aipgrouptypeid INTEGER GENERATED ALWAYS AS (f_norveviagrouptypeid) VIRTUAL
);
CREATE TABLE NORVEVIAGroup_lwplan (
  id INTEGER PRIMARY KEY,
  f_lwplanid INTEGER,
  F_NORVEVIAGroupID INTEGER
);
CREATE TABLE NORVEVIAGroup_Permission (
  id INTEGER PRIMARY KEY,
  expireDate TEXT,
  F_NORVEVIAGroupID INTEGER,
  F_NORVEVIAPermissionID INTEGER,
  isActive INTEGER
);
CREATE TABLE NORVEVIAGroup_Report (
  id INTEGER PRIMARY KEY,
  expireDate TEXT,
  F_NORVEVIAGroupID INTEGER,
  F_NORVEVIAReportID INTEGER,
  isActive INTEGER,
  f_aipreportid INTEGER GENERATED ALWAYS AS (f_norveviareportid) VIRTUAL,
  f_aipgroupid INTEGER GENERATED ALWAYS AS (f_norveviagroupid) VIRTUAL
);
CREATE TABLE NORVEVIAGroupType (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE NORVEVIAMajleDuration (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  desc1 TEXT,
  enddate TEXT,
  startdate TEXT
);
CREATE TABLE NORVEVIAMajlesCommission (
  id INTEGER PRIMARY KEY,
  activedatefrom TEXT,
  activedateuntil TEXT,
  caption TEXT,
  creationdate TEXT,
  desc1 TEXT
);
CREATE TABLE NORVEVIAMajlesEstelam (
  id INTEGER PRIMARY KEY,
  aipuserid_create TEXT,
  baridno TEXT,
  desc1 TEXT,
  f_aipuserid_salahiatkarshenas INTEGER,
  lastchangetime TEXT,
  letterdate TEXT,
  letterno TEXT,
  nemayandeh TEXT,
  orgname TEXT,
  subjectdesc TEXT
);
CREATE TABLE NORVEVIAMajlesMember (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  desc1 TEXT,
  F_NORVEVIAMajleDurationID INTEGER,
  F_NORVEVIAMajlesRegionID INTEGER
);
CREATE TABLE NORVEVIAMajlesPosition (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  desc1 TEXT
);
CREATE TABLE NORVEVIAMajlesRegion (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  desc1 TEXT,
  province TEXT
);
CREATE TABLE NORVEVIAPermission (
  id INTEGER PRIMARY KEY,
  F_NORVEVIAPermissionTypeID INTEGER,
  permission TEXT,
  permissionFA TEXT
);
CREATE TABLE NORVEVIAPermissionType (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE NORVEVIAReport (
  id INTEGER PRIMARY KEY,
  desc1 TEXT,
  hierarchyUserCreator TEXT,
  ispublic INTEGER,
  rptname TEXT,
  rptquery TEXT
);
CREATE TABLE NORVEVIASearch (
  id INTEGER PRIMARY KEY,
  cnt INTEGER,
  f_aipuserid_created INTEGER,
  f_aipuserid_last INTEGER,
  fdate TEXT,
  ftime TEXT,
  ldate TEXT,
  ltime TEXT,
  searchtext TEXT
);
CREATE TABLE NORVEVIASearchDetail (
  id INTEGER PRIMARY KEY,
  cnt INTEGER,
  f_aipuserid INTEGER,
  f_NORVEVIASearchid INTEGER,
  fdate TEXT,
  ftime TEXT,
  ldate TEXT,
  ltime TEXT,
  wc TEXT
);
CREATE TABLE NORVEVIAUser (
  id INTEGER PRIMARY KEY,
  addressinfo TEXT,
  desc1 TEXT,
  expireDate TEXT,
  expiredateno INTEGER,
  faxno TEXT,
  fname TEXT,
  hierarchyUserCreator TEXT,
  isActive BIT,
  lastupdatetim TEXT,
  lname TEXT,
  mobileno TEXT,
  regdatetime TEXT,
  telno TEXT,
  usrname TEXT,
  usrpass TEXT
);
-- aipuser is the same rows as NORVEVIAUser (the program adds users to NORVEVIAUser and reads/updates them as aipuser)
CREATE VIEW aipuser AS SELECT id, expireDate, expiredateno, usrname FROM NORVEVIAUser;
CREATE TRIGGER aipuser_update INSTEAD OF UPDATE ON aipuser
BEGIN
  UPDATE NORVEVIAUser SET expireDate = new.expireDate, expiredateno = new.expiredateno, usrname = new.usrname WHERE id = old.id;
END;
CREATE TABLE NORVEVIAUser1norvevia1 (
  id INTEGER PRIMARY KEY,
  expireDate TEXT,
  fname TEXT,
  hierarchyUserCreator TEXT,
  isActive INTEGER,
  lname TEXT,
  usrname TEXT
);
CREATE TABLE NORVEVIAUser_Group (
  id INTEGER PRIMARY KEY,
  F_NORVEVIAGroupID INTEGER,
  F_NORVEVIAUserID INTEGER,
  f_aipuserid INTEGER GENERATED ALWAYS AS (f_norveviauserid) VIRTUAL,
  f_aipgroupid INTEGER GENERATED ALWAYS AS (f_norveviagroupid) VIRTUAL
);
CREATE TABLE NORVEVIAUser_lwplan (
  id INTEGER PRIMARY KEY,
  expireDate TEXT,
  f_lwplanid INTEGER,
  F_NORVEVIAUserID INTEGER,
  isActive INTEGER
);
CREATE TABLE NORVEVIAUser_Permission (
  id INTEGER PRIMARY KEY,
  expireDate TEXT,
  F_NORVEVIAPermissionID INTEGER,
  F_NORVEVIAUserID INTEGER,
  isActive INTEGER
);
CREATE TABLE NORVEVIAUser_Report (
  id INTEGER PRIMARY KEY,
  expireDate TEXT,
  F_NORVEVIAReportID INTEGER,
  F_NORVEVIAUserID INTEGER,
  isActive INTEGER,
  f_aipreportid INTEGER GENERATED ALWAYS AS (f_norveviareportid) VIRTUAL,
  f_aipuserid INTEGER GENERATED ALWAYS AS (f_norveviauserid) VIRTUAL
);
CREATE TABLE NORVEVIAUserActivity (
  id INTEGER PRIMARY KEY,
  actdate TEXT,
  actdesc TEXT,
  changedate TEXT,
  changetime TEXT,
  comment1 TEXT,
  etime TEXT,
  f_aipuserid INTEGER,
  hrdesc TEXT,
  leaderdesc TEXT,
  regdate TEXT,
  regtime TEXT,
  stime TEXT,
  teamleaderdesc TEXT
);
CREATE TABLE NORVEVIAUserDashboard (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  F_NORVEVIAUserID INTEGER,
  hierarchyUserCreator TEXT,
  isActive INTEGER,
  ordno INTEGER
);
CREATE TABLE NORVEVIAUserDashReport (
  id INTEGER PRIMARY KEY,
  caption TEXT,
  F_NORVEVIAReportID INTEGER,
  F_NORVEVIAUserDashboardID INTEGER,
  isActive INTEGER,
  ordno INTEGER
);
CREATE TABLE OPOPINION (
  id INTEGER PRIMARY KEY,
  body TEXT,
  caption TEXT,
  f_lwlawid INTEGER,
  F_OPOPINIONGIVERID INTEGER,
  f_PRDOCid INTEGER,
  islaw INTEGER,
  lawid INTEGER,
  OPINIONDATE TEXT,
  originid INTEGER,
  rulegroup TEXT,
  rulegrouptitle TEXT,
  SUBJECT TEXT,
  topiccap TEXT,
  topicid INTEGER
);
CREATE TABLE OPOPINIONGIVER (
  id INTEGER PRIMARY KEY,
  caption TEXT
);
CREATE TABLE OPOPINIONTOPIC (
  id INTEGER PRIMARY KEY,
  F_LWTOPICID INTEGER,
  F_OPOPINIONID INTEGER
);
CREATE TABLE orgapproved (
  id INTEGER PRIMARY KEY,
  appdate TEXT,
  body TEXT,
  caption TEXT,
  desc1 TEXT,
  edition_date TEXT,
  expireDate TEXT,
  f_btapprovedtypeid INTEGER,
  f_btappstatusid INTEGER,
  f_btclassificationtitleid INTEGER,
  f_mmuser_id INTEGER,
  f_orgchartid_approver INTEGER,
  f_orgchartid_notification INTEGER,
  f_orgchartid_proposer INTEGER,
  f_urgency_id INTEGER,
  has_legal_confirmation INTEGER,
  is_editable INTEGER,
  is_old INTEGER,
  notification_number TEXT,
  notificationdate TEXT,
  regdate TEXT,
  rejected_by_legal TEXT,
  rundate TEXT,
  sno TEXT,
  status TEXT
);
CREATE TABLE orgapprovedchart (
  id INTEGER PRIMARY KEY,
  f_btorgchartid INTEGER,
  f_btorgroletypeid INTEGER,
  f_orgapprovedid INTEGER
);
CREATE TABLE orgapprovedplan (
  id INTEGER PRIMARY KEY,
  f_btplanid INTEGER,
  f_orgapprovedid INTEGER
);
CREATE TABLE orgapprovedsubplan (
  id INTEGER PRIMARY KEY,
  f_btplanid INTEGER,
  f_orgapprovedid INTEGER
);
CREATE TABLE PRDOC (
  id INTEGER PRIMARY KEY,
  DOCTEXT TEXT
);
CREATE TABLE RailWay_GhanoonRel (
  id INTEGER PRIMARY KEY,
  approveddate TEXT,
  caption TEXT,
  iscompleted INTEGER,
  sno TEXT,
  laststatus TEXT,
  sectionrel TEXT,
  desc1 TEXT,
  desc2 TEXT,
  fullpath TEXT,
  secId TEXT
);
CREATE TABLE railwayapprovedinternal (
  id INTEGER PRIMARY KEY,
  approveddate TEXT,
  approvedtext TEXT,
  approverdesc TEXT,
  caption TEXT,
  desc1 TEXT,
  eblaghdate TEXT,
  eblaghno TEXT,
  effectiondesc TEXT,
  effectivedesc TEXT,
  executerdesc TEXT,
  executiondate TEXT,
  expireDate TEXT,
  f_RailWayMogharInternalid INTEGER,
  plandesc1 TEXT,
  plandesc2 TEXT,
  statusdesc TEXT,
  f_urgencyid INTEGER,
  f_orgapprovedtypeid INTEGER,
  f_cmorganizationchartid INTEGER,
  f_lwplanid INTEGER,
  f_lwplanidSec INTEGER
);
CREATE TABLE RailWayMoghar2 (
  id INTEGER PRIMARY KEY,
  radif INTEGER,
  sno1 TEXT,
  titlerail TEXT,
  appdaterail TEXT,
  bodyrail TEXT,
  statuscaprail TEXT,
  sno TEXT
);
CREATE TABLE RailWayMogharInternal (
  id INTEGER PRIMARY KEY,
  desc1 TEXT
);
CREATE TABLE Terminologi (
  id INTEGER PRIMARY KEY,
  word TEXT,
  detail TEXT
);
CREATE TABLE WordBlackList (
  id INTEGER PRIMARY KEY,
  WordCaption TEXT
);
CREATE TABLE lwlawplanapproving (
  id INTEGER PRIMARY KEY,
  approvingtype TEXT,
  desc1 TEXT,
  f_aipuserid INTEGER,
  f_lwlawsecid INTEGER,
  f_lwplanid INTEGER,
  regdate TEXT,
  regtime TEXT,
  sectext TEXT,
  username TEXT
);
