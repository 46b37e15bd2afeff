-- Fills #emp (employee_id), made by the calling report procedure, with the employees it was given:
-- the table named @emp_list (column employee_id), the XML list of <employee_id> elements a caller
-- writes with DataTable.WriteXml, the part after "~" of "TAG~table", or every employee when empty.
CREATE PROCEDURE sp_SelectedEmployees @emp_list nvarchar(max)
AS
BEGIN
    DECLARE @i int, @j int
    IF CHARINDEX('~', @emp_list) > 0 SET @emp_list = SUBSTRING(@emp_list, CHARINDEX('~', @emp_list) + 1, 4000)
    IF ISNULL(@emp_list, '') = ''
        INSERT INTO #emp (employee_id) SELECT employee_id FROM employees
    ELSE IF LEFT(LTRIM(@emp_list), 1) = '<'
    BEGIN
        SET @i = CHARINDEX('<employee_id>', @emp_list)
        WHILE @i > 0
        BEGIN
            SET @j = CHARINDEX('</employee_id>', @emp_list, @i)
            INSERT INTO #emp (employee_id) VALUES (CAST(SUBSTRING(@emp_list, @i + 13, @j - @i - 13) AS int))
            SET @i = CHARINDEX('<employee_id>', @emp_list, @j)
        END
    END
    ELSE
        EXEC ('INSERT INTO #emp (employee_id) SELECT DISTINCT employee_id FROM ' + @emp_list)
END
