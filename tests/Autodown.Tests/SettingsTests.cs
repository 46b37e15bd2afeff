using System.IO;
using Xunit;

namespace Autodown.Tests
{
    public class SettingsTests : IClassFixture<Database>
    {
        readonly Database db;
        public SettingsTests(Database db) { this.db = db; }

        [Fact]
        public void AnEncryptedFileReadsBackAsWritten()
        {
            string path = Path.GetTempFileName();
            try
            {
                var v = new mVariable();
                Assert.True(v.SaveEncriptFile(path, "SQL^SQL SERVER^NO^127.0.0.1,1433^sa^p^w^Server^DalraBex_Att"));
                Assert.DoesNotContain("DalraBex_Att", File.ReadAllText(path));
                Assert.Equal("SQL^SQL SERVER^NO^127.0.0.1,1433^sa^p^w^Server^DalraBex_Att", new mVariable().ReadDecriptFile(path));
            }
            finally { File.Delete(path); }
        }

        [Fact]
        public void TheConnectionIsCheckedAndAFailureOpensTheSettings()
        {
            var v = db.Connected();
            Assert.StartsWith("server=" + db.Server + ";Initial Catalog=" + db.Name + ";", v.G_ConString);

            v.G_strDbPassword = "wrong";
            bool connected = true;
            var seen = Ui.Run(() => connected = v.CheckSqlDatabaseConnection());
            Assert.False(connected);
            Assert.Equal(new[] { "Sql Server was not found or was not accessible: A network-related or instance-specific error occurred while establishing a connection to SQL Server",
                "Database Configuration: frm_DBConfig" }, seen);
        }
    }
}
