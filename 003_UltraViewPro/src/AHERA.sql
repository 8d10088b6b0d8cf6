-- AHERA.mdc: template of the main database AHERA.mdb (copied at first start by frmLogin).
-- Built with sqlite3 at build time (UltraViewPro.vbproj, target BuildDbTemplates); read through AccessDB.
-- Dates are text 'yyyy-MM-dd HH:mm:ss'; Yes/No values are -1/0 as Jet stores them; text that jobs
-- compare or sort is COLLATE NOCASE (Jet compared text case-insensitively).

CREATE TABLE systeminfo (syslan TEXT NOT NULL, sysname TEXT NOT NULL, sysdno INTEGER NOT NULL, systxt TEXT NOT NULL, nvrver TEXT NOT NULL);
INSERT INTO systeminfo VALUES ('0', 'English', 30, '80', '0');

-- The built-in admin account; its password in the template is 'admin'.
CREATE TABLE kc_user (user_id TEXT NOT NULL PRIMARY KEY COLLATE NOCASE, pswd TEXT NOT NULL, User_Nm TEXT NOT NULL, ln_udefine INTEGER NOT NULL DEFAULT 1);
INSERT INTO kc_user VALUES ('admin', 'admin', 'Administrator', 1);

CREATE TABLE carduser (Userno INTEGER PRIMARY KEY AUTOINCREMENT, Userid TEXT NOT NULL COLLATE NOCASE, UserName TEXT NOT NULL,
  Password TEXT NOT NULL, departmentid INTEGER NOT NULL DEFAULT 0, ln_udefine INTEGER NOT NULL DEFAULT 1, Email TEXT NOT NULL DEFAULT '');

CREATE TABLE usercamera (userno INTEGER NOT NULL, cameraid INTEGER NOT NULL, PRIMARY KEY (userno, cameraid));

CREATE TABLE CMD_ALST (cl_sqno INTEGER NOT NULL, cl_tbname TEXT, cl_priority INTEGER, cl_us_ip TEXT, cl_no INTEGER,
  cl_crt_date TEXT, cl_crt_su INTEGER, cl_upd_date TEXT, cl_upd_su INTEGER);

CREATE TABLE CMD_REC (cr_cl_sqno INTEGER NOT NULL, cr_cameraid INTEGER, cr_nvrcam INTEGER, cr_rec_type INTEGER, cr_rec_path TEXT,
  cr_ip TEXT, cr_wport TEXT, cr_tport TEXT, cr_acc TEXT, cr_pwd TEXT, cr_crt_date TEXT, cr_crt_su INTEGER, cr_upd_date TEXT,
  cr_upd_su INTEGER, cr_txt1 TEXT, cr_txt2 TEXT, cr_sensitivity1 INTEGER, cr_sensitivity2 INTEGER, cr_sensitivity3 INTEGER);

CREATE TABLE sys_misc (sm_rec_path TEXT, sm_rec_value INTEGER NOT NULL DEFAULT 60);
INSERT INTO sys_misc VALUES (NULL, 60);

CREATE TABLE EVENT_WEEKLY (ew_sqno INTEGER PRIMARY KEY AUTOINCREMENT, ew_title TEXT);

CREATE TABLE DEVICEBRAND (db_sqno INTEGER PRIMARY KEY, db_title TEXT NOT NULL COLLATE NOCASE, db_status TEXT NOT NULL);
INSERT INTO DEVICEBRAND VALUES (1, 'IP Camera', '2');

CREATE TABLE deviceinfo (deviceid INTEGER PRIMARY KEY AUTOINCREMENT, dv_db_sqno INTEGER, dv_dm_sqno INTEGER, cameranum INTEGER,
  Devicename TEXT NOT NULL, Deviceip TEXT NOT NULL, Webport TEXT NOT NULL, Account TEXT NOT NULL, Passwd TEXT NOT NULL,
  nvrtype TEXT, nvrcam INTEGER, cstatus INTEGER, inputdate TEXT, inputuser TEXT,
  dno INTEGER NOT NULL DEFAULT 0, remark TEXT NOT NULL DEFAULT '', dtxt TEXT NOT NULL DEFAULT '');

CREATE TABLE camerainfo (cameraid INTEGER PRIMARY KEY AUTOINCREMENT, deviceid INTEGER NOT NULL, camerano INTEGER,
  cameraname TEXT NOT NULL, nvrcam INTEGER NOT NULL, rec_status INTEGER, cam_format INTEGER NOT NULL DEFAULT 0,
  inputdate TEXT, inputuser TEXT, rec_type INTEGER NOT NULL DEFAULT 0,
  sensitivity1 INTEGER, sensitivity2 INTEGER, sensitivity3 INTEGER, remark TEXT NOT NULL DEFAULT '');

-- There is no separate group table: a group is its rows here, each carrying the group name.
CREATE TABLE groupcamera (groupid INTEGER NOT NULL, Groupname TEXT NOT NULL DEFAULT '', cameraid INTEGER NOT NULL);

