-- Employee count (GetReport_DataSet caller 27; table Emp_Info_PaySlip, layout rpt_Count_Employee):
-- the employees listed in the table named @strEmpID who have not left (a leaving date before
-- 1900-01-02 is none), counted by @Cond1: COMPANY, BRANCH (Location), DESIGNATION, GRADE, CATEGORY
-- (Emp Group), else DEPARTMENT; sno is the number of employees, Permanent and Probation those of
-- that employment type.
CREATE PROCEDURE sp_Employee_Count
    @Cond1 nvarchar(20), @strEmpID nvarchar(128)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT CASE @Cond1 WHEN 'COMPANY' THEN co.company_nm WHEN 'BRANCH' THEN v.Branch WHEN 'DESIGNATION' THEN v.Designation
            WHEN 'GRADE' THEN v.Grade WHEN 'CATEGORY' THEN v.Category ELSE v.Department END AS grp,
        count(*) AS sno, sum(CASE WHEN e.employment_type = 'Permanent' THEN 1 ELSE 0 END) AS Permanent,
        sum(CASE WHEN e.employment_type = 'Probation' THEN 1 ELSE 0 END) AS Probation
    INTO #cnt
    FROM #emp x INNER JOIN employees e ON e.employee_id = x.employee_id INNER JOIN View_Employees v ON v.employee_id = e.employee_id
        LEFT JOIN company_detail co ON co.id = e.comp_id
    WHERE e.left_date IS NULL OR e.left_date < '19000102'
    GROUP BY CASE @Cond1 WHEN 'COMPANY' THEN co.company_nm WHEN 'BRANCH' THEN v.Branch WHEN 'DESIGNATION' THEN v.Designation
            WHEN 'GRADE' THEN v.Grade WHEN 'CATEGORY' THEN v.Category ELSE v.Department END
    SELECT CASE WHEN @Cond1 = 'COMPANY' THEN grp END AS [Company Name], CASE WHEN @Cond1 = 'BRANCH' THEN grp END AS Location,
        CASE WHEN @Cond1 NOT IN ('COMPANY', 'BRANCH', 'DESIGNATION', 'GRADE', 'CATEGORY') THEN grp END AS Department,
        CASE WHEN @Cond1 = 'DESIGNATION' THEN grp END AS Designation, CASE WHEN @Cond1 = 'GRADE' THEN grp END AS Grade,
        CASE WHEN @Cond1 = 'CATEGORY' THEN grp END AS [Emp Group], sno, Permanent, Probation
    FROM #cnt
    ORDER BY grp
END
