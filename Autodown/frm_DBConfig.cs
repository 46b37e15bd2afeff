using System;
using System.Windows.Forms;

namespace Autodown
{
    /// <summary>
    /// The database configuration dialog: saves the connection settings into start_up.ini
    /// (encrypted by mVariable.SaveEncriptFile) in the "^" layout MyAction reads:
    /// SQL Server "SQL^auth mode^instance (NO for none)^server^user^password^app mode^database",
    /// Access "ACCESS^folder of dalrabex_att.mdb^app mode",
    /// Oracle "server^user^password^port^instance^ORACLE^app mode".
    /// </summary>
    public partial class frm_DBConfig : Form
    {
        private mVariable oMvariable = new mVariable();

        public frm_DBConfig()
        {
            InitializeComponent();
        }

        private void frm_DBConfig_Load(object sender, EventArgs e)
        {
            this.cmbDbType.SelectedIndex = 0;
            this.cmbAuth.SelectedIndex = 0;
            this.cmbAppMode.SelectedIndex = 0;
        }

        private void cmbDbType_SelectedIndexChanged(object sender, EventArgs e)
        {
            bool blnSql = this.cmbDbType.Text == "SQL SERVER";
            bool blnAccess = this.cmbDbType.Text == "ACCESS";
            this.cmbAuth.Enabled = blnSql;
            this.txtDatabase.Enabled = blnSql;
            this.txtPort.Enabled = this.cmbDbType.Text == "ORACLE";
            this.txtDbPath.Enabled = blnAccess;
            this.txtServer.Enabled = !blnAccess;
            this.txtInstance.Enabled = !blnAccess;
            this.txtUser.Enabled = !blnAccess;
            this.txtPassword.Enabled = !blnAccess;
        }

        private void btnSave_Click(object sender, EventArgs e)
        {
            string strInstance = this.txtInstance.Text.Trim();
            string strData;
            switch (this.cmbDbType.Text)
            {
                case "ACCESS":
                    strData = "ACCESS^" + this.txtDbPath.Text.Trim() + "^" + this.cmbAppMode.Text;
                    break;
                case "ORACLE":
                    strData = this.txtServer.Text.Trim() + "^" + this.txtUser.Text.Trim() + "^" + this.txtPassword.Text + "^" + this.txtPort.Text.Trim() + "^" + strInstance + "^ORACLE^" + this.cmbAppMode.Text;
                    break;
                default:
                    strData = "SQL^" + this.cmbAuth.Text + "^" + (strInstance == "" ? "NO" : strInstance) + "^" + this.txtServer.Text.Trim() + "^" + this.txtUser.Text.Trim() + "^" + this.txtPassword.Text + "^" + this.cmbAppMode.Text + "^" + this.txtDatabase.Text.Trim();
                    break;
            }
            if (this.oMvariable.SaveEncriptFile(Application.StartupPath + "\\start_up.ini", strData))
            {
                MessageBox.Show("Configuration saved. Start the program again to connect.", "Database Configuration");
                this.Close();
            }
            else
            {
                MessageBox.Show("Configuration could not be saved.", "Database Configuration");
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }
    }
}
