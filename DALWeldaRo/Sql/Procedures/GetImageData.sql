-- Employee image report (GetReport_DataSet caller 25; table Present_Absent, shown by rpt_emp_image): the
-- employees listed in the table named @strEmpID with their photo (emp_img, from emp_image):
-- @Cond1 IMAGEDATA those with a photo, WITHOUTIMAGE those without, ALL every one.
CREATE PROCEDURE GetImageData
    @strEmpID nvarchar(128), @Cond1 nvarchar(20)
AS
BEGIN
    CREATE TABLE #emp (employee_id int)
    EXEC ('INSERT INTO #emp SELECT employee_id FROM ' + @strEmpID)
    SELECT v.[Employee Code], v.[Employee Name], v.Branch, v.Department, v.Designation, v.Grade, v.[Card No],
        v.[Machine No], c.company_nm AS [Company Name], isnull(c.addressL1, '') + ' ' + isnull(c.addressL2, '') AS Comp_Address,
        i.img_data AS emp_img,
        CASE WHEN isnumeric(v.[Employee Code]) = 1 THEN right(replicate('0', 50) + v.[Employee Code], 49) ELSE v.[Employee Code] END AS row_num
    FROM #emp x INNER JOIN View_Employees v ON v.employee_id = x.employee_id
        INNER JOIN employees e ON e.employee_id = x.employee_id LEFT JOIN company_detail c ON c.id = e.comp_id
        LEFT JOIN emp_image i ON i.employee_id = x.employee_id
    WHERE @Cond1 = 'ALL' OR (@Cond1 = 'IMAGEDATA' AND i.img_data IS NOT NULL)
        OR (@Cond1 = 'WITHOUTIMAGE' AND i.img_data IS NULL)
    ORDER BY row_num
END
