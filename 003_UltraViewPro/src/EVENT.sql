-- EVENT.mdc: template of the event database EVENT.mdb (copied at first start by frmLogin).
-- Built with sqlite3 at build time (UltraViewPro.vbproj, target BuildDbTemplates); read through AccessDB,
-- which also attaches AHERA.mdb so that sub-queries on usercamera work here.
-- Dates are text 'yyyy-MM-dd HH:mm:ss'; Yes/No values are -1/0 as Jet stores them.

CREATE TABLE Cam_Event (el_cam_sqno INTEGER NOT NULL, el_ch_id INTEGER NOT NULL,
  EnableFTP INTEGER NOT NULL DEFAULT 0, EnableSMTP INTEGER NOT NULL DEFAULT 0, EnableDO INTEGER NOT NULL DEFAULT 0,
  EnablePreset INTEGER NOT NULL DEFAULT 0, preset INTEGER NOT NULL DEFAULT 0, EnableSound INTEGER NOT NULL DEFAULT 0,
  soundPath TEXT NOT NULL DEFAULT '', emap INTEGER NOT NULL DEFAULT 0, emap_sqno INTEGER NOT NULL DEFAULT 0);

CREATE TABLE EVENT_LIVE (el_cam_sqno INTEGER, el_ch_id INTEGER NOT NULL, el_dev_title TEXT NOT NULL DEFAULT '', el_type INTEGER NOT NULL,
  el_motion INTEGER NOT NULL DEFAULT 0, el_connect INTEGER NOT NULL DEFAULT 0, el_rec INTEGER NOT NULL DEFAULT 0,
  el_di1 INTEGER NOT NULL DEFAULT 0, el_hd INTEGER NOT NULL DEFAULT 0, el_ftp INTEGER NOT NULL DEFAULT 0,
  el_smtp INTEGER NOT NULL DEFAULT 0, el_upd_date TEXT);

CREATE TABLE EVENT_LOG (el_cam_sqno INTEGER, el_ch_id INTEGER NOT NULL, el_dev_title TEXT NOT NULL DEFAULT '', el_type INTEGER NOT NULL,
  el_motion INTEGER NOT NULL DEFAULT 0, el_connect INTEGER NOT NULL DEFAULT 0, el_rec INTEGER NOT NULL DEFAULT 0,
  el_ftp INTEGER NOT NULL DEFAULT 0, el_smtp INTEGER NOT NULL DEFAULT 0, el_hd INTEGER NOT NULL DEFAULT 0, el_upd_date TEXT);

-- One row: the report title is saved by an UPDATE only.
CREATE TABLE reporttitle (reporttitle TEXT, Upddate TEXT);
INSERT INTO reporttitle VALUES (NULL, NULL);
