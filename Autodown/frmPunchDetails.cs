/*
 * Shows a self-refreshing dashboard of punch records split by body temperature. On load it reads
 * the device list into a checkable grid. On each timer tick or refresh click, it collects the
 * checked device codes, fetches the normal and abnormal punch sets for the picked date range, and
 * renders them as photo list views with pie and bar count charts. The device table Ds_Device is
 * shared by the grid, the search box and the refresh, so Fill_grid must run before
 * func_RefreshGrid. Data access goes through oMvariable, and most query text branches on its
 * strDbtype ("SQL", "ORACLE" or "ACCESS").
 */
using System;
using System.IO;
using System.Xml;
using System.Data;
using System.Drawing;
using System.Diagnostics;
using System.Threading;
using System.Windows.Forms;
using System.Configuration;

namespace Autodown
{
    public partial class frmPunchDetails : System.Windows.Forms.Form
    {
		
        /// <summary>
        /// Holds the application path, the connection string G_ConString and the database type
        /// strDbtype, which decide the query text and the data call each method uses.
        /// </summary>
        private mVariable oMvariable = new mVariable();

        // Delegate 
        public delegateAppendMessage theDelegateAppendMessage;

        private bool stopping = false;
        private ManualResetEvent stoppedEvent = null;

        /// <summary>
        /// Replaced by Grid_Dataset with a new, empty Emp_Punch table on each call.
        /// </summary>
        public DataSet Ds_GridRec;
        /// <summary>
        /// Device list loaded by Fill_grid and bound to dgvDev. Its chk column marks the devices
        /// func_RefreshGrid queries, and its DefaultView carries the search filter. Every reader of
        /// Tables[0] assumes Fill_grid succeeded.
        /// </summary>
        private DataSet Ds_Device;
        /// <summary>
        /// Name of the dgvDev column last entered; while it is null, txt_SearchDev_TextChanged only
        /// recounts and never filters.
        /// </summary>
        private string strFieldNm = null;
        private string strFieldNm_punch = null;
        private string strFieldNm_punchUnverified = null;
        /// <summary>
        /// True only while frmPunchDetails_Load runs, so the CellEnter and chk_All handlers raised
        /// by data binding return early.
        /// </summary>
        private bool blnLoad;
        /// <summary>
        /// Column index saved before a search filter is applied, so the current cell can be put
        /// back in the same column on the first remaining row.
        /// </summary>
        private int vCurCelId;
        private ThreadState watchState;
        public int intCol;
        public int intRow;
        
        /// <summary>
        /// Filled by func_InitializeClientDtls; func_GetPunchDtls reads column 0 as the client id,
        /// 1 as database name, 2 as user name and 4 as catalog alias.
        /// </summary>
        private System.Data.DataTable dt_ClientDtls;
        private System.Data.DataTable dt_DeviceDtls;
        /// <summary>
        /// Normal-temperature result of the latest func_GetPunchDtls call, kept for
        /// btnExport_Click_1.
        /// </summary>
        private System.Data.DataSet ds_PunchDtls;
        private System.Data.DataSet ds_PunchDtlsUnverified;
        /// <summary>
        /// Report range rebuilt by func_GetPunchDtls as yyyy-MM-dd text from the dd/MM/yyyy
        /// pickers.
        /// </summary>
        string s_SelectedDate, s_SelectedDateTo;

        enum ThreadState
        {
            RUNNING = 0,
            STOPPED = 1,
        }

        public delegate void delegateAppendMessage(string message);
        
        public frmPunchDetails()
        {
            InitializeComponent();
        }

        private void btnMinimise_Click(System.Object sender, System.EventArgs e)
        {
            this.WindowState = System.Windows.Forms.FormWindowState.Minimized;
        }
        /// <summary>
        /// Order matters here: the device grid is filled before the first refresh reads Ds_Device,
        /// and blnLoad stays true across Fill_grid so binding events are ignored. An exception,
        /// such as Tables[0] missing when the device load failed, ends in the single message box,
        /// and the timer is then not started.
        /// </summary>
        private void frmPunchDetails_Load(System.Object sender, System.EventArgs e)
        {
            try
            {
                this.blnLoad = true;
                this.oMvariable.strAplPath = System.Windows.Forms.Application.StartupPath + "\\";
                this.oMvariable.G_AplPath = "";
                this.oMvariable.G_AplPath = System.Windows.Forms.Application.StartupPath;
                this.oMvariable.MyAction();

                Fill_grid();
                this.lbl_TotDev.Text = "Total Device : " + this.Ds_Device.Tables[0].Rows.Count;

                this.blnLoad = false;
                this.TB_ControlMain.SelectedTab = this.tp_Punch;
                // The timer starts before the first manual refresh, so refreshes then repeat every
                // 15 seconds until btnExit_Click stops it.
                this.timerControl.Start();
                func_RefreshGrid();
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message.ToString());
            }
        }


