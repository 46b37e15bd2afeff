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
    }
}
