-- Operation Notes page: the PostgreSQL schema and the settings rows the page reads.
-- Column names are those the page reads; PostgreSQL gives them back in lower case and the
-- page's DataTable look-ups ignore case.

CREATE TABLE doctors (do_code text PRIMARY KEY, doc_name text NOT NULL, dp_code text NOT NULL DEFAULT '');
CREATE TABLE doctor_settings (do_code text PRIMARY KEY, operationnoteformat text NOT NULL DEFAULT '');
CREATE TABLE hospital_settings (webimagepath text NOT NULL, ftpimagepath text NOT NULL, ftpusername text NOT NULL, ftppassword text NOT NULL);
CREATE TABLE scanned_file_paths (pt_no text PRIMARY KEY, sfc_ftppath text, sfc_ftppathusname text, sfc_ftppathpwd text);
CREATE TABLE user_menus (ho_code text NOT NULL, us_code text NOT NULL, cmenu_app text NOT NULL, cmenu_type text NOT NULL, cmenu_uniqueid text NOT NULL);

CREATE TABLE ot_tables (ot_code int PRIMARY KEY, otc_desc text NOT NULL);
CREATE TABLE positions (pos_code int PRIMARY KEY, pos_desc text NOT NULL);
CREATE TABLE intra_operative_investigations (intra_code int PRIMARY KEY, intra_desc text NOT NULL);
CREATE TABLE specimens (speci_code int PRIMARY KEY, speci_desc text NOT NULL, dp_code text NOT NULL DEFAULT '');
CREATE TABLE drain_types (draintype_code int PRIMARY KEY, draintype_desc text NOT NULL, dp_code text NOT NULL DEFAULT '');
CREATE TABLE dressings (dres_code int PRIMARY KEY, dres_desc text NOT NULL);
CREATE TABLE room_types (rt_code text PRIMARY KEY, rtc_desc text NOT NULL);
CREATE TABLE recoveries (recover_code int PRIMARY KEY, recover_desc text NOT NULL);
CREATE TABLE blood_groups (bgc_code text PRIMARY KEY, bgc_alias text NOT NULL);
CREATE TABLE anaesthesia_types (as_code text PRIMARY KEY, as_desc text NOT NULL);
CREATE TABLE wound_closures (wo_code text PRIMARY KEY, wo_desc text NOT NULL);
CREATE TABLE suture_materials (sm_code text PRIMARY KEY, sm_desc text NOT NULL);

-- Templates of the note's text boxes (OPPROCEDURE, and the other boxes by their type).
CREATE TABLE operation_templates (code serial PRIMARY KEY, op_type text NOT NULL, dp_code text NOT NULL, operat_name text NOT NULL DEFAULT '', opdesc text NOT NULL);

-- Images: a template image of a department (pt_no NULL, file under OPerImages/) or a patient's
-- file (under <pt_no>/<phy_desc>/).
CREATE TABLE op_images (oin_slno serial PRIMARY KEY, oic_desc text NOT NULL, oic_filename text NOT NULL, dp_code text, pt_no text, phy_desc text NOT NULL DEFAULT '');

-- The theatre's surgeries and their completed details.
CREATE TABLE surgeries (sr_slno serial PRIMARY KEY, sr_code text NOT NULL, ho_code text NOT NULL, pt_no text NOT NULL, surgdesc text NOT NULL, do_code text,
    srd_date timestamp NOT NULL, start_time timestamp, end_time timestamp);
CREATE TABLE surgery_anaesthesia (sr_slno int NOT NULL REFERENCES surgeries ON DELETE CASCADE, as_code text NOT NULL);
CREATE TABLE surgery_team (sr_slno int NOT NULL REFERENCES surgeries ON DELETE CASCADE, ho_code text NOT NULL, emptype text NOT NULL, surgentype text NOT NULL, do_code text NOT NULL);

