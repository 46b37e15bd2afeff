namespace Autodown
{
    partial class frm_DBConfig
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.lblDbType = new System.Windows.Forms.Label();
            this.cmbDbType = new System.Windows.Forms.ComboBox();
            this.lblAuth = new System.Windows.Forms.Label();
            this.cmbAuth = new System.Windows.Forms.ComboBox();
            this.lblServer = new System.Windows.Forms.Label();
            this.txtServer = new System.Windows.Forms.TextBox();
            this.lblInstance = new System.Windows.Forms.Label();
            this.txtInstance = new System.Windows.Forms.TextBox();
            this.lblPort = new System.Windows.Forms.Label();
            this.txtPort = new System.Windows.Forms.TextBox();
            this.lblUser = new System.Windows.Forms.Label();
            this.txtUser = new System.Windows.Forms.TextBox();
            this.lblPassword = new System.Windows.Forms.Label();
            this.txtPassword = new System.Windows.Forms.TextBox();
            this.lblDatabase = new System.Windows.Forms.Label();
            this.txtDatabase = new System.Windows.Forms.TextBox();
            this.lblDbPath = new System.Windows.Forms.Label();
            this.txtDbPath = new System.Windows.Forms.TextBox();
            this.lblAppMode = new System.Windows.Forms.Label();
            this.cmbAppMode = new System.Windows.Forms.ComboBox();
            this.btnSave = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // lblDbType
            this.lblDbType.AutoSize = true;
            this.lblDbType.Location = new System.Drawing.Point(12, 18);
            this.lblDbType.Name = "lblDbType";
            this.lblDbType.Text = "Database";
            // cmbDbType
            this.cmbDbType.Location = new System.Drawing.Point(140, 15);
            this.cmbDbType.Name = "cmbDbType";
            this.cmbDbType.Size = new System.Drawing.Size(220, 21);
            this.cmbDbType.TabIndex = 0;
            this.cmbDbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbDbType.Items.AddRange(new object[] { "SQL SERVER", "ACCESS", "ORACLE" });
            // lblAuth
            this.lblAuth.AutoSize = true;
            this.lblAuth.Location = new System.Drawing.Point(12, 48);
            this.lblAuth.Name = "lblAuth";
            this.lblAuth.Text = "Authentication";
            // cmbAuth
            this.cmbAuth.Location = new System.Drawing.Point(140, 45);
            this.cmbAuth.Name = "cmbAuth";
            this.cmbAuth.Size = new System.Drawing.Size(220, 21);
            this.cmbAuth.TabIndex = 1;
            this.cmbAuth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbAuth.Items.AddRange(new object[] { "SQL SERVER", "WINDOWS" });
            // lblServer
            this.lblServer.AutoSize = true;
            this.lblServer.Location = new System.Drawing.Point(12, 78);
            this.lblServer.Name = "lblServer";
            this.lblServer.Text = "Server Name";
            // txtServer
            this.txtServer.Location = new System.Drawing.Point(140, 75);
            this.txtServer.Name = "txtServer";
            this.txtServer.Size = new System.Drawing.Size(220, 21);
            this.txtServer.TabIndex = 2;
            // lblInstance
            this.lblInstance.AutoSize = true;
            this.lblInstance.Location = new System.Drawing.Point(12, 108);
            this.lblInstance.Name = "lblInstance";
            this.lblInstance.Text = "Instance Name";
            // txtInstance
            this.txtInstance.Location = new System.Drawing.Point(140, 105);
            this.txtInstance.Name = "txtInstance";
            this.txtInstance.Size = new System.Drawing.Size(220, 21);
            this.txtInstance.TabIndex = 3;
            // lblPort
            this.lblPort.AutoSize = true;
            this.lblPort.Location = new System.Drawing.Point(12, 138);
            this.lblPort.Name = "lblPort";
            this.lblPort.Text = "Port";
            // txtPort
            this.txtPort.Location = new System.Drawing.Point(140, 135);
            this.txtPort.Name = "txtPort";
            this.txtPort.Size = new System.Drawing.Size(220, 21);
            this.txtPort.TabIndex = 4;
            // lblUser
            this.lblUser.AutoSize = true;
            this.lblUser.Location = new System.Drawing.Point(12, 168);
            this.lblUser.Name = "lblUser";
            this.lblUser.Text = "User Name";
            // txtUser
            this.txtUser.Location = new System.Drawing.Point(140, 165);
            this.txtUser.Name = "txtUser";
            this.txtUser.Size = new System.Drawing.Size(220, 21);
            this.txtUser.TabIndex = 5;
            // lblPassword
            this.lblPassword.AutoSize = true;
            this.lblPassword.Location = new System.Drawing.Point(12, 198);
            this.lblPassword.Name = "lblPassword";
            this.lblPassword.Text = "Password";
            // txtPassword
            this.txtPassword.Location = new System.Drawing.Point(140, 195);
            this.txtPassword.Name = "txtPassword";
            this.txtPassword.Size = new System.Drawing.Size(220, 21);
            this.txtPassword.TabIndex = 6;
            // lblDatabase
            this.lblDatabase.AutoSize = true;
            this.lblDatabase.Location = new System.Drawing.Point(12, 228);
            this.lblDatabase.Name = "lblDatabase";
            this.lblDatabase.Text = "Database Name";
            // txtDatabase
            this.txtDatabase.Location = new System.Drawing.Point(140, 225);
            this.txtDatabase.Name = "txtDatabase";
            this.txtDatabase.Size = new System.Drawing.Size(220, 21);
            this.txtDatabase.TabIndex = 7;
            // lblDbPath
            this.lblDbPath.AutoSize = true;
            this.lblDbPath.Location = new System.Drawing.Point(12, 258);
            this.lblDbPath.Name = "lblDbPath";
            this.lblDbPath.Text = "Database Path";
            // txtDbPath
            this.txtDbPath.Location = new System.Drawing.Point(140, 255);
            this.txtDbPath.Name = "txtDbPath";
            this.txtDbPath.Size = new System.Drawing.Size(220, 21);
            this.txtDbPath.TabIndex = 8;
            // lblAppMode
            this.lblAppMode.AutoSize = true;
            this.lblAppMode.Location = new System.Drawing.Point(12, 288);
            this.lblAppMode.Name = "lblAppMode";
            this.lblAppMode.Text = "Application Mode";
            // cmbAppMode
            this.cmbAppMode.Location = new System.Drawing.Point(140, 285);
            this.cmbAppMode.Name = "cmbAppMode";
            this.cmbAppMode.Size = new System.Drawing.Size(220, 21);
            this.cmbAppMode.TabIndex = 9;
            this.cmbAppMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbAppMode.Items.AddRange(new object[] { "Server", "Client" });
            this.txtPassword.PasswordChar = '*';
            this.txtDatabase.Text = "DalraBex_Att";
            this.cmbDbType.SelectedIndexChanged += new System.EventHandler(this.cmbDbType_SelectedIndexChanged);
            // btnSave
            this.btnSave.Location = new System.Drawing.Point(140, 325);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new System.Drawing.Size(100, 27);
            this.btnSave.Text = "&Save";
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            // btnCancel
            this.btnCancel.Location = new System.Drawing.Point(250, 325);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(100, 27);
            this.btnCancel.Text = "&Cancel";
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // frm_DBConfig
            this.AcceptButton = this.btnSave;
            this.CancelButton = this.btnCancel;
            this.ClientSize = new System.Drawing.Size(380, 370);
            this.Controls.Add(this.lblDbType);
            this.Controls.Add(this.cmbDbType);
            this.Controls.Add(this.lblAuth);
            this.Controls.Add(this.cmbAuth);
            this.Controls.Add(this.lblServer);
            this.Controls.Add(this.txtServer);
            this.Controls.Add(this.lblInstance);
            this.Controls.Add(this.txtInstance);
            this.Controls.Add(this.lblPort);
            this.Controls.Add(this.txtPort);
            this.Controls.Add(this.lblUser);
            this.Controls.Add(this.txtUser);
            this.Controls.Add(this.lblPassword);
            this.Controls.Add(this.txtPassword);
            this.Controls.Add(this.lblDatabase);
            this.Controls.Add(this.txtDatabase);
            this.Controls.Add(this.lblDbPath);
            this.Controls.Add(this.txtDbPath);
            this.Controls.Add(this.lblAppMode);
            this.Controls.Add(this.cmbAppMode);
            this.Controls.Add(this.btnSave);
            this.Controls.Add(this.btnCancel);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frm_DBConfig";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Database Configuration";
            this.Load += new System.EventHandler(this.frm_DBConfig_Load);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label lblDbType;
        private System.Windows.Forms.ComboBox cmbDbType;
        private System.Windows.Forms.Label lblAuth;
        private System.Windows.Forms.ComboBox cmbAuth;
        private System.Windows.Forms.Label lblServer;
        private System.Windows.Forms.TextBox txtServer;
        private System.Windows.Forms.Label lblInstance;
        private System.Windows.Forms.TextBox txtInstance;
        private System.Windows.Forms.Label lblPort;
        private System.Windows.Forms.TextBox txtPort;
        private System.Windows.Forms.Label lblUser;
        private System.Windows.Forms.TextBox txtUser;
        private System.Windows.Forms.Label lblPassword;
        private System.Windows.Forms.TextBox txtPassword;
        private System.Windows.Forms.Label lblDatabase;
        private System.Windows.Forms.TextBox txtDatabase;
        private System.Windows.Forms.Label lblDbPath;
        private System.Windows.Forms.TextBox txtDbPath;
        private System.Windows.Forms.Label lblAppMode;
        private System.Windows.Forms.ComboBox cmbAppMode;
        private System.Windows.Forms.Button btnSave;
        private System.Windows.Forms.Button btnCancel;
    }
}