        /// <summary>
        /// Builds a fresh, empty Emp_Punch schema of 17 columns in Ds_GridRec, replacing whatever
        /// it held; no rows are added. Emp_Img is typed byte[] so one photo blob can be stored per
        /// punch.
        /// </summary>
        public void Grid_Dataset()
        {
            try
            {
                Ds_GridRec = new System.Data.DataSet();
                System.Data.DataTable myTable = new System.Data.DataTable("Emp_Punch");
                myTable.Columns.Add("AdmissionNo", System.Type.GetType("System.String"));
                myTable.Columns.Add("Card_No", System.Type.GetType("System.String"));
                myTable.Columns.Add("Stu_Name", System.Type.GetType("System.String"));
                myTable.Columns.Add("Class", System.Type.GetType("System.String"));
                myTable.Columns.Add("Punch_Time", System.Type.GetType("System.DateTime"));
                myTable.Columns.Add("punchdown_time", System.Type.GetType("System.DateTime"));
                myTable.Columns.Add("dev_code", System.Type.GetType("System.Int32"));
                myTable.Columns.Add("vehicle_name", System.Type.GetType("System.Int32"));
                myTable.Columns.Add("User_type", System.Type.GetType("System.String"));
                myTable.Columns.Add("device_installed", System.Type.GetType("System.String"));
                myTable.Columns.Add("org_name", System.Type.GetType("System.String"));
                myTable.Columns.Add("db_nm", System.Type.GetType("System.String"));
                myTable.Columns.Add("punch_date_time", System.Type.GetType("System.DateTime"));
                myTable.Columns.Add("Branch_name", System.Type.GetType("System.Int32"));
                myTable.Columns.Add("Dev_Name", System.Type.GetType("System.Int32"));
                myTable.Columns.Add("designation", System.Type.GetType("System.String"));
                myTable.Columns.Add("Emp_Img", System.Type.GetType("System.Byte[]"));
                Ds_GridRec.Tables.Add(myTable);
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message.ToString());
            }
        }
        
        
        private void NotifyIcon1_MouseDoubleClick(System.Object sender, System.Windows.Forms.MouseEventArgs e)
        {
        }
        
        /// <summary>
        /// After confirmation the timer is stopped first, so no further tick-driven refresh runs
        /// while the form closes.
        /// </summary>
        private void btnExit_Click(System.Object sender, System.EventArgs e)
        {
            try
            {
                if (MessageBox.Show("Do you want to exit?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) 
                    == System.Windows.Forms.DialogResult.Yes)
                {
                    this.timerControl.Stop();
                    this.Close();
                }
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message.ToString());
            }
        }

        /// <summary>
        /// Loads the client list from SP_GET_CLIENT_DETAILS into dt_ClientDtls, which
        /// func_GetPunchDtls needs whenever it gets a client id above 0. Errors are swallowed; if
        /// the data call itself throws, dt_ClientDtls keeps its previous value.
        /// </summary>
        private void func_InitializeClientDtls()
        {
            string strQry = null;
            System.Data.DataSet DS_MaxPunch = null;

            strQry = "Exec [SP_GET_CLIENT_DETAILS]";

            try
            {
                DS_MaxPunch = this.oMvariable.GetdataSetLocal(strQry, this.oMvariable.G_ConString);

                dt_ClientDtls = new System.Data.DataTable();
                dt_ClientDtls = DS_MaxPunch.Tables[0];
                int datacount = DS_MaxPunch.Tables[0].Rows.Count;
            }
            catch (Exception ex)
            {
            }

        }
		
		private void btn_Go_Click(System.Object sender, System.EventArgs e)
		{
            // Switches to the punch tab before refreshing, so the results are on screen when they
            // arrive.
            this.TB_ControlMain.SelectedTab = this.tp_Punch;
            func_RefreshGrid();
		}
		
		/// <summary>
		/// Turns the checked devices into a filter argument, then reloads both punch lists and both
		/// charts. The client code stays 0, so func_GetPunchDtls uses G_ConString here.
		/// </summary>
		private void func_RefreshGrid()
		{
            long vClientCode = 0;
            var vDevCheck = "";

            System.Data.DataTable dt = new System.Data.DataTable();
            System.Data.DataTable Ds_DeviceFiltered = new System.Data.DataTable();
            
            // Commits pending edits, including checkbox changes made in dgvDev, before the table
            // is copied and filtered on chk.
            Ds_Device.AcceptChanges();

            // Copy gives a table whose DefaultView has no search filter. Devices hidden by
            // txt_SearchDev are therefore still included when checked; only chk=1 limits the set,
            // and ToTable(true, ...) keeps each dev_code once.
            Ds_DeviceFiltered = Ds_Device.Tables[0].Copy();
            Ds_DeviceFiltered.DefaultView.RowFilter = "chk=1";
            dt = Ds_DeviceFiltered.DefaultView.ToTable(true, "dev_code");
            // With nothing checked the refresh stops here. Because the timer calls this method
            // too, the prompt comes back on every tick until a device is checked.
            if (dt.Rows.Count <= 0) {
                MessageBox.Show("Please select device", "Required", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            // The table name becomes the element name in the XML written below.
            dt.TableName = "tbldev";
            
			// SQL Server receives the device list as an XML document. The other engines get a
			// quoted, comma-separated list for an IN clause, e.g. codes 3 and 7 give '3','7' once
			// the trailing comma is removed.
			if (oMvariable.strDbtype == "SQL")
			{
                using (StringWriter sw0 = new StringWriter())
                {
                    dt.WriteXml(sw0);
                    vDevCheck = sw0.ToString();
                }
			}
			else
			{
                vDevCheck = "";
                foreach (System.Data.DataRow I in dt.Rows) {
                    vDevCheck = vDevCheck + "\'" + SqlLiteral(I[0].ToString()) + "\',";
                }
                vDevCheck = vDevCheck.Remove(vDevCheck.Length - 1);
			}

			try
			{
                // vClientCode is 0, which makes func_GetPunchDtls fall back to the default
                // connection string.
                func_GetPunchDtls(Convert.ToInt32(vClientCode), vDevCheck);
                if (oMvariable.strDbtype == "SQL")
                {
                    // The SQL chart query is fixed; LoadChartData would replace it with the same
                    // call for SQL and ORACLE anyway.
                    string p_ChartQry = "exec sp_LoadChartAtt 4";
                    LoadChartData(this.ChartPie, p_ChartQry, "SQL", MSChart20Lib.VtChChartType.VtChChartType2dPie);
                    LoadChartData(this.axMSChartBar, p_ChartQry, "SQL", MSChart20Lib.VtChChartType.VtChChartType2dBar);
                }
                else
                {
                    // Counts distinct employees with a punch today at or below 37.5 as Normal, and
                    // above 37.5 as AbNormal. Only employees whose left_date equals the fixed date
                    // in the query, and who have no approved leave covering today, are counted.
                    // The objName and ObjCnt aliases are the fields LoadChartData reads.
                    string p_ChartQry = "select 'Normal' as objName,count(M.emp_id ) as ObjCnt  from employees a  inner join (select distinct emp_id from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= Format (Date(), 'dd/MM/yyyy') and temperature <=37.5 )  as M  on (M.emp_id=a.employee_id and cdate(a.left_date) =cdate('01-01-1900'))  where a.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<=  cdate(Format (Date(), 'Short Date'))  and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date') )) union all select 'AbNormal' as objName,count(M.emp_id ) as ObjCnt  from employees a  inner join (select distinct emp_id from tran_DeviceAttRec where Format (Punch_RawDate, 'dd/MM/yyyy')= Format (Date(), 'dd/MM/yyyy') and temperature >37.5 ) as M on (M.emp_id=a.employee_id and cdate(a.left_date) =cdate('01-01-1900'))  where a.employee_id not in (select employee_id from emp_leave_entry where is_approved='A' and cdate(leave_from)<=  cdate(Format (Date(), 'Short Date'))  and  cdate(leave_till)>=cdate(Format (Date(), 'Short Date') ))";
                    LoadChartData(this.ChartPie, p_ChartQry, oMvariable.strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dPie);
                    LoadChartData(this.axMSChartBar, p_ChartQry, oMvariable.strDbtype, MSChart20Lib.VtChChartType.VtChChartType2dBar);
                }
			}
			catch (Exception ex)
			{
                if (!ex.Message.Contains("Input string was not in a correct format."))
                {
                    MessageBox.Show(ex.Message, "Error");
                }
			}
		}
		
		private void cmb_Client_SelectedIndexChanged(System.Object sender, System.EventArgs e)
		{
		}
		
		private void cmb_Device_SelectedIndexChanged(System.Object sender, System.EventArgs e)
		{
		}

        /// <summary>
        /// Loads a client's devices into dt_DeviceDtls. When any exist, binds them to cmb_Device
        /// with an extra first row "All" whose Dev_Code is -1, selected by default. With no rows
        /// the combo keeps its previous data source.
        /// </summary>
        public void func_GetDevicesDtls(int p_clientId)
        {
            string p_strQry = null;
            System.Data.DataSet p_DsLocation = null;
            p_strQry = "Exec [SP_GET_CLIENT_DEVICES] " + p_clientId;

            try
            {
                p_DsLocation = this.oMvariable.GetdataSetLocal(p_strQry, this.oMvariable.G_ConString);
                dt_DeviceDtls = new System.Data.DataTable();
                this.dt_DeviceDtls = p_DsLocation.Tables[0];
                if (p_DsLocation.Tables[0].Rows.Count > 0)
                {
                    System.Data.DataRow dr = p_DsLocation.Tables[0].NewRow();
                    dr["Dev_Code"] = "-1";
                    dr["display"] = "All";
                    // The All row goes into the same table object that dt_DeviceDtls references,
                    // so dt_DeviceDtls gains it as well.
                    p_DsLocation.Tables[0].Rows.InsertAt(dr, 0);
                    this.cmb_Device.DataSource = p_DsLocation.Tables[0];
                    cmb_Device.ValueMember = "Dev_Code";
                    cmb_Device.DisplayMember = "display";
                    cmb_Device.SelectedIndex = 0;
                }
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message);
            }
        }
        /// <summary>
        /// Resolves a connection string, converts the picker dates, runs the normal and abnormal
        /// queries and rebuilds both list views. Returns false when no connection string is found
        /// or any step throws; otherwise returns true, even when both results are empty.
        /// </summary>
        public bool func_GetPunchDtls(int p_clientId, string p_Device_code)
        {
            string p_strQry = null;
            string p_NormalDataQry = null;
            string p_AbnormalDataQry = null;
            
            string p_IP = null;
            string p_DBName = null;
            string p_DBAlias = null;
            string p_DBConectString = null;
            
            p_strQry = "";
            p_NormalDataQry = "";
            p_AbnormalDataQry = "";

            p_IP = "";
            p_DBName = "";
            p_DBAlias = "";
            p_DBConectString = "";


            // Client ids above 0 are looked up in dt_ClientDtls, and when several rows match, the
            // last one wins. Zero or negative ids use the default connection.
            if (p_clientId > 0)
            {
                
                foreach (System.Data.DataRow dr in this.dt_ClientDtls.Rows)
                {
                    if (p_clientId == System.Convert.ToInt32(dr[0].ToString()))
                    {
                        p_IP = "203.0.113.10";
                        p_DBName = dr[1].ToString();
                        string p_UserName = dr[2].ToString();
                        string p_PWD = "DB_PASSWORD_PLACEHOLDER";
                        p_DBAlias = dr[4].ToString();
                        p_DBConectString = "server=" + p_IP + ";Initial Catalog=" + p_DBAlias + ";User ID=" + p_UserName + ";Password=" + p_PWD + ";Integrated Security=false;";
                    }
                }
            }
            else
            {
                p_DBConectString = this.oMvariable.G_ConString;
            }
            // Also reached with an empty string when a positive id has no matching row in
            // dt_ClientDtls.
            if (string.IsNullOrEmpty(p_DBConectString))
            {
                MessageBox.Show("No details found for this client", "Error");
                return false;
            }
            
            System.Data.DataSet p_dsPunch = null;
            System.Data.DataSet p_dsPunchUnverifed = null;
            // The pickers use the custom format dd/MM/yyyy, so Text has day at 0, month at 3 and
            // year at 6. The parts are rejoined as yyyy-MM-dd, so DD/MM/YYYY becomes YYYY-MM-DD; a
            // different picker format would make Substring pick the wrong parts or throw.
            string p_strFromDt = this.dtp_ReportDate.Text;
            this.s_SelectedDate = p_strFromDt.Substring(6, 4);
            this.s_SelectedDate = this.s_SelectedDate + "-" + p_strFromDt.Substring(3, 2);
            this.s_SelectedDate = this.s_SelectedDate + "-" + p_strFromDt.Substring(0, 2);
            p_strFromDt = this.s_SelectedDate;
            string p_strToDt = this.dtp_ReportDateTo.Text;
            this.s_SelectedDateTo = p_strToDt.Substring(6, 4);
            this.s_SelectedDateTo = this.s_SelectedDateTo + "-" + p_strToDt.Substring(3, 2);
            this.s_SelectedDateTo = this.s_SelectedDateTo + "-" + p_strToDt.Substring(0, 2);
            p_strToDt = this.s_SelectedDateTo;
            try
            {
                if (this.oMvariable.strDbtype == "SQL")
                {
                    // The device argument is the XML built by func_RefreshGrid, with single quotes
                    // doubled by SqlLiteral like the database names. The dates are inserted
                    // exactly as built above.
                    p_NormalDataQry = "Exec [SP_PUNCH_REPORT_NORMAL] '" + SqlLiteral(p_Device_code) + "','" + p_strFromDt + "','" + p_strToDt + "','" + SqlLiteral(p_DBName) + "','" + SqlLiteral(p_DBAlias) + "'";
                    p_dsPunch = this.oMvariable.GetdataSetLocal(p_NormalDataQry, p_DBConectString);

                    p_AbnormalDataQry = "Exec [SP_PUNCH_REPORT_ABNORMAL] '" + SqlLiteral(p_Device_code) + "','" + p_strFromDt + "','" + p_strToDt + "','" + SqlLiteral(p_DBName) + "','" + SqlLiteral(p_DBAlias) + "'";
                    p_dsPunchUnverifed = this.oMvariable.GetdataSetLocal(p_AbnormalDataQry, p_DBConectString);
                }
                else if (oMvariable.strDbtype == "ACCESS")
                {
                    // Access returns at most five rows per set, newest first. The range runs from
                    // the start date up to one day after the end date, so the whole end day is
                    // covered, and temperatures up to 37 count as normal. Missing employee fields
                    // show as 'NA'. p_Device_code goes into the IN list unquoted because it
                    // already carries its own quotes.
                    p_strQry = "select Top 5 iif(isnull(emp.employee_code),\'NA\',emp.employee_code) as AdmissionNo, iif(isnull(emp.card_no),\'NA\',emp.card_no)  as card_no,  iif(isnull(emp.employee_fname),\'NA\',employee_fname) +\' \' +iif(isnull(emp.employee_lname),\'NA\',employee_lname) as stu_name,iif(isnull(emp.gender),\'NA\',gender) as Gender,  iif(isnull(empc.name),\'NA\',empc.name) as Class,  format(att.att_punchRecDate,\'dd/mm/yyyy hh:mm:ss\') as punch_time,  att.Dev_Id as dev_code, \'NA\' as vehicle_name ,\'EMPLOYEE\' as User_type ,\'NA\' AS device_installed,\'NA\' as org_name,  \'NA\' as db_nm,format(att.att_punchdownDate,\'dd/mm/yyyy hh:mm:ss\') as punchdown_time,att.att_punchRecDate as punch_date_time,  iif(isnull(bm.name),\'NA\',bm.name) as Branch_name,di.Dev_Name as Dev_Name,iif(isnull(empDesig.name),\'NA\',empDesig.name) as designation,iif(str(att.temperature)>\'90\',str(att.temperature) & \'°\' & \'F\',str(att.temperature) & \'°\' & \'C\') as temperature,att.Punch_Img as Emp_Img from (((((tran_deviceattrec as att  inner join Device_info di on (att.Dev_Id= di.dev_code))  left join employees as emp on (att.Card_Number = emp.Card_no))  left join emp_common_master as empc on (emp.department_id=empc.id and empc.tag_type=\'DEPARTMENT\'))  left join emp_common_master empDesig on (emp.designation_id=empDesig.id and empDesig.tag_type=\'DESIGNATION\'))  left join branch_master bm on (emp.branch_id = bm.id))  where (att_punchrecdate between cdate(\'" + p_strFromDt + "\') and  dateadd(\'d\',1,cdate(\'" + p_strToDt + "\')) and  att.Dev_Id in (" + p_Device_code + ") and att.temperature <= 37 )  order by att.att_punchRecDate desc";
                    p_dsPunch = oMvariable.GetdataSet(p_strQry);
                    // Same query as above with the opposite condition, temperature above 37.
                    p_strQry = " select Top 5 iif(isnull(emp.employee_code),\'NA\',emp.employee_code) as AdmissionNo, iif(isnull(emp.card_no),\'NA\',emp.card_no)  as card_no,  iif(isnull(emp.employee_fname),\'NA\',employee_fname) +\' \' +iif(isnull(emp.employee_lname),\'NA\',employee_lname) as stu_name,iif(isnull(emp.gender),\'NA\',gender) as Gender,  iif(isnull(empc.name),\'NA\',empc.name) as Class,  format(att.att_punchRecDate,\'dd/mm/yyyy hh:mm:ss\') as punch_time,  att.Dev_Id as dev_code, \'NA\' as vehicle_name ,\'EMPLOYEE\' as User_type ,\'NA\' AS device_installed,\'NA\' as org_name,  \'NA\' as db_nm,format(att.att_punchdownDate,\'dd/mm/yyyy hh:mm:ss\') as punchdown_time,att.att_punchRecDate as punch_date_time,  iif(isnull(bm.name),\'NA\',bm.name) as Branch_name,di.Dev_Name as Dev_Name,iif(isnull(empDesig.name),\'NA\',empDesig.name) as designation,iif(str(att.temperature)>\'90\',str(att.temperature) & \'°\' & \'F\',str(att.temperature) & \'°\' & \'C\') as temperature,att.Punch_Img as Emp_Img  from (((((tran_deviceattrec as att  inner join Device_info di on (att.Dev_Id= di.dev_code))  left join employees as emp on (att.Card_Number = emp.Card_no))  left join emp_common_master as empc on (emp.department_id=empc.id and empc.tag_type=\'DEPARTMENT\'))  left join emp_common_master empDesig on (emp.designation_id=empDesig.id and empDesig.tag_type=\'DESIGNATION\'))  left join branch_master bm on (emp.branch_id = bm.id))  where (att_punchrecdate between cdate(\'" + p_strFromDt + "\') and  dateadd(\'d\',1,cdate(\'" + p_strToDt + "\')) and  att.Dev_Id in (" + p_Device_code + ") and att.temperature >37   )  order by att.att_punchRecDate desc  ";
                    p_dsPunchUnverifed = this.oMvariable.GetdataSet(p_strQry);
                }
                // If strDbtype matched neither branch, both result sets are still null, so the
                // next line throws into the catch and the method returns false.
                this.ds_PunchDtls = p_dsPunch;
                this.LblTotalRecords.Text = "Total Rec.: " + p_dsPunch.Tables[0].Rows.Count.ToString();
                this.LblTotalNormalRecords.Text = "Normal Temperature Rec.: " + p_dsPunch.Tables[0].Rows.Count.ToString();
                this.LblTotalAbnormalRecords.Text = "Abnormal Temperature Rec.: " + p_dsPunchUnverifed.Tables[0].Rows.Count.ToString();
                // Both lists are cleared on every call, so a refresh that finds no rows leaves
                // them empty.
                this.listViewNormal.Items.Clear();
                this.listViewAbNormal.Items.Clear();
                // Only a non-empty result sets the view mode, image list and font; an empty result
                // leaves the cleared list with its earlier settings.
                if (p_dsPunch.Tables[0].Rows.Count > 0)
                {
                    
                    this.listViewNormal.View = System.Windows.Forms.View.Tile;
                    this.listViewNormal.Sorting = System.Windows.Forms.SortOrder.Ascending;
                    // Each row must add exactly one image, in row order, because the item uses its
                    // row number i as its image index. The catch below keeps that count when a
                    // photo is missing or unreadable.
                    System.Windows.Forms.ImageList ilNormal = new System.Windows.Forms.ImageList();
                    ilNormal.ImageSize = new System.Drawing.Size(125, 160);
                    this.listViewNormal.Columns.Add("Item Column", -2, System.Windows.Forms.HorizontalAlignment.Left);

                    for (int i = 0; i < p_dsPunch.Tables[0].Rows.Count; i++)
                    {
                        System.Data.DataRow empPhotoRow = p_dsPunch.Tables[0].Rows[i];
                        string itemLblNormal = string.Empty;
                        itemLblNormal = "Emp ID:" + p_dsPunch.Tables[0].Rows[i]["AdmissionNo"].ToString();
                        System.Windows.Forms.ListViewItem listItemNormal = new System.Windows.Forms.ListViewItem(itemLblNormal, i);
                        listItemNormal.ForeColor = System.Drawing.Color.White;
                        listItemNormal.SubItems.Add(new System.Windows.Forms.ListViewItem.ListViewSubItem(listItemNormal, "Name :" + p_dsPunch.Tables[0].Rows[i]["stu_name"].ToString()));
                        listItemNormal.SubItems.Add(new System.Windows.Forms.ListViewItem.ListViewSubItem(listItemNormal, "Temperature :" + p_dsPunch.Tables[0].Rows[i]["Temperature"].ToString()));
                        listItemNormal.SubItems.Add(new System.Windows.Forms.ListViewItem.ListViewSubItem(listItemNormal, "Punch Time :" + p_dsPunch.Tables[0].Rows[i]["punch_time"].ToString()));
                        this.listViewNormal.Items.AddRange(new System.Windows.Forms.ListViewItem[] { listItemNormal });
                        try
                        {
                            // A DBNull photo fails the cast and bad bytes fail FromStream; either
                            // way the gender-based fallback picture is added instead.
                            byte[] Normalbytes = (byte[])p_dsPunch.Tables[0].Rows[i]["Emp_Img"];
                            ilNormal.Images.Add(System.Drawing.Image.FromStream(new System.IO.MemoryStream(Normalbytes)));
                        }
                        catch (Exception exNormal)
                        {
                            // Only "Female" selects the woman picture; "Male", "NA" and any other
                            // text get the user picture. The resource image is round-tripped
                            // through a byte array into a new Image.
                            if (p_dsPunch.Tables[0].Rows[i]["Gender"].ToString() == "Male")
                            {
                                System.Drawing.Image img = CyviRel.Properties.Resources.user;
                                byte[] bytes = (byte[])new ImageConverter().ConvertTo(img, typeof(byte[]));
                                ilNormal.Images.Add(System.Drawing.Image.FromStream(new System.IO.MemoryStream(bytes)));
                            }
                            else if (p_dsPunch.Tables[0].Rows[i]["Gender"].ToString() == "Female")
                            {
                                System.Drawing.Image img = CyviRel.Properties.Resources.woman;
                                byte[] bytes = (byte[])new ImageConverter().ConvertTo(img, typeof(byte[]));
                                ilNormal.Images.Add(System.Drawing.Image.FromStream(new System.IO.MemoryStream(bytes)));
                            }
                            else
                            {
                                System.Drawing.Image img = CyviRel.Properties.Resources.user;
                                byte[] bytes = (byte[])new ImageConverter().ConvertTo(img, typeof(byte[]));
                                ilNormal.Images.Add(System.Drawing.Image.FromStream(new System.IO.MemoryStream(bytes)));
                            }
                        }
                    }
                    // The image list is attached after the loop, once it holds one image per item.
                    this.listViewNormal.LargeImageList = ilNormal;
                    this.listViewNormal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
                    this.listViewNormal.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid;
                    this.listViewNormal.Font = new System.Drawing.Font("Verdana", 10, System.Drawing.FontStyle.Bold);

                }
                if (p_dsPunchUnverifed.Tables[0].Rows.Count > 0)
                {
                    
                    this.listViewAbNormal.View = System.Windows.Forms.View.LargeIcon;
                    this.listViewAbNormal.CheckBoxes = false;
                    this.listViewAbNormal.FullRowSelect = true;
                    this.listViewAbNormal.GridLines = true;
                    this.listViewAbNormal.Sorting = System.Windows.Forms.SortOrder.Ascending;

                    System.Windows.Forms.ImageList ilAbNormal = new System.Windows.Forms.ImageList();
                    ilAbNormal.ImageSize = new System.Drawing.Size(175, 200);
                    this.listViewAbNormal.Columns.Add("Item Column", -2, System.Windows.Forms.HorizontalAlignment.Left);
                    for (int i = 0; i < p_dsPunchUnverifed.Tables[0].Rows.Count; i++)
                    {
                        System.Data.DataRow empPhotoRow = p_dsPunchUnverifed.Tables[0].Rows[i];
                        string itemLblAbNormal = string.Empty;
                        // Abnormal items carry all four fields in the item text, separated by new
                        // lines, instead of as sub-items like the normal list.
                        itemLblAbNormal = "Emp ID:" + p_dsPunchUnverifed.Tables[0].Rows[i]["AdmissionNo"].ToString() + System.Environment.NewLine + "Name :" + p_dsPunchUnverifed.Tables[0].Rows[i]["stu_name"].ToString() + System.Environment.NewLine + "Temperature :" + p_dsPunchUnverifed.Tables[0].Rows[i]["Temperature"].ToString() + System.Environment.NewLine + " Punch Time :" + p_dsPunchUnverifed.Tables[0].Rows[i]["punch_time"].ToString();
                        System.Windows.Forms.ListViewItem listItemAbNormal = new System.Windows.Forms.ListViewItem(itemLblAbNormal, i);
                        listItemAbNormal.ForeColor = System.Drawing.Color.White;
                        this.listViewAbNormal.Items.AddRange(new System.Windows.Forms.ListViewItem[] { listItemAbNormal });
                        // Same one-image-per-row rule as the normal list, with a larger 175 by 200
                        // image size.
                        try
                        {
                            byte[] AbNormalbytes = (byte[])p_dsPunchUnverifed.Tables[0].Rows[i]["Emp_Img"];
                            ilAbNormal.Images.Add(System.Drawing.Image.FromStream(new System.IO.MemoryStream(AbNormalbytes)));
                        }
                        catch (Exception exAbnormal)
                        {
                            if (p_dsPunchUnverifed.Tables[0].Rows[i]["Gender"].ToString() == "Male")
                            {
                                System.Drawing.Image img = CyviRel.Properties.Resources.user;
                                byte[] bytes = (byte[])new ImageConverter().ConvertTo(img, typeof(byte[]));
                                ilAbNormal.Images.Add(System.Drawing.Image.FromStream(new System.IO.MemoryStream(bytes)));
                            }
                            else if (p_dsPunchUnverifed.Tables[0].Rows[i]["Gender"].ToString() == "Female")
                            {
                                System.Drawing.Image img = CyviRel.Properties.Resources.woman;
                                byte[] bytes = (byte[])new ImageConverter().ConvertTo(img, typeof(byte[]));
                                ilAbNormal.Images.Add(System.Drawing.Image.FromStream(new System.IO.MemoryStream(bytes)));
                            }
                            else
                            {
                                System.Drawing.Image img = CyviRel.Properties.Resources.user;
                                byte[] bytes = (byte[])new ImageConverter().ConvertTo(img, typeof(byte[]));
                                ilAbNormal.Images.Add(System.Drawing.Image.FromStream(new System.IO.MemoryStream(bytes)));
                            }
                        }
                    }
                    this.listViewAbNormal.LargeImageList = ilAbNormal;
                    this.listViewAbNormal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
                    this.listViewAbNormal.HotTracking = true;
                    this.listViewAbNormal.Font = new System.Drawing.Font("Verdana", 10, System.Drawing.FontStyle.Bold);
                    this.listViewAbNormal.Dock = System.Windows.Forms.DockStyle.Fill;
                }
                return true;
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message);
                return false;
            }
        }

        /// <summary>
        /// Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. ab'c
        /// becomes ab''c; null becomes an empty string.
        /// </summary>
        private static string SqlLiteral(string value)
        {
            return (value ?? "").Replace("'", "''");
        }
		
		private void dtp_ReportDate_ValueChanged(System.Object sender, System.EventArgs e)
		{
		}

		private void btnExport_Click(System.Object sender, System.EventArgs e)
		{
		}

		
		/// <summary>
		/// Releases a COM wrapper through Marshal.ReleaseComObject and then forces a garbage
		/// collection in every case, even when the release throws. Setting obj to null changes only
		/// this parameter, not the caller's variable.
		/// </summary>
		private void releaseObject(object obj)
		{
			try
			{
				System.Runtime.InteropServices.Marshal.ReleaseComObject(obj);
				obj = null;
			}
			catch (Exception ex)
			{
				obj = null;
			}
			finally
			{
				System.GC.Collect();
			}
		}
		
		/// <summary>
		/// Kills every running process with the given name, then waits for each to exit while
		/// pumping UI messages with DoEvents. The form keeps repainting, but the call does not
		/// return until all of them have ended.
		/// </summary>
		public void KillProcessByName(string psProcessName)
		{
			foreach (Process loProcess in Process.GetProcessesByName(psProcessName))
			{
				if (loProcess.HasExited == false)
				{
					loProcess.Kill();
				}
				while (loProcess.HasExited == false)
				{
					System.Windows.Forms.Application.DoEvents();
				}
			}
		}

        private void btnRefresh_Click(object sender, EventArgs e)
        {
            func_RefreshGrid();
            
        }

        private void btnMinimise_Click_1(object sender, EventArgs e)
        {
            WindowState = FormWindowState.Minimized;
        }

        private void cmb_Client_SelectedIndexChanged_1(object sender, EventArgs e)
        {
        }

        private void cmb_Device_SelectedIndexChanged_1(object sender, EventArgs e)
        {
        }

        private void dtp_ReportDate_ValueChanged_1(object sender, EventArgs e)
        {
        }

        private void btn_Go_Click_1(object sender, EventArgs e)
        {
		}
		
		/// <summary>
		/// Removes nine columns from the table held in ds_PunchDtls itself, not from a copy, so the
		/// stored result lacks them until the next refresh replaces it. A second call, or a call
		/// before any refresh, throws inside the try and is ignored.
		/// </summary>
		private void btnExport_Click_1(object sender, EventArgs e)
		{
                try
                {
                    DataTable dt = this.ds_PunchDtls.Tables[0];
                    dt.Columns.Remove("AdmissionNo");
                    dt.Columns.Remove("dev_code");
                    dt.Columns.Remove("vehicle_name");
                    dt.Columns.Remove("user_type");
                    dt.Columns.Remove("device_installed");
                    dt.Columns.Remove("org_name");
                    dt.Columns.Remove("db_nm");
                    dt.Columns.Remove("punchdown_time");
                    dt.Columns.Remove("punch_date_time");
                }
                catch (Exception ex)
                {
                }
		}
		
		private void btnRefresh_Click_1(object sender, EventArgs e)
		{
			func_RefreshGrid();
		}
		
		/// <summary>
		/// Unlike btnExit_Click, this handler closes without stopping timerControl first.
		/// </summary>
		private void btnExit_Click_1(object sender, EventArgs e)
		{
			try
			{
                if (MessageBox.Show("Do you want to exit?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) 
                    == System.Windows.Forms.DialogResult.Yes)
				{
					this.Close();
				}
			}
			catch (Exception ex)
			{
                System.Windows.Forms.MessageBox.Show(ex.Message.ToString());
			}
		}

		private void txtSearch_TextChanged_1(object sender, EventArgs e)
		{
		}

		/// <summary>
		/// Moves the selected cell of the given grid with the arrow keys while focus stays in the
		/// search box. Left and Right act only while the box is empty, and Up and Down act always.
		/// Other keys and an empty grid return at once.
		/// </summary>
		public void GridCol_TextSerch(System.Windows.Forms.TextBox txtSearcnTextBoxName, CustomGridView.CustomGridView.CustomGridView dgv_SearchGridName, KeyEventArgs e)
		{
			try
			{
				if (e.KeyCode != Keys.Right && e.KeyCode != Keys.Left && e.KeyCode != Keys.Up && e.KeyCode != Keys.Down)
				{
					return;
				}
				
				System.Windows.Forms.TextBox txtSearchBox = txtSearcnTextBoxName;
				CustomGridView.CustomGridView.CustomGridView dgvGrid = dgv_SearchGridName;
				
				if (dgvGrid.RowCount == 0)
				{
					return;
				}
				
				int iRow = 0;
				int iCol = 0;
				int iNextCol = 0;
				int iNextRow = 0;
				
				// iRow and iCol are the last valid row and column indexes; each move starts from
				// the grid's current cell.
				iRow = dgvGrid.Rows.Count - 1;
				iCol = dgvGrid.Columns.Count - 1;
				iNextRow = dgvGrid.CurrentRow.Index;
				iNextCol = dgvGrid.CurrentCell.ColumnIndex;
				
				
				if (e.KeyCode == Keys.Left)
				{
					// Hidden columns are skipped. With the current cell in column 3 and column 2
					// hidden, the loop moves iNextCol to 2, finds column 1 visible and selects
					// column 1. If every column to the left is hidden, the loop reaches 0 and
					// returns without a move.
					if (txtSearchBox.Text.Trim() == string.Empty & iNextCol > 0)
					{
						if (!dgvGrid.Rows[iNextRow].Cells[iNextCol - 1].Visible)
						{
							while (!dgvGrid.Rows[iNextRow].Cells[iNextCol - 1].Visible)
							{
								iNextCol = iNextCol - 1;
								if (iNextCol == 0)
								{
									return;
								}
							}
						}
						
						
						dgvGrid[iNextCol - 1, iNextRow].Selected = true;
						// Focus goes to the grid and straight back to the box, so further keys
						// still reach the search box.
						dgvGrid.Focus();
						txtSearchBox.Focus();
					}
					
				}
				else if (e.KeyCode == Keys.Right)
				{
					// Mirror of the Left case: hidden columns to the right are skipped, and
					// reaching the last column iCol returns without a move.
					if (txtSearchBox.Text.Trim() == string.Empty & iNextCol < iCol)
					{
						if (!dgvGrid.Rows[iNextRow].Cells[iNextCol + 1].Visible)
						{
							while (!dgvGrid.Rows[iNextRow].Cells[iNextCol + 1].Visible)
							{
								iNextCol = iNextCol + 1;
								if (iNextCol == iCol)
								{
									return;
								}
							}
						}
						
						
						dgvGrid[iNextCol + 1, iNextRow].Selected = true;
						dgvGrid.Focus();
						txtSearchBox.Focus();
					}
					
				}
				else if (iRow > 0 & e.KeyCode == Keys.Up & iNextRow > 0)
				{
					
					// Up and Down need at least two rows, stay inside 0 to iRow and keep the
					// current column.
					dgvGrid[iNextCol, iNextRow - 1].Selected = true;
					dgvGrid.Focus();
					txtSearchBox.Focus();
					
				}
				else if (iRow > 0 & e.KeyCode == Keys.Down & iNextRow < iRow)
				{
					
					dgvGrid[iNextCol, iNextRow + 1].Selected = true;
					dgvGrid.Focus();
					txtSearchBox.Focus();
					
				}
			}
			catch (Exception ex)
			{
				System.Windows.Forms.MessageBox.Show(ex.Message);
			}
		}

		/// <summary>
		/// Echoes keys typed on a grid into txtSearch. Tab (9) and Escape (27) are ignored and
		/// Enter (13) does nothing. Backspace (8) removes the last character when there is one, and
		/// any other character is appended.
		/// </summary>
		private void dgvPunch_KeyPress_1(object sender, KeyPressEventArgs e)
		{
			try
			{
				int iTextLen = 0;
				iTextLen = txtSearch.Text.Length;
				
				if (e.KeyChar == (char)9 || e.KeyChar == (char)27)
				{
					return;
				}
				
				if (e.KeyChar == (char)13) // Enter
				{
				}
				else if (e.KeyChar == (char)8) // Back Space
				{
					if (iTextLen > 0)
					{
						txtSearch.Text = txtSearch.Text.Substring(0, iTextLen - 1);
					}
				}
				else
				{
					txtSearch.Text = txtSearch.Text + e.KeyChar;
				}
				
				
			}
			catch (Exception ex)
			{
				System.Windows.Forms.MessageBox.Show(ex.Message);
			}
		}
		
		/// <summary>
		/// Loads the device list into Ds_Device and binds it to dgvDev. Every row starts with chk =
		/// 1, so all listed devices are selected for the first refresh.
		/// </summary>
		public void Fill_grid()
		{
			this.Ds_Device = new DataSet();
			
			try
			{
            // Only the exact text "False" limits the list to devices of type 'Face With
            // Temperature'. Any other value, including a missing key, lists all devices, and the
            // header text follows the same choice.
            string p_Device_State_In_Mgmt_Screen = ConfigurationManager.AppSettings["LOAD_ALL_DEVICE"];
				
				// SQL and ORACLE share one query run through GetdataSetLocal with G_ConString.
				// ACCESS uses GetdataSet, trims the text fields and orders by clng of Dev_Code so
				// the order is numeric. Any other type leaves Ds_Device without tables, and
				// Tables[0] below throws into the catch.
				switch (this.oMvariable.strDbtype.ToUpper())
				{
					case "SQL":
						case "ORACLE":
						
						if (p_Device_State_In_Mgmt_Screen == "False")
						{
							
							lblheader.Text = "DalraBex Real Time Temperature Monitoring";
							this.Ds_Device = this.oMvariable.GetdataSetLocal("select 1 as chk, Dev_Id,cast(Dev_Code as int) as Dev_Code,Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Dev_Location as Branch_id,Product,UniqueId from Device_info a inner join branch_master b on a.Dev_Location=b.id where a.dev_Type='Face With Temperature' Order by Dev_Code", this.oMvariable.G_ConString);
						}
						else
						{
							lblheader.Text = "DalraBex Real Time Monitoring";
							this.Ds_Device = this.oMvariable.GetdataSetLocal("select 1 as chk, Dev_Id,cast(Dev_Code as int) as Dev_Code,Dev_Name,Dev_SortName,b.name as Dev_Location,Dev_Direction,Dev_ConType,Dev_Type,Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,Dev_WorkingStat,Dev_Location as Branch_id,Product,UniqueId from Device_info a inner join branch_master b on a.Dev_Location=b.id Order by Dev_Code", this.oMvariable.G_ConString);
						}
						
						break;
					case "ACCESS":
						if (p_Device_State_In_Mgmt_Screen == "False")
						{
							
							lblheader.Text = "DalraBex Real Time Temperature Monitoring";
							this.Ds_Device = this.oMvariable.GetdataSet("select 1 as chk, Dev_Id,clng(trim(Dev_Code)) as Dev_Code ,trim(Dev_Name) as Dev_Name,trim(Dev_SortName) as Dev_SortName,trim(b.name) as Dev_Location,trim(Dev_Direction) as Dev_Direction,trim(Dev_ConType) as Dev_ConType,trim(Dev_Type) as Dev_Type,trim(Dev_Ip) as Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,trim(Dev_WorkingStat) as Dev_WorkingStat,trim(Dev_Location) as Branch_id,trim(Product) as Product,UniqueId from Device_info a inner join branch_master b on a.Dev_Location=cstr(b.id) where a.dev_Type='Face With Temperature' Order by clng(trim(Dev_Code))");
						}
						else
						{
							lblheader.Text = "DalraBex Real Time Monitoring";
							this.Ds_Device = this.oMvariable.GetdataSet("select 1 as chk, Dev_Id,clng(trim(Dev_Code)) as Dev_Code ,trim(Dev_Name) as Dev_Name,trim(Dev_SortName) as Dev_SortName,trim(b.name) as Dev_Location,trim(Dev_Direction) as Dev_Direction,trim(Dev_ConType) as Dev_ConType,trim(Dev_Type) as Dev_Type,trim(Dev_Ip) as Dev_Ip,Dev_PortNum,Dev_BaudRate,Dev_Pwd,Dev_ComPort,Dev_LastLogDown,trim(Dev_WorkingStat) as Dev_WorkingStat,trim(Dev_Location) as Branch_id,trim(Product) as Product,UniqueId from Device_info a inner join branch_master b on a.Dev_Location=cstr(b.id) Order by clng(trim(Dev_Code))");
						}
						break;
				}
				
				dgvDev.DataSource = null;
				dgvDev.DataSource = Ds_Device.Tables[0];
				dgvDev.GridDateFormat = "dd/MM/yyyy";
				// Columns are set up through the grid's CreateCheckBox and CreateTextBox helpers;
				// the field names passed must match the aliases selected above.
				dgvDev.CreateCheckBox("chk", "", 30, false, true, false, false);
				dgvDev.CreateTextBox("Dev_Id", "Dev Id", 120, true, false);
				dgvDev.CreateTextBox("Dev_Code", "Dev Code", 100, true, true);
				dgvDev.CreateTextBox("Dev_Name", "Device Name", 150, true, true);
				dgvDev.CreateTextBox("Dev_SortName", "Short Name", 100, true, true);
				dgvDev.CreateTextBox("Dev_Location", "Location", 150, true, true);
				dgvDev.CreateTextBox("Dev_Type", "Category", 100, true, true);
                dgvDev.CreateTextBox("Product", "Product", 100, true, true);
				dgvDev.CreateTextBox("Dev_Ip", "IP Address", 110, true, true);
				dgvDev.CreateTextBox("Dev_PortNum", "Port No", 90, true, true);
                dgvDev.CreateTextBox("UniqueId", "Unique Id", 120, true, true);
                dgvDev.CreateTextBox("Dev_Direction", "Direction", 70, true, true);
                dgvDev.CreateTextBox("Dev_ConType", "Connection Type", 130, true, true);
				dgvDev.CreateTextBox("Dev_Pwd", "Password", 80, true, false);
				dgvDev.CreateTextBox("Dev_ComPort", "ComPort", 80, true, true);
				dgvDev.CreateTextBox("Dev_BaudRate", "Baud Rate", 90, true, true);
				dgvDev.CreateTextBox("Dev_LastLogDown", "Dev_LastLogDown", 80, true, false);
				dgvDev.CreateTextBox("Dev_WorkingStat", "Status", 70, true, true);
				dgvDev.CreateTextBox("Branch_id", "Branch_id", 80, true, false);
				
				dgvDev.RowsDefaultCellStyle.BackColor = Color.Bisque;

				dgvDev.AlternatingRowsDefaultCellStyle.BackColor = Color.Beige;
			}
			catch (Exception ex)
			{
				System.Windows.Forms.MessageBox.Show(ex.Message.ToString());
			}
		}
		
		/// <summary>
		/// Same echo as dgvPunch_KeyPress_1 but into txt_SearchDev, so typing on the device grid
		/// drives the filter through txt_SearchDev_TextChanged.
		/// </summary>
		private void dgvDev_KeyPress(object sender, KeyPressEventArgs e)
		{
			try
			{
				int iTextLen = 0;
				iTextLen = txt_SearchDev.Text.Length;
				
				if (e.KeyChar == (char)9 || e.KeyChar == (char)27)
				{
					return;
				}
				
				if (e.KeyChar == (char)13) // Enter
				{
				}
				
				else if (e.KeyChar == (char)8) // Back Space
				{
					if (iTextLen > 0)
					{
						this.txt_SearchDev.Text = this.txt_SearchDev.Text.Substring(0, iTextLen - 1);
					}
				}
				else
				{
					this.txt_SearchDev.Text = this.txt_SearchDev.Text + e.KeyChar;
				}
				
				
			}
			catch (Exception ex)
			{
				System.Windows.Forms.MessageBox.Show(ex.Message);
			}
		}

		/// <summary>
		/// Remembers the entered column as the search field and shows its header in lbl_SearchDev;
		/// skipped while blnLoad is true.
		/// </summary>
		private void dgvDev_CellEnter(object sender, DataGridViewCellEventArgs e)
		{
			try
			{
				
				if (this.blnLoad == true)
				{
					return;
				}
				
				this.strFieldNm = dgvDev.Columns[e.ColumnIndex].Name;
				this.lbl_SearchDev.Text = "Search " + dgvDev.Columns[e.ColumnIndex].HeaderText;
				
			}
			catch (Exception ex)
			{
				System.Windows.Forms.MessageBox.Show(ex.Message);
			}
		}
		
		/// <summary>
		/// Filters the device view by prefix on the chosen column. With Dev_Name chosen and text
		/// Gate, the filter is Convert([Dev_Name],'System.String') Like 'Gate%'. Converting to
		/// string lets numeric columns such as Dev_Code be matched by prefix too.
		/// </summary>
		private void txt_SearchDev_TextChanged(object sender, EventArgs e)
		{
			
			if (!string.IsNullOrEmpty(this.strFieldNm))
			{
				
				try
				{
					// The three branches differ only when the grid has no rows, in which case the
					// saved column index is kept.
					if (this.dgvDev.RowCount - 1 < 0)
					{
						this.vCurCelId = this.vCurCelId;
					}
					else if (this.dgvDev.RowCount - 1 == 0)
					{
						this.vCurCelId = this.dgvDev.CurrentCell.ColumnIndex;
					}
					else
					{
						this.vCurCelId = this.dgvDev.CurrentCell.ColumnIndex;
					}


                    if (this.txt_SearchDev.Text.Trim().Length > 0)
                    {
                        // Single quotes in the text are replaced by spaces so the text stays
                        // inside the filter literal; the count comes from a table built from the
                        // filtered view.
                        this.Ds_Device.Tables[0].DefaultView.RowFilter = "Convert([" + this.strFieldNm + "],'System.String') Like '" + this.txt_SearchDev.Text.Trim().Replace("'", " ") + "%\'";
                        this.lbl_TotDev.Text = "Total Device : " + this.Ds_Device.Tables[0].DefaultView.ToTable().Rows.Count;
                    }
                    else
                    {
                        // An empty or whitespace-only box clears the filter and shows the full
                        // count.
                        this.Ds_Device.Tables[0].DefaultView.RowFilter = "";
                        this.lbl_TotDev.Text = "Total Device : " + this.Ds_Device.Tables[0].Rows.Count;
                    }
					if (this.dgvDev.RowCount - 1 < 0)
					{
						return;
					}
					// After filtering, the current cell returns to row 0 in the saved column,
					// provided any row is left.
					this.dgvDev.CurrentCell = this.dgvDev[this.vCurCelId, 0];
					
					
				}
				catch (Exception ex)
				{
					System.Windows.Forms.MessageBox.Show(ex.Message);
				}
				
			}
			else
			{
				// With no search field chosen yet, typing does not filter; only the total is
				// refreshed.
				this.lbl_TotDev.Text = "Total Device : " + this.Ds_Device.Tables[0].Rows.Count;
			}
		}
		/// <summary>
		/// Passes only arrow keys on to GridCol_TextSerch, together with the device search box and
		/// grid.
		/// </summary>
		private void txt_SearchDev_KeyDown(object sender, KeyEventArgs e)
		{
			
			try
			{
				if (e.KeyCode != Keys.Right && e.KeyCode != Keys.Left && e.KeyCode != Keys.Up && e.KeyCode != Keys.Down)
				{
					return;
				}
				
				GridCol_TextSerch(this.txt_SearchDev, this.dgvDev, e);
				
			}
			catch (Exception ex)
			{
				System.Windows.Forms.MessageBox.Show(ex.Message);
			}
			
		}

		/// <summary>
		/// Sets chk to 1 or 0 on each grid row. Because the grid shows the filtered view, devices
		/// hidden by the search keep their value. The change takes effect at the next refresh,
		/// which calls AcceptChanges before reading chk.
		/// </summary>
		private void chk_All_CheckedChanged(object sender, EventArgs e)
		{
			try
			{
				
				int I = 0;
				
				if (this.blnLoad == true)
				{
					return;
				}
				
				
				if (this.chk_All.Checked == true)
				{
					
					for (I = 0; I <= this.dgvDev.Rows.Count - 1; I++)
					{
						this.dgvDev["chk", I].Value = 1;
					}
					
				}
				else
				{
					for (I = 0; I <= this.dgvDev.Rows.Count - 1; I++)
					{
						this.dgvDev["chk", I].Value = 0;
					}
				}
				
			}
			catch (Exception ex)
			{
				System.Windows.Forms.MessageBox.Show(ex.Message.ToString());
			}
		}

		/// <summary>
		/// Clearing a non-empty box raises txt_SearchDev_TextChanged, which then drops the filter.
		/// </summary>
		private void btn_DevClear_Click(object sender, EventArgs e)
		{
			this.txt_SearchDev.Clear();
			
		}

		private void Button1_Click(object sender, EventArgs e)
		{
			this.txtSearch.Clear();
		}

        private void btn_DevClear_Click_1(object sender, EventArgs e)
        {
            txt_SearchDev.Clear();
        }

        /// <summary>
        /// Runs the full refresh on each tick of timerControl, every 15000 ms as set in the
        /// designer.
        /// </summary>
        private void timerControl_Tick(object sender, EventArgs e)
        {
            func_RefreshGrid();
        }
        
        /// <summary>
        /// Fills an MSChart control with one column per result row, using ObjCnt as the value and
        /// objname plus the value as the label. For SQL and ORACLE the query argument is replaced
        /// by sp_LoadChartAtt 4 on G_ConString, and for ACCESS it runs as given. Any other type
        /// leaves an empty table, and the method returns without touching the chart.
        /// </summary>
        private void LoadChartData(AxMSChart20Lib.AxMSChart chrtAttandance, string query, string strDbtype, MSChart20Lib.VtChChartType chartType)
        {
            DataTable Dt = new DataTable();
           

            switch (strDbtype.ToString().ToUpper())
            {
                case "SQL":
                case "ORACLE":
                    query = "exec sp_LoadChartAtt 4";
                    Dt = this.oMvariable.GetdataSetLocal(query, this.oMvariable.G_ConString).Tables[0];
                    break;
                case "ACCESS":
                    Dt = this.oMvariable.GetdataSet(query).Tables[0];
                    break;
            }
            if (Dt.Rows.Count == 0)
            {
                return ;
            }
           

            // The chart is hidden before data is written and is not made visible again here; the
            // designer also starts it hidden.
            chrtAttandance.Visible = false;
            
            // ColumnCount comes from the row count before the loop. Rows Normal 12 and AbNormal 3
            // give two columns: column 1 labelled "Normal : 12" with data 12, and column 2
            // "AbNormal : 3" with data 3.
            chrtAttandance.ColumnCount = System.Convert.ToInt16(Dt.Rows.Count);
            
            chrtAttandance.chartType = chartType;

            chrtAttandance.Legend.TextLayout.Orientation = MSChart20Lib.VtOrientation.VtOrientationHorizontal;
            chrtAttandance.Legend.Location.LocationType = MSChart20Lib.VtChLocationType.VtChLocationTypeRight;
            chrtAttandance.Legend.TextLayout.WordWrap = true;
            
            for (var i = 0; i < Dt.Rows.Count; i++)
            {
                DataRow DR = Dt.Rows[i];
                double pData = System.Convert.ToDouble(DR["ObjCnt"].ToString());
                string colLabel = DR["objname"].ToString() + " : " + pData.ToString();
                // MSChart columns are numbered from 1, so row i goes to column i + 1. Column is
                // set before ColumnLabel and Data, which apply to the current column.
                chrtAttandance.Column = (System.Int16)(i + 1);
                chrtAttandance.ColumnLabel = colLabel;
                chrtAttandance.Data = pData.ToString();
            }

            chrtAttandance.Refresh();
        }

        /// <summary>
        /// Fills listViewNormal with six fixed sample items and six photos read from image files in
        /// a fixed folder. Item n uses image index n - 1, so the files must load in the same order,
        /// and FromFile throws if any file is missing.
        /// </summary>
        private void CreateMyListViewNormal()
        {
            this.listViewNormal.View = System.Windows.Forms.View.LargeIcon;
            this.listViewNormal.CheckBoxes = false;
            this.listViewNormal.FullRowSelect = true;
            this.listViewNormal.GridLines = true;
            this.listViewNormal.Sorting = System.Windows.Forms.SortOrder.Ascending;
            System.Windows.Forms.ListViewItem item1 = new System.Windows.Forms.ListViewItem("item1", 0);
            item1.SubItems.Add("1");
                item1.SubItems.Add("2");
                item1.SubItems.Add("3");

                System.Windows.Forms.ListViewItem item2 = new System.Windows.Forms.ListViewItem("item2", 1);
                item2.SubItems.Add("4");
                item2.SubItems.Add("5");
                item2.SubItems.Add("6");

                System.Windows.Forms.ListViewItem item3 = new System.Windows.Forms.ListViewItem("item3", 2);
                item3.SubItems.Add("7");
                item3.SubItems.Add("8");
                item3.SubItems.Add("9");

            System.Windows.Forms.ListViewItem item4 =new System.Windows.Forms.ListViewItem("item4", 3);
            item4.SubItems.Add("7");
            item4.SubItems.Add("8");
            item4.SubItems.Add("9");

            System.Windows.Forms.ListViewItem item5 = new System.Windows.Forms.ListViewItem("item5", 4);
            item5.SubItems.Add("7");
            item5.SubItems.Add("8");
            item5.SubItems.Add("9");

            System.Windows.Forms.ListViewItem item6 = new System.Windows.Forms.ListViewItem("item6", 5);
            item6.SubItems.Add("10");
            item6.SubItems.Add("11");
            item6.SubItems.Add("12");

            // Width of -2 indicates auto-size.
            this.listViewNormal.Columns.Add("Item Column", -2, System.Windows.Forms.HorizontalAlignment.Left);
            

            // Add the items to the ListView.
            this.listViewNormal.Items.AddRange(new System.Windows.Forms.ListViewItem[] { item1, item2, item3, item4, item5, item6 });
             
            System.Windows.Forms.ImageList imageListLarge = new System.Windows.Forms.ImageList();
            imageListLarge.ImageSize = new System.Drawing.Size(175, 175);
            
            imageListLarge.Images.Add(System.Drawing.Image.FromFile(@"D:\Images\tmpPhoto_1.jpg"));
            imageListLarge.Images.Add(System.Drawing.Image.FromFile(@"D:\Images\tmpPhoto_2.jpg"));
            imageListLarge.Images.Add(System.Drawing.Image.FromFile(@"D:\Images\tmpPhoto_3.jpg"));
            imageListLarge.Images.Add(System.Drawing.Image.FromFile(@"D:\Images\tmpPhoto_4.jpg"));
            imageListLarge.Images.Add(System.Drawing.Image.FromFile(@"D:\Images\tmpPhoto_5.jpg"));
            imageListLarge.Images.Add(System.Drawing.Image.FromFile(@"D:\Images\tmpPhoto_6.jpg"));
            
            this.listViewNormal.LargeImageList = imageListLarge;
            this.listViewNormal.Refresh();
        }

        
    }

}
