-- Imports the checked rows of tmpImport (the week-off and shift sheet: Emp_Code, I_WO, II_WO,
-- From_Date, To_Date, Shift) into the shift schedule: each day from From_Date to To_Date gets the
-- row's shift, or shift 101 (weekly off) on the days named in I_WO and II_WO, in place of what the
-- schedule held for that day. Returns one row, msg: empty when imported, otherwise why nothing was.
CREATE PROCEDURE IMPORT_WEEK_OFF
AS
BEGIN
    SET NOCOUNT ON
    DECLARE @msg nvarchar(500), @d datetime, @till datetime
    SET @msg = ''
    SELECT TOP 1 @msg = 'Employee code ' + t.Emp_Code + ' not found' FROM tmpImport t
    WHERE NOT EXISTS (SELECT 1 FROM employees e WHERE e.employee_code = t.Emp_Code)
    IF @msg = ''
        SELECT TOP 1 @msg = 'Shift ' + t.Shift + ' not found' FROM tmpImport t
        WHERE NOT EXISTS (SELECT 1 FROM shift_master m WHERE m.name = t.Shift OR m.disp_name = t.Shift)
    IF @msg = '' AND NOT EXISTS (SELECT 1 FROM tmpImport)
        SET @msg = 'No record to import'
    IF @msg <> ''
    BEGIN
        SELECT @msg AS msg
        RETURN
    END

    CREATE TABLE #day (att_date datetime)
    SELECT @d = MIN(From_Date), @till = MAX(To_Date) FROM tmpImport
    WHILE @d <= @till
    BEGIN
        INSERT INTO #day (att_date) VALUES (@d)
        SET @d = DATEADD(day, 1, @d)
    END

    CREATE TABLE #sched (employee_id int, month_date datetime, shift_id int)
    INSERT INTO #sched (employee_id, month_date, shift_id)
    SELECT e.employee_id, d.att_date,
           CASE WHEN DATENAME(weekday, d.att_date) = t.I_WO OR DATENAME(weekday, d.att_date) = t.II_WO THEN 101
                ELSE (SELECT MIN(m.id) FROM shift_master m WHERE m.name = t.Shift OR m.disp_name = t.Shift) END
    FROM tmpImport t
    INNER JOIN employees e ON e.employee_code = t.Emp_Code
    INNER JOIN #day d ON d.att_date >= t.From_Date AND d.att_date <= t.To_Date

    DELETE FROM emp_shift_schedule
    WHERE EXISTS (SELECT 1 FROM #sched s WHERE s.employee_id = emp_shift_schedule.employee_id AND s.month_date = emp_shift_schedule.month_date)
    INSERT INTO emp_shift_schedule (employee_id, month_date, shift_id, roster_id)
    SELECT employee_id, month_date, shift_id, NULL FROM #sched

    SELECT @msg AS msg
END
