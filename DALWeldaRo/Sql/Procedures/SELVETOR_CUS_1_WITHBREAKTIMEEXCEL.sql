-- In-out with break time (Excel): first and last punch, the break between the second and third punch, hours and status a day.
CREATE PROCEDURE SELVETOR_CUS_1_WITHBREAKTIMEEXCEL
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
BEGIN
    SET NOCOUNT ON
    CREATE TABLE #emp (employee_id int)
    EXEC sp_SelectedEmployees @emp_table
    SELECT v.row_num, DATEDIFF(day, @from_date, v.att_month) + 1 AS status_seq, v.emp_id, v.employee_code AS Emp_code,
        v.card_no AS Card_number, v.employee_name, CONVERT(varchar(10), v.att_month, 103) AS [Date], CONVERT(varchar(5), v.in_time, 108) AS [In Time], CONVERT(varchar(5), v.out_time, 108) AS [Out Time],
        ISNULL(DATEDIFF(minute,
            (SELECT MIN(p.Att_PunchRecDate) FROM Tran_DeviceAttRec p WHERE p.Card_Number = v.card_no AND p.Att_PunchRecDate > v.in_time AND p.Att_PunchRecDate < v.out_time),
            (SELECT MIN(q.Att_PunchRecDate) FROM Tran_DeviceAttRec q WHERE q.Card_Number = v.card_no AND q.Att_PunchRecDate < v.out_time AND q.Att_PunchRecDate >
                (SELECT MIN(p.Att_PunchRecDate) FROM Tran_DeviceAttRec p WHERE p.Card_Number = v.card_no AND p.Att_PunchRecDate > v.in_time AND p.Att_PunchRecDate < v.out_time))), 0) AS [Break (Min)],
        RIGHT('0' + CAST(v.tot_min / 60 AS varchar(5)), 2) + ':' + RIGHT('0' + CAST(v.tot_min % 60 AS varchar(2)), 2) AS [Work Hrs], v.work_status AS Status
    FROM View_EmpAttendance v
    WHERE v.emp_id IN (SELECT employee_id FROM #emp) AND v.att_month >= @from_date AND v.att_month <= @till_date
    ORDER BY v.row_num, v.att_month
END
