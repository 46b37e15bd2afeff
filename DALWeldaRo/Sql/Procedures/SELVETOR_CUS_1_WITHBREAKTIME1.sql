-- The same rows as SELVETOR_CUS_1_WITHBREAKTIMEEXCEL (the other installation's name for it).
CREATE PROCEDURE SELVETOR_CUS_1_WITHBREAKTIME1
    @emp_table nvarchar(max), @from_date datetime, @till_date datetime, @param int = 0
AS
    EXEC SELVETOR_CUS_1_WITHBREAKTIMEEXCEL @emp_table, @from_date, @till_date, @param