CREATE TABLE operation_notes (
    otnote_code serial PRIMARY KEY, pt_no text NOT NULL, ip_no text, do_code text, dept_code text, us_code text, opip text,
    ot_date date NOT NULL, otstarttime timestamp, otendtime timestamp,
    estbloodloss numeric(12,2) NOT NULL DEFAULT 0, bloodtrunits numeric(12,2) NOT NULL DEFAULT 0, bg_alias text,
    spec_code text, sentobiopsyyesno text NOT NULL DEFAULT 'N', frozensectionyesno text NOT NULL DEFAULT 'N', intra_code int NOT NULL DEFAULT 0,
    starttouniquet timestamp, endtourniquet timestamp, pos_code int NOT NULL DEFAULT 0, desc_proc text, oper_findings text,
    dres_code int NOT NULL DEFAULT 0, draintype_code int NOT NULL DEFAULT 0, drain_no numeric(12,2) NOT NULL DEFAULT 0, ot_code int NOT NULL DEFAULT 0,
    suturedtoskinyesno text NOT NULL DEFAULT 'N', spongecheckyesno text NOT NULL DEFAULT 'N', onn_spongecount int NOT NULL DEFAULT 0, onc_spongewhome text,
    recover_code int NOT NULL DEFAULT 0, rt_code text, speci_code int NOT NULL DEFAULT 0, prep_by text, cultureyesno text NOT NULL DEFAULT 'N',
    otheradv text, remarks text,
    fatpad text NOT NULL DEFAULT 'N', fatpaddn text, klebish text NOT NULL DEFAULT 'N', klebishdn text, patellar text NOT NULL DEFAULT 'N', patellardn text,
    lateralrel text NOT NULL DEFAULT 'N', lateralreldn text, gutters text NOT NULL DEFAULT 'N', guttersdn text, acl text NOT NULL DEFAULT 'N', acldn text,
    lateralmeni text NOT NULL DEFAULT 'N', lateralmenidn text, loose text NOT NULL DEFAULT 'N', loosedn text,
    tourniquetdurn int NOT NULL DEFAULT 0, admbed text NOT NULL DEFAULT 'N', postoper text, approachincision text, oprprocedure text,
    onc_entryfrom text, preoper text, tourniquet text NOT NULL DEFAULT 'N', coursesurg text, onc_postopinstructions text);

-- The note's team: SU surgeons (SURGASST 2), AS assistants (3), SC scrub nurses, CI circulating
-- nurses, AN anaesthesiologists; names as they were entered.
CREATE TABLE operation_note_staff (otnote_code int NOT NULL REFERENCES operation_notes ON DELETE CASCADE, kind text NOT NULL, slno int NOT NULL,
    do_code text NOT NULL, doc_name text NOT NULL, surgasst int, us_code text);
CREATE TABLE operation_note_anaesthesia (otnote_code int NOT NULL REFERENCES operation_notes ON DELETE CASCADE, slno int NOT NULL, as_code text NOT NULL, us_code text);
CREATE TABLE operation_note_wounds (otnote_code int NOT NULL REFERENCES operation_notes ON DELETE CASCADE, slno int NOT NULL, wo_code text NOT NULL, sm_code text NOT NULL, us_code text);
CREATE TABLE operation_note_implants (otnote_code int NOT NULL REFERENCES operation_notes ON DELETE CASCADE, slno int NOT NULL, implant_code text NOT NULL,
    implant_desc text NOT NULL, sizes text, totalno text, us_code text);
CREATE TABLE operation_note_procedures (otnote_code int NOT NULL REFERENCES operation_notes ON DELETE CASCADE, opn_slno int NOT NULL, sr_code text NOT NULL,
    sr_slno int NOT NULL, us_code text);
CREATE TABLE operation_note_images (otnote_code int NOT NULL REFERENCES operation_notes ON DELETE CASCADE, oin_slno int NOT NULL, filename text NOT NULL,
    phy_desc text NOT NULL DEFAULT 'OperationImages', file_size text, file_type text);

-- Settings rows: images go to the FTP server on this machine and are read back from the site.
INSERT INTO hospital_settings VALUES ('http://127.0.0.1:8080/PatientImages', 'ftp://127.0.0.1:2121', 'emrftp', 'emrftp');
