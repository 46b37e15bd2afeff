using System.IO;
using System.Windows.Forms;
using Xunit;

namespace Autodown.Tests
{
    public class StartTests : IClassFixture<Database>
    {
        readonly Database db;
        public StartTests(Database db) { this.db = db; }

        [Fact]
        public void StartsConnectedWithStartupIni()
        {
            db.WriteStartupIni();
            try
            {
                var seen = Ui.Run(() =>
                {
                    using (var form = new frmPunchDetails())
                    {
                        form.Show();
                        Assert.Equal("Total Device : 3", Ui.Find<Label>(form, "lbl_TotDev").Text);
                        Assert.Equal("tp_Punch", Ui.Find<TabControl>(form, "TB_ControlMain").SelectedTab.Name);
                    }
                });
                Assert.Empty(seen);
            }
            finally { File.Delete(Database.StartupIni); }
        }

        [Fact]
        public void WithoutStartupIniTheSettingsDialogSavesWhatTheNextStartReads()
        {
            File.Delete(Database.StartupIni);
            try
            {
                // MyAction ends the program (Application.Exit) while the window loads, so the window is
                // gone before it shows: Mono reports that as ObjectDisposedException out of Run.
                var seen = Ui.Run(() => Assert.Throws<System.ObjectDisposedException>(() => Application.Run(new frmPunchDetails())), f =>
                {
                    if (!(f is frm_DBConfig)) return false;
                    Ui.Find<ComboBox>(f, "cmbDbType").SelectedItem = "SQL SERVER";
                    Ui.Find<TextBox>(f, "txtServer").Text = db.Server;
                    Ui.Find<TextBox>(f, "txtUser").Text = db.User;
                    Ui.Find<TextBox>(f, "txtPassword").Text = db.Password;
                    Ui.Find<TextBox>(f, "txtDatabase").Text = db.Name;
                    f.BeginInvoke(new System.Action(Ui.Find<Button>(f, "btnSave").PerformClick));
                    return true;
                });
                Assert.Equal("Configuration Error: Connection configuration file not found.", seen[0]);
                Assert.Equal("Database Configuration: frm_DBConfig", seen[1]);
                Assert.StartsWith("Database Configuration: Configuration saved.", seen[2]);

                seen = Ui.Run(() =>
                {
                    using (var form = new frmPunchDetails())
                    {
                        form.Show();
                        Assert.Equal("Total Device : 3", Ui.Find<Label>(form, "lbl_TotDev").Text);
                    }
                });
                Assert.Empty(seen);
            }
            finally { File.Delete(Database.StartupIni); }
        }
    }
}
