-- Custom field report (frm_CustomRepExcel through GetReport_DataSet caller 37): for the employees
-- @EmpList gives (the XML of a DataTable of employee_id values, or a table's name; read by
-- sp_SelectedEmployees), the report @ReqTag over the period with only the columns @Fields selects
-- ("[ColName] as [Display name],..."), ordered by date when @OrderBy is Date, else by employee
-- code. EmpDetail gives one row an employee; the
-- attendance reports one row an employee and day: EmpDailyAtt every day, EmpPresent, EmpAbsent and
-- EmpOnDuty the days of that status, EmpEarlyArr, EmpLateArr, EmpEarlyDep and EmpLateDep the days of
-- early or late arrival or departure (with those minutes in shift_late_minute / early_dep_minute),
-- EmpWorkWOorHoliday the weekly offs and holidays worked, EmpIorIIWorkStatus every day with the
-- status of each half of the shift. Shift, work and overtime hours are hh:mm.
CREATE PROCEDURE Sp_CustomReport_EmpAttWin
    @Cond nvarchar(50), @strFrom datetime, @strTo datetime, @ReqTag nvarchar(50), @EmpList nvarchar(max),
    @Cond2 nvarchar(50), @Fields nvarchar(max), @Cond3 nvarchar(50), @OrderBy nvarchar(20)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @EmpList
    SELECT v.employee_id, v.[Employee Code] AS EmployeeCode, v.[Employee Name] AS EmployeeName, v.Department, v.Designation,
        v.Branch, v.[Card No] AS card_number, v.Grade, v.[Birth Date] AS BirthDate, v.[Joining Date] AS JoiningDate, e.left_date,
        v.[Marital Status] AS MaritalStatus, v.[Blood Group] AS BloodGroup, v.[Employment Type] AS EmploymentType,
        v.[Father Name] AS FatherName, v.[Mother Name] AS MotherName, v.[Spouse Name] AS SpouseName, v.[Shift Name] AS ShiftName,
        v.Category, v.[Phone No] AS PhoneNo, v.[Extension No] AS ExtensionNo, v.[Permanent Address] AS PerAddress,
        v.[Bank A/C No], v.[Bank Name] AS BankName, v.[Branch Name] AS BranchName, v.[IFSC Code] AS IFSCCode,
        v.[Emergency No] AS EmergencyNo, e.aadhar_no,
        a.att_month AS Att_Date, a.att_month AS Punch_Date, s.name AS shift, convert(varchar(5), a.shift_start, 108) AS shift_start,
        convert(varchar(5), a.shift_end, 108) AS shift_end, convert(varchar(5), a.in_time, 108) AS in_time,
        convert(varchar(5), a.out_time, 108) AS out_time,
        right('0' + convert(varchar(10), datediff(minute, a.shift_start, a.shift_end) / 60), 2) + ':'
            + right('0' + convert(varchar(10), datediff(minute, a.shift_start, a.shift_end) % 60), 2) AS tot_hrs,
        right('0' + convert(varchar(10), a.tot_min / 60), 2) + ':' + right('0' + convert(varchar(10), a.tot_min % 60), 2) AS tot_min,
        right('0' + convert(varchar(10), a.ot_minute / 60), 2) + ':' + right('0' + convert(varchar(10), a.ot_minute % 60), 2) AS ot_minute,
        (SELECT max(p.Punch_Tag) FROM Tran_DeviceAttRec p WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate = a.in_time) AS In_PunchTag,
        (SELECT max(p.Punch_Tag) FROM Tran_DeviceAttRec p WHERE p.Card_Number = a.card_number AND p.Att_PunchRecDate = a.out_time) AS out_PunchTag,
        CASE WHEN @ReqTag = 'EmpEarlyArr' THEN datediff(minute, a.in_time, a.shift_start) ELSE a.shift_late_minute END AS shift_late_minute,
        CASE WHEN @ReqTag = 'EmpLateDep' THEN datediff(minute, a.shift_end, a.out_time) ELSE a.early_dep_minute END AS early_dep_minute,
        a.work_status, a.remarks,
        CASE WHEN a.day_status <> 'P' THEN a.day_status
            WHEN a.in_time < dateadd(minute, datediff(minute, a.shift_start, a.shift_end) / 2, a.shift_start) THEN 'P' ELSE 'A' END AS I_Half,
        CASE WHEN a.day_status <> 'P' THEN a.day_status
            WHEN a.out_time > dateadd(minute, datediff(minute, a.shift_start, a.shift_end) / 2, a.shift_start) THEN 'P' ELSE 'A' END AS II_Half,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    INTO #rep
    FROM #emp x INNER JOIN View_Employees v ON v.employee_id = x.employee_id INNER JOIN employees e ON e.employee_id = x.employee_id
        LEFT JOIN emp_attendance_tra a ON a.emp_id = x.employee_id AND @ReqTag <> 'EmpDetail'
            AND a.att_month >= @strFrom AND a.att_month <= @strTo
        LEFT JOIN shift_master s ON s.id = a.shift_id
    WHERE @ReqTag = 'EmpDetail' OR @ReqTag IN ('EmpDailyAtt', 'EmpIorIIWorkStatus') AND a.emp_id IS NOT NULL
        OR @ReqTag = 'EmpPresent' AND a.day_status = 'P' OR @ReqTag = 'EmpAbsent' AND a.day_status = 'A'
        OR @ReqTag = 'EmpOnDuty' AND a.day_status = 'OD' OR @ReqTag = 'EmpWorkWOorHoliday' AND a.day_status IN ('WO', 'H') AND a.in_time IS NOT NULL
        OR @ReqTag = 'EmpEarlyArr' AND a.in_time < a.shift_start OR @ReqTag = 'EmpLateArr' AND a.shift_late_minute > 0
        OR @ReqTag = 'EmpEarlyDep' AND a.early_dep_minute > 0 OR @ReqTag = 'EmpLateDep' AND a.out_time > a.shift_end
    SELECT ROW_NUMBER() OVER (ORDER BY CASE WHEN @OrderBy = 'Date' THEN Att_Date END, row_num, Att_Date) AS S_No, *
    INTO #rep2 FROM #rep
    EXEC ('SELECT ' + @Fields + ' FROM #rep2 ORDER BY S_No')
END