CREATE TABLE definecamera (cameraid INTEGER);

CREATE TABLE EMAP (mp_sqno INTEGER PRIMARY KEY AUTOINCREMENT, mp_title TEXT NOT NULL, mp_file TEXT NOT NULL);

CREATE TABLE EMAPSET (ms_sqno INTEGER PRIMARY KEY AUTOINCREMENT, ms_mp_sqno INTEGER NOT NULL, ms_camid INTEGER NOT NULL,
  ms_direct INTEGER NOT NULL, ms_posindex INTEGER NOT NULL);

CREATE TABLE DEV_AB_REL (dar_dev_sqno INTEGER NOT NULL, dar_ch_id INTEGER NOT NULL, dar_ab_sqno INTEGER NOT NULL);

CREATE TABLE DEV_EW_REL (der_cam_sqno INTEGER, der_ch_id INTEGER, der_ew_sqno INTEGER);

CREATE TABLE ADDRESS_BOOK (ab_sqno INTEGER PRIMARY KEY AUTOINCREMENT, ab_name TEXT NOT NULL COLLATE NOCASE,
  ab_email TEXT NOT NULL, ab_mobile TEXT);

CREATE TABLE userlog (user_id TEXT COLLATE NOCASE, program_id TEXT COLLATE NOCASE, logtime TEXT, IP_addr TEXT);

CREATE TABLE program (program_id TEXT NOT NULL COLLATE NOCASE, program_group INTEGER, program_order INTEGER);
INSERT INTO program VALUES ('Login', 1, 1), ('Logout', 1, 2), ('Close', 1, 3), ('Device Setting', 2, 1),
  ('Address Book', 2, 2), ('Playback', 3, 1), ('Report Setting', 4, 1), ('Backup', 4, 2);

CREATE TABLE REC_FILES (rf_nvrcam INTEGER, rf_res_date TEXT, rf_file_path TEXT NOT NULL);

-- cameraid holds the channel (nvrcam), as frmPlayback writes it.
CREATE TABLE Playback_Log (deviceid INTEGER, cameraid INTEGER, startdate TEXT, enddate TEXT, INP_Date TEXT, INP_User TEXT COLLATE NOCASE);

-- Access's vDeviceCamera joined camerainfo with the query vdeviceinfo (deviceinfo and brand); columns
-- on both sides came out qualified, and callers read them by those names.
CREATE VIEW vDeviceCamera AS SELECT
  c.cameraid AS cameraid, c.deviceid AS [camerainfo.deviceid], c.camerano, c.cameraname, c.nvrcam AS [camerainfo.nvrcam],
  c.rec_status, c.cam_format, c.inputdate AS [camerainfo.inputdate], c.inputuser AS [camerainfo.inputuser], c.rec_type,
  c.sensitivity1, c.sensitivity2, c.sensitivity3, c.remark AS [camerainfo.remark],
  d.deviceid AS [vdeviceinfo.deviceid], d.dv_db_sqno, d.dv_dm_sqno, d.cameranum, d.Devicename AS DeviceName, d.Deviceip,
  d.Webport, d.Account, d.Passwd, d.nvrtype, d.nvrcam AS [vdeviceinfo.nvrcam], d.cstatus,
  d.inputdate AS [vdeviceinfo.inputdate], d.inputuser AS [vdeviceinfo.inputuser], d.dno, d.remark AS [vdeviceinfo.remark],
  d.dtxt, ifnull(b.db_title, '') AS db_title, b.db_status, '2' AS dm_nvr
FROM camerainfo c JOIN deviceinfo d ON c.deviceid = d.deviceid LEFT JOIN DEVICEBRAND b ON d.dv_db_sqno = b.db_sqno;

CREATE VIEW vGroupCamera AS SELECT
  g.groupid AS Groupid, g.Groupname, g.cameraid AS cameraid, c.cameraname, c.nvrcam AS [camerainfo.nvrcam], c.cam_format,
  c.rec_type, d.deviceid, d.Devicename AS DeviceName, d.Deviceip, d.Webport, d.Account, d.Passwd, d.nvrcam AS [deviceinfo.nvrcam]
FROM groupcamera g JOIN camerainfo c ON g.cameraid = c.cameraid JOIN deviceinfo d ON c.deviceid = d.deviceid;

CREATE VIEW vEMAPSET AS SELECT
  s.ms_sqno, s.ms_mp_sqno, s.ms_camid, s.ms_direct, s.ms_posindex, m.mp_sqno, m.mp_title, m.mp_file,
  c.cameraid, c.nvrcam, c.cameraname AS cameraName
FROM EMAPSET s JOIN EMAP m ON s.ms_mp_sqno = m.mp_sqno JOIN camerainfo c ON s.ms_camid = c.cameraid;

CREATE VIEW vUserLog AS SELECT user_id AS User_id, program_id AS Program_id, logtime AS Logtime, IP_addr FROM userlog;
