-- The tables of the time-attendance database, named and typed after the code that reads and writes
-- them (the types follow the application's own DDL in 004 frmCompList.vb). Batches end at a line GO.
-- Tables the code makes itself at run time (Tran_DeviceAttTmp, tmp_devsno, tmpImport, tmpExlImport)
-- and the licence server's tables (database Product_Lic) are not here.

CREATE TABLE company_detail (
    id int NOT NULL PRIMARY KEY, code nvarchar(15) NOT NULL, company_nm nvarchar(100) NOT NULL,
    addressL1 nvarchar(100) NOT NULL, addressL2 nvarchar(100) NULL, country_nm nvarchar(100) NULL,
    state_nm nvarchar(50) NULL, city_nm nvarchar(50) NULL, pin_code nvarchar(20) NULL, phone_no nvarchar(50) NULL,
    email_id nvarchar(100) NULL, website nvarchar(100) NULL, company_logo image NULL, tin_no nvarchar(30) NULL,
    pan_no nvarchar(30) NULL, comp_tag nvarchar(50) NULL, user_id int NULL)
GO
CREATE TABLE login_info (
    id int NOT NULL PRIMARY KEY, login_name nvarchar(50) NOT NULL, user_password nvarchar(50) NOT NULL,
    login_type nvarchar(50) NULL, permission_id int NULL, emp_id int NULL, mobile_no nvarchar(50) NULL,
    user_emailid nvarchar(100) NULL)
GO
-- The first administrator (user 1, whom no role restricts): login admin, password admin, stored as
-- frmLogin compares it (EncDec.EncryptData).
INSERT INTO login_info (id, login_name, user_password, login_type, permission_id) VALUES (1, 'admin', 'e2NBqeg7vPk=', 'admin', 0)
GO
CREATE TABLE user_app_permission (sno int NULL, userid int NOT NULL, master_id int NOT NULL, tag nvarchar(50) NOT NULL)
GO
CREATE TABLE country_state_city (
    id int NOT NULL PRIMARY KEY, name nvarchar(100) NOT NULL, parent_id int NOT NULL, tag_type nvarchar(20) NOT NULL,
    pin_code nvarchar(20) NULL, std_code nvarchar(20) NULL, remarks nvarchar(200) NULL)
GO
CREATE TABLE emp_common_master (
    id int NOT NULL PRIMARY KEY, name nvarchar(100) NOT NULL, tag_type nvarchar(20) NOT NULL, ot_apply bit NULL,
    comp_leave bit NULL, remarks nvarchar(200) NULL, disp_name nvarchar(100) NULL)
GO
CREATE TABLE branch_master (
    id int NOT NULL PRIMARY KEY, name nvarchar(100) NOT NULL, addressL1 nvarchar(100) NULL, addressL2 nvarchar(100) NULL,
    country_id int NULL, state_id int NULL, city_id int NULL, pin_code nvarchar(20) NULL, branch_phoneno nvarchar(50) NULL,
    branch_mobileno nvarchar(50) NULL, branch_email nvarchar(100) NULL, remarks nvarchar(200) NULL,
    auto_series nvarchar(3) NULL, prefix nvarchar(10) NULL, suffix nvarchar(10) NULL, start_no int NULL,
    numeric_width int NULL, pad_char nvarchar(1) NULL)
GO
CREATE TABLE employees (
    employee_id int NOT NULL PRIMARY KEY, employee_code nvarchar(50) NOT NULL, employee_fname nvarchar(50) NOT NULL,
    employee_lname nvarchar(50) NULL, gender nvarchar(10) NOT NULL, comp_id int NULL, branch_id int NULL,
    department_id int NULL, designation_id int NULL, grade_id int NULL, category_id int NULL, birth_date datetime NULL,
    join_date datetime NULL, confirm_date datetime NULL, resig_date datetime NULL, left_date datetime NULL,
    retire_date datetime NULL, birth_Place nvarchar(50) NULL, card_no nvarchar(50) NULL,
    EmployeeRFIDNumber nvarchar(100) NULL, employment_type nvarchar(50) NULL, EmployeeDevicePassword nvarchar(50) NULL,
    EmployeeDeviceGroup nvarchar(100) NULL, father_fname nvarchar(50) NULL, father_lname nvarchar(50) NULL,
    monther_fname nvarchar(50) NULL, monther_lname nvarchar(50) NULL, res_address1 nvarchar(100) NULL,
    res_address2 nvarchar(100) NULL, res_country_id int NULL, res_state_id int NULL, res_city_id int NULL,
    res_pincode varchar(20) NULL, per_address1 nvarchar(100) NULL, per_address2 nvarchar(100) NULL,
    per_country_id int NULL, per_state_id int NULL, per_city_id int NULL, per_pincode nvarchar(20) NULL,
    res_phone_no nvarchar(50) NULL, res_mobile_no nvarchar(50) NULL, email nvarchar(100) NULL, bloodgroup int NULL,
    physical_status nvarchar(30) NULL, extension_no nvarchar(20) NULL, login_name nvarchar(50) NULL,
    login_password nvarchar(50) NULL, holiday_group int NULL, leave_group int NULL, paygroup_id int NULL,
    shift_groupid int NULL, ot_alwd nvarchar(3) NULL, ot_grp_id int NULL, bonus_alwd nvarchar(3) NULL,
    bonus_grp_id int NULL, shift_roasterid int NULL, marital_status nvarchar(30) NULL, nationality int NULL,
    religion int NULL, Social_Status int NULL, machine_no nvarchar(50) NULL, bank_account nvarchar(50) NULL,
    bank_name nvarchar(50) NULL, bank_branch_name nvarchar(100) NULL, code_ifsc nvarchar(30) NULL,
    reason_resign nvarchar(100) NULL, pf_alwd nvarchar(3) NULL, pf_no nvarchar(30) NULL, esi_alwd nvarchar(3) NULL,
    esi_no nvarchar(30) NULL, Marriage_Date datetime NULL, Emergency_No nvarchar(50) NULL, spouse_fname nvarchar(50) NULL,
    spouse_Lname nvarchar(50) NULL, passport_no nvarchar(30) NULL, passport_valid_dt datetime NULL,
    drive_licence_no nvarchar(50) NULL, drive_licence_date datetime NULL, drive_badge_Number nvarchar(50) NULL,
    drive_badge_exp_date datetime NULL, Election_card_number nvarchar(50) NULL, Emp_Height_cms decimal(10, 2) NULL,
    Emp_identy_mark varchar(50) NULL, Emp_DoctorName nvarchar(50) NULL, Emp_lwf_number nvarchar(30) NULL,
    Total_child int NULL, Total_child_studying int NULL, shift_id int NULL, dev_admin nvarchar(10) NULL,
    autoshift_alwd nvarchar(3) NULL, is_active bit NULL, allowed_location nvarchar(100) NULL,
    mode_of_payment nvarchar(30) NULL, aadhar_no nvarchar(30) NULL, pan_no nvarchar(30) NULL)
GO
CREATE TABLE category_master_tra (
    id int NOT NULL, name nvarchar(100) NOT NULL, applicable_date datetime NULL, att_start_date datetime NULL,
    first_weekly_off nvarchar(20) NULL, second_weekly_off nvarchar(20) NULL, remarks nvarchar(200) NULL,
    rule_id int NULL, rule_name nvarchar(100) NULL, time_value int NULL, deduct_value int NULL, applied bit NULL)
GO
CREATE TABLE category_rules (id int NOT NULL PRIMARY KEY, name nvarchar(100) NOT NULL, time_value int NULL, deduct_value int NULL)
GO
CREATE TABLE shift_master (
    id int NOT NULL PRIMARY KEY, name nvarchar(100) NOT NULL, disp_name nvarchar(100) NULL, shift_start datetime NULL,
    shift_end datetime NULL, shift_minute int NULL, expected_minute int NULL, totalbreak_no int NULL,
    apply_month datetime NULL, shift_status nvarchar(1) NULL)
GO
CREATE TABLE grp_master_assign (grp_id int NOT NULL, shift_id int NULL, applicable_month datetime NULL)
GO
CREATE TABLE roster_master (
    id int NOT NULL, name nvarchar(100) NOT NULL, category_id int NULL, shift_grp_id int NULL,
    pattern_type nvarchar(30) NULL, start_date datetime NULL, end_date datetime NULL,
    first_weekly_off nvarchar(20) NULL, second_weekly_off nvarchar(20) NULL, on_days nvarchar(100) NULL,
    days_status nvarchar(100) NULL)
GO
CREATE TABLE emp_shift_schedule (employee_id int NOT NULL, month_date datetime NOT NULL, shift_id int NULL, roster_id int NULL)
GO
CREATE TABLE emp_allowance_tra (employee_id int NOT NULL, alw_id int NOT NULL, alw_nature nvarchar(1) NOT NULL, rate decimal(18, 2) NULL)
GO
CREATE TABLE emp_leave_entry (
    employee_id int NOT NULL, leave_id int NOT NULL, leave_from datetime NOT NULL, leave_till datetime NOT NULL,
    is_approved nvarchar(1) NULL, reason nvarchar(200) NULL)
GO
CREATE TABLE emp_working_tra (
    sno int NULL, employee_id int NOT NULL, month_date datetime NOT NULL, tot_present decimal(10, 2) NULL,
    tot_absent decimal(10, 2) NULL, tot_leave decimal(10, 2) NULL, tot_holiday decimal(10, 2) NULL,
    tot_weeklyoff decimal(10, 2) NULL, total_od decimal(10, 2) NULL, tot_att_days decimal(10, 2) NULL)
GO
CREATE TABLE tbl_team (App_id int NOT NULL, emp_id int NOT NULL)
GO
CREATE TABLE Device_info (
    Dev_Id int NOT NULL PRIMARY KEY, Dev_Code nvarchar(50) NOT NULL, Dev_Name nvarchar(150) NULL,
    Dev_SortName nvarchar(80) NULL, Dev_Location int NULL, Dev_Direction nvarchar(100) NULL, Dev_ConType nvarchar(20) NULL,
    Dev_Type nvarchar(30) NULL, Dev_Ip nvarchar(30) NULL, Dev_PortNum int NULL, Dev_BaudRate int NULL, Dev_Pwd int NULL,
    Dev_ComPort int NULL, Dev_LastLogDown datetime NULL, Dev_WorkingStat nvarchar(30) NULL, Product nvarchar(50) NULL,
    server_ip nvarchar(30) NULL, UniqueId nvarchar(50) NULL, dev_sno nvarchar(50) NULL, dev_for nvarchar(50) NULL)
GO
CREATE TABLE tbl_fkdevice_status (
    device_id nvarchar(50) NOT NULL, device_name nvarchar(150) NULL, connected int NULL, last_update_time datetime NULL,
    last_update_fk_time datetime NULL, device_info nvarchar(50) NULL, dev_sno nvarchar(50) NULL)
GO
CREATE TABLE Mst_DevBackup (
    Device_Id nvarchar(50) NOT NULL, Enroll_No nvarchar(50) NOT NULL, Finger_No int NULL, Privilige int NULL,
    Password int NULL, FP_Data varbinary(max) NULL, Backup_Date datetime NULL, comp_id int NULL, Face_Data nvarchar(max) NULL,
    User_EnbStat bit NULL, User_Flag int NULL)
GO
CREATE TABLE Temp_Mst_DevBackup (
    Device_Id nvarchar(50) NULL, Enroll_No nvarchar(50) NULL, Finger_No int NULL, Privilige int NULL, Password int NULL,
    FP_Data varbinary(max) NULL, Backup_Date datetime NULL, comp_id int NULL, Face_Data nvarchar(max) NULL, User_EnbStat bit NULL,
    User_Flag int NULL)
GO
CREATE TABLE tbl_FaceBackup (Dev_Id nvarchar(50) NOT NULL, Card_No nvarchar(50) NOT NULL, Face_Data nvarchar(max) NULL, Backup_Date datetime NULL)
GO
CREATE TABLE Temp_tbl_FaceBackup (Dev_Id nvarchar(50) NULL, Card_No nvarchar(50) NULL, Face_Data nvarchar(max) NULL, Backup_Date datetime NULL)
GO
CREATE TABLE devlog_deleted (
    sno int IDENTITY(1, 1) NOT NULL, dev_id int NULL, dev_code nvarchar(50) NULL, dev_sno nvarchar(50) NULL,
    rec_count bigint NULL, del_by int NULL, del_time datetime NULL)
GO
CREATE TABLE Tran_DeviceAttRec (
    Punch_month datetime NULL, Emp_id int NULL, Card_Number nvarchar(50) NULL, Att_PunchDownDate datetime NULL,
    Att_PunchRecDate datetime NULL, Dev_Id nvarchar(50) NULL, Dev_Location int NULL, Dev_Direction nvarchar(100) NULL,
    Punch_RawDate datetime NULL, Dev_Verify nvarchar(50) NULL, Punch_Tag nvarchar(20) NULL, Aprved_Tag nvarchar(5) NULL,
    Apl_userid int NULL, comp_id int NULL, Punch_Img varbinary(max) NULL, remarks nvarchar(200) NULL, tran_id bigint NULL,
    shift_id int NULL, dev_sno nvarchar(50) NULL, att_status nvarchar(20) NULL, antipass nvarchar(20) NULL,
    temperature nvarchar(20) NULL)
GO
CREATE TABLE Tran_DeviceAttRec_denied (
    Punch_month datetime NULL, Emp_id int NULL, Card_Number nvarchar(50) NULL, Att_PunchDownDate datetime NULL,
    Att_PunchRecDate datetime NULL, Dev_Id nvarchar(50) NULL, Dev_Location int NULL, Dev_Direction nvarchar(100) NULL,
    Punch_RawDate datetime NULL, Dev_Verify nvarchar(50) NULL, Punch_Tag nvarchar(20) NULL, Aprved_Tag nvarchar(5) NULL,
    Apl_userid int NULL, comp_id int NULL, Punch_Img varbinary(max) NULL, remarks nvarchar(200) NULL, tran_id bigint NULL,
    shift_id int NULL, dev_sno nvarchar(50) NULL, att_status nvarchar(20) NULL, antipass nvarchar(20) NULL,
    temperature nvarchar(20) NULL)
GO
CREATE TABLE tmpDoorImport (sno int NOT NULL, card_no nvarchar(50) NULL, punch_time datetime NULL, dev_code nvarchar(50) NULL)
GO
CREATE TABLE Device_Punch_Transfer_Loginfo (
    Dev_Code nvarchar(50) NULL, Request nvarchar(100) NULL, MsgType nvarchar(50) NULL, UserId nvarchar(50) NULL,
    Status nvarchar(50) NULL)
GO
CREATE TABLE ERPstatus (from_date datetime NULL, till_date datetime NULL, log_date datetime NULL)
GO
CREATE TABLE tbl_FtpConfig (server_ip nvarchar(100) NULL, user_name nvarchar(100) NULL, password nvarchar(100) NULL)
GO
CREATE TABLE tbl_log_detail (
    employee_id int NULL, call_type nvarchar(50) NULL, user_name nvarchar(50) NULL, form_name nvarchar(100) NULL,
    status nvarchar(50) NULL, remarks nvarchar(max) NULL, tran_date datetime NULL)
GO
CREATE TABLE company_rules (id int NOT NULL PRIMARY KEY, value nvarchar(max) NULL, value_data nvarchar(max) NULL)
GO
CREATE TABLE App_Config (id int NOT NULL PRIMARY KEY, value nvarchar(max) NULL, value_data nvarchar(max) NULL)
GO
-- The help popups of the application and whether each is shown (frmPopSetup; id 1 is frmRegistration's help).
CREATE TABLE popup_setup (id int NOT NULL PRIMARY KEY, name nvarchar(100) NOT NULL, applied bit NOT NULL)
GO
INSERT INTO popup_setup (id, name, applied) VALUES (1, 'Registration help', 1)
GO
CREATE TABLE Emailsetup (
    id int NULL, is_default nvarchar(5) NULL, sender nvarchar(100) NULL, username nvarchar(100) NULL, password nvarchar(100) NULL,
    smtp_server nvarchar(100) NULL, smtp_port int NULL)
GO
CREATE TABLE tbl_TemplateConfig (id int NOT NULL, Process_tag nvarchar(50) NULL, mailheader nvarchar(200) NULL, template_details nvarchar(max) NULL)
GO
-- The texts the punch service sends (mailheader; template_details names them for the Email/SMS
-- template screen).
INSERT INTO tbl_TemplateConfig (id, Process_tag, mailheader, template_details) VALUES (13, 'SMS', '', 'SMS on Punch')
GO
INSERT INTO tbl_TemplateConfig (id, Process_tag, mailheader, template_details) VALUES (14, 'EMAIL', '', 'E-mail on Punch')
GO
INSERT INTO tbl_TemplateConfig (id, Process_tag, mailheader, template_details) VALUES (15, 'SMS', '', 'SMS on Late Arrival')
GO
INSERT INTO tbl_TemplateConfig (id, Process_tag, mailheader, template_details) VALUES (16, 'SMS', '', 'SMS on Early Departure')
GO
CREATE TABLE tbl_sms_api (
    sno int NULL, id int NOT NULL, name nvarchar(100) NULL, short_name nvarchar(50) NULL, api nvarchar(500) NULL,
    message nvarchar(500) NULL, remarks nvarchar(200) NULL)
GO
CREATE TABLE tbl_smsapi_tran (
    sno int NULL, mst_id int NOT NULL, tag nvarchar(50) NULL, field_name nvarchar(100) NULL,
    field_value nvarchar(500) NULL, is_fixed bit NULL)
GO
CREATE VIEW View_Employees AS
SELECT a.employee_id, a.employee_code AS [Employee Code],
    isnull(a.employee_fname, '') + ' ' + isnull(a.employee_lname, '') AS [Employee Name],
    isnull(a.father_fname, '') + ' ' + isnull(a.father_lname, '') AS [Father Name],
    b.name AS [Branch], c.name AS [Department], d.name AS [Designation], g.name AS [Category],
    a.birth_date AS [Birth Date], a.join_date AS [Joining Date], a.gender AS [EMP Gender],
    a.employment_type AS [Employment Type], e.name AS [Grade], a.card_no AS [Card No],
    isnull(a.monther_fname, '') + ' ' + isnull(a.monther_lname, '') AS [Mother Name],
    isnull(a.res_address1, '') + ' ' + isnull(a.res_address2, '') AS [Residencial Address],
    isnull(a.per_address1, '') + ' ' + isnull(a.per_address2, '') AS [Permanent Address],
    a.res_phone_no AS [Phone No], a.res_mobile_no AS [Mobile No], a.email AS [Email ID],
    a.extension_no AS [Extension No], a.marital_status AS [Marital Status], f.name AS [Blood Group],
    a.machine_no AS [Machine No], a.bank_account AS [Bank A/C No], a.bank_name AS [Bank Name],
    a.bank_branch_name AS [Branch Name], a.code_ifsc AS [IFSC Code], a.Emergency_No AS [Emergency No],
    isnull(a.spouse_fname, '') + ' ' + isnull(a.spouse_Lname, '') AS [Spouse Name], s.name AS [Shift Name]
FROM employees a
    LEFT JOIN branch_master b ON a.branch_id = b.id
    LEFT JOIN emp_common_master c ON a.department_id = c.id
    LEFT JOIN emp_common_master d ON a.designation_id = d.id
    LEFT JOIN emp_common_master e ON a.grade_id = e.id
    LEFT JOIN emp_common_master f ON a.bloodgroup = f.id
    LEFT JOIN (SELECT DISTINCT id, name FROM category_master_tra) g ON a.category_id = g.id
    LEFT JOIN shift_master s ON a.shift_id = s.id
GO
-- Tables of BCLCommonMaster's keys (DALCommonMaster).
CREATE TABLE release_info (rel_id int NOT NULL, rel_version nvarchar(50) NULL, rel_date datetime NULL, remarks nvarchar(200) NULL)
GO
CREATE TABLE holiday_master (id int NOT NULL PRIMARY KEY, name nvarchar(100) NOT NULL, holiday_date datetime NOT NULL, grp_id int NULL, remarks nvarchar(200) NULL)
GO
CREATE TABLE emp_qualification (
    sno int NOT NULL, employee_id int NOT NULL, class_name nvarchar(100) NULL, college_name nvarchar(200) NULL,
    marks_obtained nvarchar(20) NULL, grade_obtained nvarchar(20) NULL, passing_year nvarchar(10) NULL)
GO
CREATE TABLE emp_experience (
    sno int NOT NULL, employee_id int NOT NULL, previous_company nvarchar(100) NULL, designation nvarchar(100) NULL,
    total_exp nvarchar(20) NULL, annual_salary nvarchar(20) NULL, reason_resign nvarchar(200) NULL)
GO
CREATE TABLE emp_image (employee_id int NOT NULL PRIMARY KEY, img_data varbinary(max) NULL)
GO
CREATE TABLE report_template (
    ReportId int NOT NULL PRIMARY KEY, Name nvarchar(100) NOT NULL, ReqTag nvarchar(50) NOT NULL, ReportTitle nvarchar(200) NULL,
    user_id int NULL, user_type nvarchar(50) NULL)
GO
CREATE TABLE report_template_dtl (
    ReportId int NOT NULL, sno int NOT NULL, SelCol int NULL, FieldName nvarchar(100) NULL, DisplayCol nvarchar(100) NULL,
    ColName nvarchar(100) NULL, GroupBy nvarchar(10) NULL, SortBy nvarchar(10) NULL)
GO
-- The attendance of each employee and day over a processed period (ATTENDANCE_PROCESS_ALL): the
-- day's shift, first and last punch, minutes worked, late, early and overtime minutes, and the
-- day's status: day_status P present, A absent, WO weekly off, H holiday, L leave, OD on duty;
-- work_status the same in words; work_id 1005 present, 1004 absent, 1006 on duty, the leave type
-- of a leave, 101 weekly off, 102 holiday.
CREATE TABLE emp_attendance_tra (
    att_month datetime NOT NULL, emp_id int NOT NULL, card_number nvarchar(50) NULL, shiftgroup_id int NULL, shift_id int NULL,
    shift_start datetime NULL, shift_end datetime NULL, in_time datetime NULL, out_time datetime NULL, dev_id nvarchar(50) NULL,
    punch_count int NULL, tot_min int NULL, ot_minute int NULL, shift_late_minute int NULL, early_dep_minute int NULL,
    work_id int NULL, day_status nvarchar(5) NULL, work_status nvarchar(30) NULL, remarks nvarchar(200) NULL)
GO
-- Shift 101 marks a weekly off in emp_shift_schedule (roster and week-off import), 102 a holiday.
INSERT INTO shift_master (id, name, disp_name, shift_status) VALUES (101, 'WO', 'Weekly Off', 'D')
GO
INSERT INTO shift_master (id, name, disp_name, shift_status) VALUES (102, 'HL', 'Holiday', 'D')
GO
-- The processed days with the employee's code, name, branch, department, designation and shift,
-- for the customers' attendance exports (BCLCommonMaster's report keys).
CREATE VIEW View_EmpAttendance AS
SELECT a.emp_id, e.employee_code, e.card_no, ISNULL(e.employee_fname, '') + ' ' + ISNULL(e.employee_lname, '') AS employee_name,
    b.name AS branch, c.name AS department, d.name AS designation, a.att_month, s.name AS shift, a.shift_start, a.shift_end,
    a.in_time, a.out_time, a.punch_count, a.tot_min, a.ot_minute, a.shift_late_minute, a.early_dep_minute, a.day_status,
    a.work_status, a.remarks, a.dev_id,
    CASE WHEN ISNUMERIC(e.employee_code) = 1 THEN RIGHT(REPLICATE('0', 49) + e.employee_code, 49) ELSE e.employee_code END AS row_num
FROM emp_attendance_tra a
    INNER JOIN employees e ON e.employee_id = a.emp_id
    LEFT JOIN branch_master b ON b.id = e.branch_id
    LEFT JOIN emp_common_master c ON c.id = e.department_id
    LEFT JOIN emp_common_master d ON d.id = e.designation_id
    LEFT JOIN shift_master s ON s.id = a.shift_id
GO
-- The salary heads of the employee master's earning and deduction grids (the amounts of an employee
-- are in emp_allowance_tra under the head's id).
INSERT INTO emp_common_master (id, name, tag_type, disp_name) VALUES (9001, 'Basic', 'EARNING', 'BASIC')
GO
INSERT INTO emp_common_master (id, name, tag_type, disp_name) VALUES (9002, 'HRA', 'EARNING', 'HRA')
GO
INSERT INTO emp_common_master (id, name, tag_type, disp_name) VALUES (9003, 'Conveyance', 'EARNING', 'CONV')
GO
INSERT INTO emp_common_master (id, name, tag_type, disp_name) VALUES (9004, 'PF', 'DEDUCTION', 'PF')
GO
INSERT INTO emp_common_master (id, name, tag_type, disp_name) VALUES (9005, 'ESI', 'DEDUCTION', 'ESI')
GO
INSERT INTO emp_common_master (id, name, tag_type, disp_name) VALUES (9006, 'Professional Tax', 'DEDUCTION', 'PT')
GO
-- Each employee's leave of a type (emp_common_master LEAVETYPE) in a year: the opening balance and
-- the days encashed; the leave registers take the days taken from emp_leave_entry.
CREATE TABLE emp_leave_tra (
    employee_id int NOT NULL, leave_id int NOT NULL, leave_year int NOT NULL, opening decimal(10, 2) NULL,
    encash decimal(10, 2) NULL)
GO
CREATE TABLE role_restriction (role_id int NOT NULL, form_tag nvarchar(50) NOT NULL, control_name nvarchar(100) NOT NULL)
GO
-- The report scheduler: the employees of a report group (emp_common_master REPORTGROUPCONFIG) and
-- the reports set up for a group.
CREATE TABLE rep_group_emp (grp_id int NOT NULL, emp_id int NOT NULL)
GO
CREATE TABLE rep_config_tra (id int NOT NULL PRIMARY KEY, name nvarchar(100) NOT NULL, grp_id int NOT NULL, remarks nvarchar(200) NULL)
GO
