using System.Windows.Forms;
using CustomGridView.CustomGridView;
namespace Autodown
{
    partial class frmPunchDetails
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmPunchDetails));
            this.Panel1 = new System.Windows.Forms.Panel();
            this.lblheader = new System.Windows.Forms.Label();
            this.btnMinimise = new System.Windows.Forms.Button();
            this.btnExit = new System.Windows.Forms.Button();
            this.btnSearch = new System.Windows.Forms.Button();
            this.btnRefresh = new System.Windows.Forms.Button();
            this.btn_Go = new System.Windows.Forms.Button();
            this.btnExport = new System.Windows.Forms.Button();
            this.LblTotalRecords = new System.Windows.Forms.Label();
            this.dtp_ReportDateTo = new System.Windows.Forms.DateTimePicker();
            this.cmb_Device = new System.Windows.Forms.ComboBox();
            this.Label4 = new System.Windows.Forms.Label();
            this.dtp_ReportDate = new System.Windows.Forms.DateTimePicker();
            this.Label2 = new System.Windows.Forms.Label();
            this.NotifyIcon1 = new System.Windows.Forms.NotifyIcon(this.components);
            this.TB_ControlMain = new System.Windows.Forms.TabControl();
            this.tp_Device = new System.Windows.Forms.TabPage();
            this.chk_All = new System.Windows.Forms.CheckBox();
            this.dgvDev = new CustomGridView.CustomGridView.CustomGridView(this.components);
            this.lbl_TotDev = new System.Windows.Forms.Label();
            this.lbl_SearchDev = new System.Windows.Forms.Label();
            this.txt_SearchDev = new System.Windows.Forms.TextBox();
            this.btn_DevClear = new System.Windows.Forms.Button();
            this.tp_Punch = new System.Windows.Forms.TabPage();
            this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
            this.LblTotalNormalRecords = new System.Windows.Forms.Label();
            this.listViewNormal = new System.Windows.Forms.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.lblNormalRecordsLabel = new System.Windows.Forms.Label();
            this.listViewAbNormal = new System.Windows.Forms.ListView();
            this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
            this.LblTotalAbnormalRecordsLbl = new System.Windows.Forms.Label();
            this.LblTotalAbnormalRecords = new System.Windows.Forms.Label();
            this.ChartPie = new AxMSChart20Lib.AxMSChart();
            this.axMSChartBar = new AxMSChart20Lib.AxMSChart();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.lblSearchOn = new System.Windows.Forms.Label();
            this.txtSearch = new System.Windows.Forms.TextBox();
            this.Button1 = new System.Windows.Forms.Button();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.checkBox1 = new System.Windows.Forms.CheckBox();
            this.customGridView1 = new CustomGridView.CustomGridView.CustomGridView(this.components);
            this.label3 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.textBox1 = new System.Windows.Forms.TextBox();
            this.button2 = new System.Windows.Forms.Button();
            this.tabPage2 = new System.Windows.Forms.TabPage();
            this.customGridView2 = new CustomGridView.CustomGridView.CustomGridView(this.components);
            this.label7 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.textBox2 = new System.Windows.Forms.TextBox();
            this.button3 = new System.Windows.Forms.Button();
            this.timerControl = new System.Windows.Forms.Timer(this.components);
            this.Panel1.SuspendLayout();
            this.TB_ControlMain.SuspendLayout();
            this.tp_Device.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvDev)).BeginInit();
            this.tp_Punch.SuspendLayout();
            this.tableLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ChartPie)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axMSChartBar)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.tabPage1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.customGridView1)).BeginInit();
            this.tabPage2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.customGridView2)).BeginInit();
            this.SuspendLayout();
            // 
            // Panel1
            // 
            this.Panel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.Panel1.Controls.Add(this.lblheader);
            this.Panel1.Controls.Add(this.btnMinimise);
            this.Panel1.Controls.Add(this.btnExit);
            this.Panel1.Controls.Add(this.btnSearch);
            this.Panel1.Controls.Add(this.btnRefresh);
            this.Panel1.Controls.Add(this.btn_Go);
            this.Panel1.Controls.Add(this.btnExport);
            this.Panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.Panel1.Location = new System.Drawing.Point(0, 0);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new System.Drawing.Size(1072, 34);
            this.Panel1.TabIndex = 128;
            // 
            // lblheader
            // 
            this.lblheader.AutoSize = true;
            this.lblheader.Font = new System.Drawing.Font("Tahoma", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblheader.ForeColor = System.Drawing.SystemColors.Control;
            this.lblheader.Location = new System.Drawing.Point(6, 6);
            this.lblheader.Name = "lblheader";
            this.lblheader.Size = new System.Drawing.Size(0, 19);
            this.lblheader.TabIndex = 5;
            // 
            // btnMinimise
            // 
            this.btnMinimise.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnMinimise.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnMinimise.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnMinimise.Font = new System.Drawing.Font("Verdana", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnMinimise.ForeColor = System.Drawing.Color.White;
            this.btnMinimise.Image = ((System.Drawing.Image)(resources.GetObject("btnMinimise.Image")));
            this.btnMinimise.Location = new System.Drawing.Point(1005, 2);
            this.btnMinimise.Name = "btnMinimise";
            this.btnMinimise.Size = new System.Drawing.Size(31, 30);
            this.btnMinimise.TabIndex = 4;
            this.btnMinimise.UseVisualStyleBackColor = true;
            this.btnMinimise.Click += new System.EventHandler(this.btnMinimise_Click);
            // 
            // btnExit
            // 
            this.btnExit.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnExit.FlatAppearance.BorderColor = System.Drawing.Color.White;
            this.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnExit.Font = new System.Drawing.Font("Verdana", 12F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExit.ForeColor = System.Drawing.Color.White;
            this.btnExit.Image = ((System.Drawing.Image)(resources.GetObject("btnExit.Image")));
            this.btnExit.Location = new System.Drawing.Point(1038, 2);
            this.btnExit.Name = "btnExit";
            this.btnExit.Size = new System.Drawing.Size(31, 30);
            this.btnExit.TabIndex = 3;
            this.btnExit.UseVisualStyleBackColor = true;
            this.btnExit.Click += new System.EventHandler(this.btnExit_Click);
            // 
            // btnSearch
            // 
            this.btnSearch.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.btnSearch.Enabled = false;
            this.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnSearch.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnSearch.ForeColor = System.Drawing.Color.White;
            this.btnSearch.Location = new System.Drawing.Point(640, 4);
            this.btnSearch.Name = "btnSearch";
            this.btnSearch.Size = new System.Drawing.Size(87, 27);
            this.btnSearch.TabIndex = 140;
            this.btnSearch.Text = "Search";
            this.btnSearch.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btnSearch.UseVisualStyleBackColor = false;
            this.btnSearch.Visible = false;
            // 
            // btnRefresh
            // 
            this.btnRefresh.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnRefresh.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnRefresh.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnRefresh.ForeColor = System.Drawing.Color.White;
            this.btnRefresh.Image = ((System.Drawing.Image)(resources.GetObject("btnRefresh.Image")));
            this.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btnRefresh.Location = new System.Drawing.Point(921, 2);
            this.btnRefresh.Name = "btnRefresh";
            this.btnRefresh.Size = new System.Drawing.Size(86, 30);
            this.btnRefresh.TabIndex = 139;
            this.btnRefresh.Text = "&Refresh";
            this.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btnRefresh.UseVisualStyleBackColor = false;
            this.btnRefresh.Visible = false;
            this.btnRefresh.Click += new System.EventHandler(this.btnRefresh_Click);
            // 
            // btn_Go
            // 
            this.btn_Go.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btn_Go.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.btn_Go.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btn_Go.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btn_Go.ForeColor = System.Drawing.Color.White;
            this.btn_Go.Image = ((System.Drawing.Image)(resources.GetObject("btn_Go.Image")));
            this.btn_Go.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.btn_Go.Location = new System.Drawing.Point(833, 2);
            this.btn_Go.Name = "btn_Go";
            this.btn_Go.Size = new System.Drawing.Size(86, 30);
            this.btn_Go.TabIndex = 130;
            this.btn_Go.Text = "&View";
            this.btn_Go.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.btn_Go.UseVisualStyleBackColor = false;
            this.btn_Go.Visible = false;
            this.btn_Go.Click += new System.EventHandler(this.btn_Go_Click);
            // 
            // btnExport
            // 
            this.btnExport.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.btnExport.Enabled = false;
            this.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btnExport.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btnExport.ForeColor = System.Drawing.Color.White;
            this.btnExport.Location = new System.Drawing.Point(733, 4);
            this.btnExport.Name = "btnExport";
            this.btnExport.Size = new System.Drawing.Size(97, 27);
            this.btnExport.TabIndex = 138;
            this.btnExport.Text = "Export";
            this.btnExport.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.btnExport.UseVisualStyleBackColor = false;
            this.btnExport.Visible = false;
            // 
            // LblTotalRecords
            // 
            this.LblTotalRecords.AutoSize = true;
            this.LblTotalRecords.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTotalRecords.ForeColor = System.Drawing.Color.Green;
            this.LblTotalRecords.Location = new System.Drawing.Point(3, 0);
            this.LblTotalRecords.Name = "LblTotalRecords";
            this.LblTotalRecords.Size = new System.Drawing.Size(108, 2);
            this.LblTotalRecords.TabIndex = 144;
            this.LblTotalRecords.Text = "Total Records : ";
            this.LblTotalRecords.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.LblTotalRecords.Visible = false;
            // 
            // dtp_ReportDateTo
            // 
            this.dtp_ReportDateTo.CustomFormat = "dd/MM/yyyy";
            this.dtp_ReportDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dtp_ReportDateTo.Location = new System.Drawing.Point(199, 41);
            this.dtp_ReportDateTo.Name = "dtp_ReportDateTo";
            this.dtp_ReportDateTo.Size = new System.Drawing.Size(104, 20);
            this.dtp_ReportDateTo.TabIndex = 147;
            // 
            // cmb_Device
            // 
            this.cmb_Device.Enabled = false;
            this.cmb_Device.FormattingEnabled = true;
            this.cmb_Device.Location = new System.Drawing.Point(862, 37);
            this.cmb_Device.Name = "cmb_Device";
            this.cmb_Device.Size = new System.Drawing.Size(195, 21);
            this.cmb_Device.TabIndex = 146;
            this.cmb_Device.Visible = false;
            this.cmb_Device.SelectedIndexChanged += new System.EventHandler(this.cmb_Device_SelectedIndexChanged);
            // 
            // Label4
            // 
            this.Label4.AutoSize = true;
            this.Label4.Enabled = false;
            this.Label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label4.Location = new System.Drawing.Point(810, 38);
            this.Label4.Name = "Label4";
            this.Label4.Size = new System.Drawing.Size(50, 15);
            this.Label4.TabIndex = 145;
            this.Label4.Text = "Devices";
            this.Label4.Visible = false;
            // 
            // dtp_ReportDate
            // 
            this.dtp_ReportDate.CustomFormat = "dd/MM/yyyy";
            this.dtp_ReportDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dtp_ReportDate.Location = new System.Drawing.Point(90, 41);
            this.dtp_ReportDate.Name = "dtp_ReportDate";
            this.dtp_ReportDate.Size = new System.Drawing.Size(103, 20);
            this.dtp_ReportDate.TabIndex = 144;
            // 
            // Label2
            // 
            this.Label2.AutoSize = true;
            this.Label2.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Label2.Location = new System.Drawing.Point(7, 43);
            this.Label2.Name = "Label2";
            this.Label2.Size = new System.Drawing.Size(80, 15);
            this.Label2.TabIndex = 143;
            this.Label2.Text = "Select Period";
            // 
            // NotifyIcon1
            // 
            this.NotifyIcon1.Icon = ((System.Drawing.Icon)(resources.GetObject("NotifyIcon1.Icon")));
            this.NotifyIcon1.Tag = "";
            this.NotifyIcon1.Text = "DalraBex Autodownloader";
            this.NotifyIcon1.Visible = true;
            // 
            // TB_ControlMain
            // 
            this.TB_ControlMain.Appearance = System.Windows.Forms.TabAppearance.FlatButtons;
            this.TB_ControlMain.Controls.Add(this.tp_Device);
            this.TB_ControlMain.Controls.Add(this.tp_Punch);
            this.TB_ControlMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.TB_ControlMain.Font = new System.Drawing.Font("Tahoma", 9F);
            this.TB_ControlMain.Location = new System.Drawing.Point(0, 34);
            this.TB_ControlMain.Name = "TB_ControlMain";
            this.TB_ControlMain.SelectedIndex = 0;
            this.TB_ControlMain.Size = new System.Drawing.Size(1072, 647);
            this.TB_ControlMain.TabIndex = 148;
            // 
            // tp_Device
            // 
            this.tp_Device.Controls.Add(this.chk_All);
            this.tp_Device.Controls.Add(this.dgvDev);
            this.tp_Device.Controls.Add(this.lbl_TotDev);
            this.tp_Device.Controls.Add(this.lbl_SearchDev);
            this.tp_Device.Controls.Add(this.txt_SearchDev);
            this.tp_Device.Controls.Add(this.btn_DevClear);
            this.tp_Device.ForeColor = System.Drawing.SystemColors.ControlText;
            this.tp_Device.Location = new System.Drawing.Point(4, 26);
            this.tp_Device.Name = "tp_Device";
            this.tp_Device.Padding = new System.Windows.Forms.Padding(3);
            this.tp_Device.Size = new System.Drawing.Size(1064, 617);
            this.tp_Device.TabIndex = 0;
            this.tp_Device.Text = " Device Detail     ";
            this.tp_Device.UseVisualStyleBackColor = true;
            // 
            // chk_All
            // 
            this.chk_All.AutoSize = true;
            this.chk_All.BackColor = System.Drawing.Color.Transparent;
            this.chk_All.Checked = true;
            this.chk_All.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chk_All.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.chk_All.Location = new System.Drawing.Point(12, 39);
            this.chk_All.Name = "chk_All";
            this.chk_All.Size = new System.Drawing.Size(15, 14);
            this.chk_All.TabIndex = 109;
            this.chk_All.UseVisualStyleBackColor = false;
            this.chk_All.Visible = false;
            this.chk_All.CheckedChanged += new System.EventHandler(this.chk_All_CheckedChanged);
            // 
            // dgvDev
            // 
            this.dgvDev.AllowUserToAddRows = false;
            this.dgvDev.AllowUserToDeleteRows = false;
            this.dgvDev.BackgroundColor = System.Drawing.Color.SeaShell;
            this.dgvDev.CellBackgroundColor = System.Drawing.Color.SeaShell;
            this.dgvDev.CellEditColorAfter = System.Drawing.Color.SeaShell;
            this.dgvDev.CellEditColorBegin = System.Drawing.Color.SeaShell;
            this.dgvDev.CellForeColor = System.Drawing.Color.White;
            this.dgvDev.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvDev.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgvDev.GridDateFormat = null;
            this.dgvDev.Location = new System.Drawing.Point(3, 3);
            this.dgvDev.Name = "dgvDev";
            this.dgvDev.RowHeadersVisible = false;
            this.dgvDev.Size = new System.Drawing.Size(1058, 611);
            this.dgvDev.TabIndex = 110;
            this.dgvDev.CellEnter += new System.Windows.Forms.DataGridViewCellEventHandler(this.dgvDev_CellEnter);
            this.dgvDev.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.dgvDev_KeyPress);
            // 
            // lbl_TotDev
            // 
            this.lbl_TotDev.AutoSize = true;
            this.lbl_TotDev.BackColor = System.Drawing.Color.Transparent;
            this.lbl_TotDev.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbl_TotDev.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.lbl_TotDev.Location = new System.Drawing.Point(795, 11);
            this.lbl_TotDev.Name = "lbl_TotDev";
            this.lbl_TotDev.Size = new System.Drawing.Size(51, 13);
            this.lbl_TotDev.TabIndex = 108;
            this.lbl_TotDev.Text = "Tot Dev";
            // 
            // lbl_SearchDev
            // 
            this.lbl_SearchDev.BackColor = System.Drawing.SystemColors.Control;
            this.lbl_SearchDev.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lbl_SearchDev.ForeColor = System.Drawing.Color.Black;
            this.lbl_SearchDev.Location = new System.Drawing.Point(141, 9);
            this.lbl_SearchDev.Name = "lbl_SearchDev";
            this.lbl_SearchDev.Size = new System.Drawing.Size(179, 14);
            this.lbl_SearchDev.TabIndex = 107;
            this.lbl_SearchDev.Text = "Search";
            // 
            // txt_SearchDev
            // 
            this.txt_SearchDev.Location = new System.Drawing.Point(35, 6);
            this.txt_SearchDev.Name = "txt_SearchDev";
            this.txt_SearchDev.Size = new System.Drawing.Size(100, 22);
            this.txt_SearchDev.TabIndex = 106;
            this.txt_SearchDev.TextChanged += new System.EventHandler(this.txt_SearchDev_TextChanged);
            this.txt_SearchDev.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txt_SearchDev_KeyDown);
            // 
            // btn_DevClear
            // 
            this.btn_DevClear.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.btn_DevClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.btn_DevClear.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.btn_DevClear.ForeColor = System.Drawing.Color.Red;
            this.btn_DevClear.Location = new System.Drawing.Point(6, 6);
            this.btn_DevClear.Name = "btn_DevClear";
            this.btn_DevClear.Size = new System.Drawing.Size(23, 22);
            this.btn_DevClear.TabIndex = 105;
            this.btn_DevClear.Text = "X";
            this.btn_DevClear.UseVisualStyleBackColor = false;
            this.btn_DevClear.Click += new System.EventHandler(this.btn_DevClear_Click_1);
            // 
            // tp_Punch
            // 
            this.tp_Punch.Controls.Add(this.tableLayoutPanel1);
            this.tp_Punch.Controls.Add(this.lblSearchOn);
            this.tp_Punch.Controls.Add(this.txtSearch);
            this.tp_Punch.Controls.Add(this.Button1);
            this.tp_Punch.Location = new System.Drawing.Point(4, 26);
            this.tp_Punch.Name = "tp_Punch";
            this.tp_Punch.Padding = new System.Windows.Forms.Padding(3);
            this.tp_Punch.Size = new System.Drawing.Size(1064, 617);
            this.tp_Punch.TabIndex = 1;
            this.tp_Punch.Text = " Punch Detail     ";
            this.tp_Punch.UseVisualStyleBackColor = true;
            // 
            // tableLayoutPanel1
            // 
            this.tableLayoutPanel1.BackColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.tableLayoutPanel1.ColumnCount = 3;
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334F));
            this.tableLayoutPanel1.ColumnStyles.Add(new System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334F));
            this.tableLayoutPanel1.Controls.Add(this.LblTotalRecords, 0, 0);
            this.tableLayoutPanel1.Controls.Add(this.LblTotalNormalRecords, 2, 0);
            this.tableLayoutPanel1.Controls.Add(this.listViewNormal, 2, 2);
            this.tableLayoutPanel1.Controls.Add(this.lblNormalRecordsLabel, 2, 1);
            this.tableLayoutPanel1.Controls.Add(this.listViewAbNormal, 1, 4);
            this.tableLayoutPanel1.Controls.Add(this.LblTotalAbnormalRecordsLbl, 0, 4);
            this.tableLayoutPanel1.Controls.Add(this.LblTotalAbnormalRecords, 1, 0);
            this.tableLayoutPanel1.Controls.Add(this.ChartPie, 0, 1);
            this.tableLayoutPanel1.Controls.Add(this.axMSChartBar, 1, 1);
            this.tableLayoutPanel1.Controls.Add(this.pictureBox1, 0, 2);
            this.tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tableLayoutPanel1.Location = new System.Drawing.Point(3, 3);
            this.tableLayoutPanel1.Name = "tableLayoutPanel1";
            this.tableLayoutPanel1.RowCount = 5;
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 0.3505334F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.339316F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.71735F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.60349F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.339451F));
            this.tableLayoutPanel1.RowStyles.Add(new System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 38.64985F));
            this.tableLayoutPanel1.Size = new System.Drawing.Size(1058, 611);
            this.tableLayoutPanel1.TabIndex = 148;
            // 
            // LblTotalNormalRecords
            // 
            this.LblTotalNormalRecords.AutoSize = true;
            this.LblTotalNormalRecords.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTotalNormalRecords.ForeColor = System.Drawing.Color.Green;
            this.LblTotalNormalRecords.Location = new System.Drawing.Point(707, 0);
            this.LblTotalNormalRecords.Name = "LblTotalNormalRecords";
            this.LblTotalNormalRecords.Size = new System.Drawing.Size(108, 2);
            this.LblTotalNormalRecords.TabIndex = 162;
            this.LblTotalNormalRecords.Text = "Total Records : ";
            this.LblTotalNormalRecords.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.LblTotalNormalRecords.Visible = false;
            // 
            // listViewNormal
            // 
            this.listViewNormal.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.listViewNormal.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2});
            this.listViewNormal.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewNormal.LabelEdit = true;
            this.listViewNormal.LabelWrap = false;
            this.listViewNormal.Location = new System.Drawing.Point(707, 43);
            this.listViewNormal.Name = "listViewNormal";
            this.tableLayoutPanel1.SetRowSpan(this.listViewNormal, 4);
            this.listViewNormal.Size = new System.Drawing.Size(348, 565);
            this.listViewNormal.TabIndex = 163;
            this.listViewNormal.UseCompatibleStateImageBehavior = false;
            // 
            // lblNormalRecordsLabel
            // 
            this.lblNormalRecordsLabel.AutoSize = true;
            this.lblNormalRecordsLabel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lblNormalRecordsLabel.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblNormalRecordsLabel.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.lblNormalRecordsLabel.Location = new System.Drawing.Point(707, 2);
            this.lblNormalRecordsLabel.Name = "lblNormalRecordsLabel";
            this.lblNormalRecordsLabel.Size = new System.Drawing.Size(348, 38);
            this.lblNormalRecordsLabel.TabIndex = 166;
            this.lblNormalRecordsLabel.Text = "Normal Temperature Rec.";
            this.lblNormalRecordsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // listViewAbNormal
            // 
            this.listViewAbNormal.BackColor = System.Drawing.Color.Red;
            this.listViewAbNormal.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader3,
            this.columnHeader4});
            this.tableLayoutPanel1.SetColumnSpan(this.listViewAbNormal, 2);
            this.listViewAbNormal.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewAbNormal.Location = new System.Drawing.Point(3, 375);
            this.listViewAbNormal.Name = "listViewAbNormal";
            this.listViewAbNormal.Size = new System.Drawing.Size(698, 233);
            this.listViewAbNormal.TabIndex = 164;
            this.listViewAbNormal.UseCompatibleStateImageBehavior = false;
            // 
            // LblTotalAbnormalRecordsLbl
            // 
            this.LblTotalAbnormalRecordsLbl.AutoSize = true;
            this.LblTotalAbnormalRecordsLbl.Dock = System.Windows.Forms.DockStyle.Left;
            this.LblTotalAbnormalRecordsLbl.Font = new System.Drawing.Font("Microsoft Sans Serif", 14.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTotalAbnormalRecordsLbl.ForeColor = System.Drawing.Color.Red;
            this.LblTotalAbnormalRecordsLbl.Location = new System.Drawing.Point(3, 334);
            this.LblTotalAbnormalRecordsLbl.Name = "LblTotalAbnormalRecordsLbl";
            this.LblTotalAbnormalRecordsLbl.Size = new System.Drawing.Size(275, 38);
            this.LblTotalAbnormalRecordsLbl.TabIndex = 165;
            this.LblTotalAbnormalRecordsLbl.Text = "Abnormal Temperature Rec.";
            this.LblTotalAbnormalRecordsLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // LblTotalAbnormalRecords
            // 
            this.LblTotalAbnormalRecords.AutoSize = true;
            this.LblTotalAbnormalRecords.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.LblTotalAbnormalRecords.ForeColor = System.Drawing.Color.Red;
            this.LblTotalAbnormalRecords.Location = new System.Drawing.Point(355, 0);
            this.LblTotalAbnormalRecords.Name = "LblTotalAbnormalRecords";
            this.LblTotalAbnormalRecords.Size = new System.Drawing.Size(108, 2);
            this.LblTotalAbnormalRecords.TabIndex = 161;
            this.LblTotalAbnormalRecords.Text = "Total Records : ";
            this.LblTotalAbnormalRecords.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            this.LblTotalAbnormalRecords.Visible = false;
            // 
            // ChartPie
            // 
            this.ChartPie.Location = new System.Drawing.Point(3, 5);
            this.ChartPie.Name = "ChartPie";
            this.ChartPie.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("ChartPie.OcxState")));
            this.ChartPie.Size = new System.Drawing.Size(346, 31);
            this.ChartPie.TabIndex = 156;
            this.ChartPie.Visible = false;
            // 
            // axMSChartBar
            // 
            this.axMSChartBar.Location = new System.Drawing.Point(355, 5);
            this.axMSChartBar.Name = "axMSChartBar";
            this.axMSChartBar.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axMSChartBar.OcxState")));
            this.axMSChartBar.Size = new System.Drawing.Size(346, 31);
            this.axMSChartBar.TabIndex = 158;
            this.axMSChartBar.Visible = false;
            // 
            // pictureBox1
            // 
            this.tableLayoutPanel1.SetColumnSpan(this.pictureBox1, 2);
            this.pictureBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pictureBox1.Image = global::CyviRel.Properties.Resources.DALRABEX_IMAGE;
            this.pictureBox1.Location = new System.Drawing.Point(3, 43);
            this.pictureBox1.Name = "pictureBox1";
            this.tableLayoutPanel1.SetRowSpan(this.pictureBox1, 2);
            this.pictureBox1.Size = new System.Drawing.Size(698, 288);
            this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
            this.pictureBox1.TabIndex = 167;
            this.pictureBox1.TabStop = false;
            // 
            // lblSearchOn
            // 
            this.lblSearchOn.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblSearchOn.Location = new System.Drawing.Point(152, 8);
            this.lblSearchOn.Name = "lblSearchOn";
            this.lblSearchOn.Size = new System.Drawing.Size(228, 19);
            this.lblSearchOn.TabIndex = 146;
            this.lblSearchOn.Text = "Search On : ";
            // 
            // txtSearch
            // 
            this.txtSearch.Location = new System.Drawing.Point(35, 6);
            this.txtSearch.Name = "txtSearch";
            this.txtSearch.Size = new System.Drawing.Size(100, 22);
            this.txtSearch.TabIndex = 107;
            // 
            // Button1
            // 
            this.Button1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.Button1.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.Button1.ForeColor = System.Drawing.Color.Red;
            this.Button1.Location = new System.Drawing.Point(6, 6);
            this.Button1.Name = "Button1";
            this.Button1.Size = new System.Drawing.Size(23, 22);
            this.Button1.TabIndex = 106;
            this.Button1.Text = "X";
            this.Button1.UseVisualStyleBackColor = false;
            this.Button1.Click += new System.EventHandler(this.Button1_Click);
            // 
            // tabPage1
            // 
            this.tabPage1.Controls.Add(this.checkBox1);
            this.tabPage1.Controls.Add(this.customGridView1);
            this.tabPage1.Controls.Add(this.label3);
            this.tabPage1.Controls.Add(this.label6);
            this.tabPage1.Controls.Add(this.textBox1);
            this.tabPage1.Controls.Add(this.button2);
            this.tabPage1.Location = new System.Drawing.Point(4, 26);
            this.tabPage1.Name = "tabPage1";
            this.tabPage1.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage1.Size = new System.Drawing.Size(1058, 585);
            this.tabPage1.TabIndex = 0;
            this.tabPage1.Text = " Device Detail     ";
            this.tabPage1.UseVisualStyleBackColor = true;
            // 
            // checkBox1
            // 
            this.checkBox1.AutoSize = true;
            this.checkBox1.BackColor = System.Drawing.Color.Transparent;
            this.checkBox1.Checked = true;
            this.checkBox1.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBox1.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBox1.Location = new System.Drawing.Point(12, 39);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Size = new System.Drawing.Size(15, 14);
            this.checkBox1.TabIndex = 109;
            this.checkBox1.UseVisualStyleBackColor = false;
            // 
            // customGridView1
            // 
            this.customGridView1.AllowUserToAddRows = false;
            this.customGridView1.AllowUserToDeleteRows = false;
            this.customGridView1.BackgroundColor = System.Drawing.Color.SeaShell;
            this.customGridView1.CellBackgroundColor = System.Drawing.Color.SeaShell;
            this.customGridView1.CellEditColorAfter = System.Drawing.Color.SeaShell;
            this.customGridView1.CellEditColorBegin = System.Drawing.Color.SeaShell;
            this.customGridView1.CellForeColor = System.Drawing.Color.White;
            this.customGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.customGridView1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.customGridView1.GridDateFormat = null;
            this.customGridView1.Location = new System.Drawing.Point(3, 34);
            this.customGridView1.Name = "customGridView1";
            this.customGridView1.RowHeadersVisible = false;
            this.customGridView1.Size = new System.Drawing.Size(1052, 548);
            this.customGridView1.TabIndex = 110;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(192)))), ((int)(((byte)(0)))));
            this.label3.Location = new System.Drawing.Point(795, 11);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(51, 13);
            this.label3.TabIndex = 108;
            this.label3.Text = "Tot Dev";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.SystemColors.Control;
            this.label6.Font = new System.Drawing.Font("Tahoma", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label6.ForeColor = System.Drawing.Color.Black;
            this.label6.Location = new System.Drawing.Point(141, 9);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(179, 14);
            this.label6.TabIndex = 107;
            this.label6.Text = "Search";
            // 
            // textBox1
            // 
            this.textBox1.Location = new System.Drawing.Point(35, 6);
            this.textBox1.Name = "textBox1";
            this.textBox1.Size = new System.Drawing.Size(100, 20);
            this.textBox1.TabIndex = 106;
            // 
            // button2
            // 
            this.button2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.button2.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button2.ForeColor = System.Drawing.Color.Red;
            this.button2.Location = new System.Drawing.Point(6, 6);
            this.button2.Name = "button2";
            this.button2.Size = new System.Drawing.Size(23, 22);
            this.button2.TabIndex = 105;
            this.button2.Text = "X";
            this.button2.UseVisualStyleBackColor = false;
            // 
            // tabPage2
            // 
            this.tabPage2.Controls.Add(this.customGridView2);
            this.tabPage2.Controls.Add(this.label7);
            this.tabPage2.Controls.Add(this.label8);
            this.tabPage2.Controls.Add(this.label9);
            this.tabPage2.Controls.Add(this.textBox2);
            this.tabPage2.Controls.Add(this.button3);
            this.tabPage2.Location = new System.Drawing.Point(4, 26);
            this.tabPage2.Name = "tabPage2";
            this.tabPage2.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage2.Size = new System.Drawing.Size(1058, 585);
            this.tabPage2.TabIndex = 1;
            this.tabPage2.Text = " Punch Detail     ";
            this.tabPage2.UseVisualStyleBackColor = true;
            // 
            // customGridView2
            // 
            this.customGridView2.AllowUserToAddRows = false;
            this.customGridView2.AllowUserToDeleteRows = false;
            this.customGridView2.BackgroundColor = System.Drawing.Color.SeaShell;
            this.customGridView2.CellBackgroundColor = System.Drawing.Color.RoyalBlue;
            this.customGridView2.CellEditColorAfter = System.Drawing.Color.DarkGray;
            this.customGridView2.CellEditColorBegin = System.Drawing.Color.Chocolate;
            this.customGridView2.CellForeColor = System.Drawing.Color.White;
            this.customGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.customGridView2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.customGridView2.GridDateFormat = null;
            this.customGridView2.Location = new System.Drawing.Point(3, 34);
            this.customGridView2.Name = "customGridView2";
            this.customGridView2.RowHeadersVisible = false;
            this.customGridView2.Size = new System.Drawing.Size(1052, 548);
            this.customGridView2.TabIndex = 147;
            // 
            // label7
            // 
            this.label7.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label7.Location = new System.Drawing.Point(152, 8);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(228, 19);
            this.label7.TabIndex = 146;
            this.label7.Text = "Search On : ";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label8.ForeColor = System.Drawing.Color.Green;
            this.label8.Location = new System.Drawing.Point(855, 10);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(15, 15);
            this.label8.TabIndex = 145;
            this.label8.Text = "0";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Font = new System.Drawing.Font("Microsoft Sans Serif", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label9.ForeColor = System.Drawing.Color.Green;
            this.label9.Location = new System.Drawing.Point(755, 9);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(108, 15);
            this.label9.TabIndex = 144;
            this.label9.Text = "Total Records : ";
            // 
            // textBox2
            // 
            this.textBox2.Location = new System.Drawing.Point(35, 6);
            this.textBox2.Name = "textBox2";
            this.textBox2.Size = new System.Drawing.Size(100, 20);
            this.textBox2.TabIndex = 107;
            // 
            // button3
            // 
            this.button3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(64)))), ((int)(((byte)(64)))), ((int)(((byte)(64)))));
            this.button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.button3.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.button3.ForeColor = System.Drawing.Color.Red;
            this.button3.Location = new System.Drawing.Point(6, 6);
            this.button3.Name = "button3";
            this.button3.Size = new System.Drawing.Size(23, 22);
            this.button3.TabIndex = 106;
            this.button3.Text = "X";
            this.button3.UseVisualStyleBackColor = false;
            // 
            // timerControl
            // 
            this.timerControl.Interval = 15000;
            this.timerControl.Tick += new System.EventHandler(this.timerControl_Tick);
            // 
            // frmPunchDetails
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1072, 681);
            this.ControlBox = false;
            this.Controls.Add(this.TB_ControlMain);
            this.Controls.Add(this.dtp_ReportDateTo);
            this.Controls.Add(this.cmb_Device);
            this.Controls.Add(this.Label4);
            this.Controls.Add(this.dtp_ReportDate);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.Panel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "frmPunchDetails";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.frmPunchDetails_Load);
            this.Panel1.ResumeLayout(false);
            this.Panel1.PerformLayout();
            this.TB_ControlMain.ResumeLayout(false);
            this.tp_Device.ResumeLayout(false);
            this.tp_Device.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgvDev)).EndInit();
            this.tp_Punch.ResumeLayout(false);
            this.tp_Punch.PerformLayout();
            this.tableLayoutPanel1.ResumeLayout(false);
            this.tableLayoutPanel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ChartPie)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axMSChartBar)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.tabPage1.ResumeLayout(false);
            this.tabPage1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.customGridView1)).EndInit();
            this.tabPage2.ResumeLayout(false);
            this.tabPage2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.customGridView2)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

		}
		#endregion
		internal Panel Panel1;
		internal Label lblheader;
		internal Button btnMinimise;
		internal Button btnExit;
        internal Button btnSearch;
		internal Button btnRefresh;
		internal Button btn_Go;
		internal Button btnExport;
		internal DateTimePicker dtp_ReportDateTo;
		internal ComboBox cmb_Device;
		internal Label Label4;
		internal DateTimePicker dtp_ReportDate;
		internal Label Label2;
        internal NotifyIcon NotifyIcon1;
		internal TabControl TB_ControlMain;
		internal System.Windows.Forms.TabPage tp_Device;
		internal System.Windows.Forms.TabPage tp_Punch;
		private TextBox txt_SearchDev;
		internal Button btn_DevClear;
		internal Label lbl_TotDev;
		internal Label lbl_SearchDev;
		internal System.Windows.Forms.CheckBox chk_All;
		internal CustomGridView.CustomGridView.CustomGridView dgvDev;
		internal System.Windows.Forms.Label lblSearchOn;
		internal System.Windows.Forms.Label LblTotalRecords;
		private System.Windows.Forms.TextBox txtSearch;
		internal System.Windows.Forms.Button Button1;
		internal System.Windows.Forms.TabPage tabPage1;
		internal System.Windows.Forms.CheckBox checkBox1;
		internal CustomGridView.CustomGridView.CustomGridView customGridView1;
		internal System.Windows.Forms.Label label3;
		internal System.Windows.Forms.Label label6;
		private System.Windows.Forms.TextBox textBox1;
		internal System.Windows.Forms.Button button2;
		internal System.Windows.Forms.TabPage tabPage2;
		internal CustomGridView.CustomGridView.CustomGridView customGridView2;
		internal System.Windows.Forms.Label label7;
		internal System.Windows.Forms.Label label8;
		internal System.Windows.Forms.Label label9;
		private System.Windows.Forms.TextBox textBox2;
		internal System.Windows.Forms.Button button3;
		private System.Windows.Forms.Timer timerControl;
        private TableLayoutPanel tableLayoutPanel1;
        internal AxMSChart20Lib.AxMSChart ChartPie;
        internal AxMSChart20Lib.AxMSChart axMSChartBar;
        internal Label LblTotalNormalRecords;
        private ListView listViewNormal;
        private ColumnHeader columnHeader1;
        private ColumnHeader columnHeader2;
        private ListView listViewAbNormal;
        private ColumnHeader columnHeader3;
        private ColumnHeader columnHeader4;
        internal System.Windows.Forms.Label LblTotalAbnormalRecords;
        internal System.Windows.Forms.Label LblTotalAbnormalRecordsLbl;
        internal System.Windows.Forms.Label lblNormalRecordsLabel;
        private PictureBox pictureBox1;



	}
	
}
