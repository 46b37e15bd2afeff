-- Master report of the common masters (GetReport_DataSet caller 11 for the keys it does not query
-- itself, e.g. DEPARTMENT, DESIGNATION, GRADE, LEAVETYPE; table Master): the entries of
-- emp_common_master of tag @Cond1, by name.
CREATE PROCEDURE sp_Get_Master
    @Cond1 nvarchar(50)
AS
BEGIN
    SELECT isnull(id, 0) AS id, isnull(name, '') AS name, isnull(disp_name, '') AS disp_name, isnull(remarks, '') AS remarks
    FROM emp_common_master
    WHERE tag_type = @Cond1
    ORDER BY name
END
