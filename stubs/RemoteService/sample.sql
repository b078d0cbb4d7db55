-- Stand-in sample rows for the remote service (loaded after RenteFen/db/schema.sql into a fresh database).
-- Users: norvevia / 123 (group 1, all permissions below; the admin menu is for this name), user1 / 123 (group 2, change password only).
INSERT INTO NORVEVIAUser (id,usrname,usrpass,fname,lname,isactive,expiredate,expiredateno,regdatetime,hierarchyusercreator) VALUES
 (1,'norvevia','123','مدير','سامانه',1,'1499/12/29',14991229,'1405/01/01',',1,'),
 (2,'user1','123','علي','کارشناس',1,'1499/12/29',14991229,'1405/01/01',',1,'),
 (3,'olduser','123','کاربر','منقضي',1,'1400/01/01',14000101,'1399/01/01',',1,');
INSERT INTO NORVEVIAGroupType (id,caption) VALUES (1,'مديران'),(2,'کارشناسان');
INSERT INTO NORVEVIAGroup (id,caption,isactive,f_norveviagrouptypeid,f_norveviauserid_admin,expiredateno,hierarchyusercreator) VALUES
 (1,'مديران سامانه',1,1,1,14991229,',1,'),(2,'کارشناسان تنقيح',1,2,1,14991229,',1,');
INSERT INTO NORVEVIAUser_Group (f_norveviagroupid,f_norveviauserid) VALUES (1,1),(2,2);
INSERT INTO NORVEVIAPermissionType (id,caption) VALUES (1,'منوي اصلي'),(2,'فرم ها');
INSERT INTO NORVEVIAPermission (id,permission,permissionfa,f_norveviapermissiontypeid) VALUES
 (1,'frmMain.mnuMNG_ChangePassword','تغيير کلمه عبور',1),
 (2,'frmMain.mnuMNG_UserENT','کاربر جديد',1),
 (3,'frmMain.mnuMNG_UserList','فهرست کاربران',1),
 (4,'frmMain.mnuMNG_GroupENT','گروه جديد',1),
 (5,'frmMain.mnuMNG_GroupList','فهرست گروه ها',1),
 (6,'frmApprovalTanghih.hasChangeStatus','تغيير وضعيت قانون',2),
 (7,'Access2FullPrimaryPlanList4Codification','دسترسي به همه کدها',2),
 (8,'frmRailWayImport.btnInternalApproved','کانورت مصوبات داخلي حمل و نقل ريلي',2),
 (9,'frmNORVEVIALawPlanApproving.expert','تاييد کارشناس',2),
 (10,'frmNORVEVIALawPlanApproving.supervisor','تاييد ناظر',2);
INSERT INTO NORVEVIAGroup_Permission (f_norveviagroupid,f_norveviapermissionid,isactive) VALUES (1,1,1),(1,2,1),(1,3,1),(1,4,1),(1,5,1),(1,6,1),(1,7,1),(1,8,1),(1,9,1),(1,10,1),(2,1,1);
INSERT INTO NORVEVIAUser_lwplan (f_lwplanid,f_norveviauserid,isactive) VALUES (1,2,1);
INSERT INTO NORVEVIAGroup_lwplan (f_lwplanid,f_norveviagroupid) VALUES (1,1),(2,1);
INSERT INTO lwCodificationStep (id,caption) VALUES (1,'بررسي اوليه'),(2,'تنقيح');
-- plans (hierarchy ',parent,child,'); 758 the railway root plan, 21163 the thesaurus screen's plan
INSERT INTO lwplan (id,caption,planlevel,plantype,f_parentid,desc1,hierarchy,lawsecid,ordno) VALUES
 (1,'1-کليات',1,1,0,'',',1,','',1),
 (2,'2-حمايت هاي قانوني و حقوق شهروندي',1,1,0,'',',2,','',2),
 (11,'1-1-تعاريف',2,1,1,'',',1,11,','',1),
 (12,'1-2-اصول',2,1,1,'',',1,12,','',2),
 (21,'2-1-حقوق بيماران',2,1,2,'',',2,21,','',1),
 (758,'حمل و نقل ريلي',1,1,0,'',',758,','',3),
 (21163,'اصطلاحنامه',1,1,0,'',',21163,','',4);
-- laws with their phase, approver and sections
INSERT INTO cmorganization (id,caption,islawapprover) VALUES (1,'مجلس شوراي اسلامي',1),(2,'هيأت وزيران',1);
INSERT INTO lwlawstatus (id,caption) VALUES (1,'معتبر'),(2,'منسوخ');
INSERT INTO lwlawtanghih (id,caption) VALUES (1,'نسخ صريح'),(2,'اصلاح');
INSERT INTO lwlawtype (id,caption) VALUES (1,'قانون'),(2,'آيين نامه');
INSERT INTO lwlaw (id,caption,lawno,sno,ruleno,approvedate,approvedatelast,approverdesc,islaw,isregulation,f_cmorganizationidapprover,f_lwlawstatusid,f_lwlawtypeid,f_cmbasetableid_laststatus) VALUES
 (1,'قانون نمونه حمايت از حقوق شهروندي','101','1001','1','1390/05/10','1390/05/10','مجلس شوراي اسلامي',1,0,1,1,1,1),
 (2,'آيين نامه اجرايي قانون نمونه','102','1002','2','1391/02/20','1391/02/20','هيأت وزيران',0,1,2,1,2,1);
INSERT INTO lwphase (id,f_lwlawid,[no],approvedate,f_cmorganizationid) VALUES (1,1,1,'1390/05/10',1),(2,2,1,'1391/02/20',2);
INSERT INTO lwapprover (id,f_lwphaseid,f_cmorganizationid,approvedate) VALUES (1,1,1,'1390/05/10'),(2,2,2,'1391/02/20');
INSERT INTO lwsection (id,f_lwlawid,f_parentid,textorder,stateno,sectionlevel,fullpath,sectiontext,f_cmbasetableid_sectionstatus,hr) VALUES
 (1,1,0,1,1,1,'ماده 1','ماده 1- در اين قانون اصطلاحات زير به کار مي روند.',1,'.1.'),
 (2,1,0,2,1,1,'ماده 2','ماده 2- حقوق شهروندي همه اشخاص محترم است.',1,'.2.'),
 (3,2,0,1,1,1,'ماده 1','ماده 1- اين آيين نامه در اجراي قانون نمونه است.',1,'.3.');
INSERT INTO lwsectionf (id,f_lwlawid,textorder,stateno,sectionlevel,fullpath,sectiontext,f_cmbasetableid_sectionstatus,hierarchy)
 SELECT id,f_lwlawid,textorder,stateno,sectionlevel,fullpath,sectiontext,f_cmbasetableid_sectionstatus,hr FROM lwsection;
INSERT INTO lwlawplan (f_lwplanid,f_lwlawsecid,username,planstate,recstate,sectext,regdate,regtime) VALUES
 (11,1,'norvevia',1,0,'','1405/01/01','10:00:00'),(21,2,'user1',1,0,'','1405/01/01','10:00:00');
