-- The dashboard pies (004 UserControl_Home.Fill_Chart, 005 frmPunchDetails.LoadChartData; the Access
-- and Oracle queries beside the calls are its twins): one row per slice, label objName, count ObjCnt.
-- @type 1: employees per branch; 2: Present / Absent / Leave / On Duty today; 3: Live / Left
-- employees; 4: Normal / AbNormal temperature today (split at 37.5). An employee is live while his
-- left_date is 01-01-1900; approved leave (leave_id 1006 is on duty) covering today takes him out of
-- Present and Absent.
CREATE PROCEDURE sp_LoadChartAtt
    @type int
AS
BEGIN
    IF @type = 1
        SELECT b.name AS objName, count(a.employee_id) AS ObjCnt
        FROM employees a INNER JOIN branch_master b ON a.branch_id = b.id GROUP BY b.name
    ELSE IF @type = 2
    BEGIN
        SELECT 'Present' AS objName, count(a.employee_id) AS ObjCnt FROM employees a
        WHERE a.left_date = '1900-01-01'
            AND a.employee_id IN (SELECT emp_id FROM Tran_DeviceAttRec WHERE datediff(day, Punch_RawDate, getdate()) = 0)
            AND a.employee_id NOT IN (SELECT employee_id FROM emp_leave_entry WHERE is_approved = 'A'
                AND datediff(day, leave_from, getdate()) >= 0 AND datediff(day, getdate(), leave_till) >= 0)
        UNION ALL
        SELECT 'Absent', count(a.employee_id) FROM employees a
        WHERE a.left_date = '1900-01-01'
            AND a.employee_id NOT IN (SELECT emp_id FROM Tran_DeviceAttRec WHERE datediff(day, Punch_RawDate, getdate()) = 0)
            AND a.employee_id NOT IN (SELECT employee_id FROM emp_leave_entry WHERE is_approved = 'A'
                AND datediff(day, leave_from, getdate()) >= 0 AND datediff(day, getdate(), leave_till) >= 0)
        UNION ALL
        SELECT 'Leave', count(DISTINCT a.employee_id) FROM employees a INNER JOIN emp_leave_entry b ON a.employee_id = b.employee_id
        WHERE b.leave_id <> 1006 AND b.is_approved = 'A' AND datediff(day, b.leave_from, getdate()) >= 0 AND datediff(day, getdate(), b.leave_till) >= 0
        UNION ALL
        SELECT 'On Duty', count(DISTINCT a.employee_id) FROM employees a INNER JOIN emp_leave_entry b ON a.employee_id = b.employee_id
        WHERE b.leave_id = 1006 AND b.is_approved = 'A' AND datediff(day, b.leave_from, getdate()) >= 0 AND datediff(day, getdate(), b.leave_till) >= 0
    END
    ELSE IF @type = 3
        SELECT 'Live Employee' AS objName, count(employee_id) AS ObjCnt FROM employees WHERE left_date = '1900-01-01'
        UNION ALL
        SELECT 'Left Employee', count(employee_id) FROM employees WHERE left_date <> '1900-01-01'
    ELSE IF @type = 4
        SELECT 'Normal' AS objName, count(DISTINCT t.emp_id) AS ObjCnt
        FROM Tran_DeviceAttRec t INNER JOIN employees a ON t.emp_id = a.employee_id AND a.left_date = '1900-01-01'
        WHERE datediff(day, t.Punch_RawDate, getdate()) = 0 AND cast(t.temperature AS float) <= 37.5
            AND a.employee_id NOT IN (SELECT employee_id FROM emp_leave_entry WHERE is_approved = 'A'
                AND datediff(day, leave_from, getdate()) >= 0 AND datediff(day, getdate(), leave_till) >= 0)
        UNION ALL
        SELECT 'AbNormal', count(DISTINCT t.emp_id)
        FROM Tran_DeviceAttRec t INNER JOIN employees a ON t.emp_id = a.employee_id AND a.left_date = '1900-01-01'
        WHERE datediff(day, t.Punch_RawDate, getdate()) = 0 AND cast(t.temperature AS float) > 37.5
            AND a.employee_id NOT IN (SELECT employee_id FROM emp_leave_entry WHERE is_approved = 'A'
                AND datediff(day, leave_from, getdate()) >= 0 AND datediff(day, getdate(), leave_till) >= 0)
END
