using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using AxMSChart20Lib;
using Xunit;

namespace Autodown.Tests
{
    /// <summary>The punch monitor window on a database with today's punches of devices 1 and 3.</summary>
    public class MonitorTests : IClassFixture<Database>, IDisposable
    {
        readonly Database db;

        public MonitorTests(Database db)
        {
            this.db = db;
            // Today at 08:10, 08:20 and 08:30, and three days ago.
            db.Execute(@"delete from Tran_DeviceAttRec;
                insert into Tran_DeviceAttRec (Emp_id, Card_Number, Att_PunchRecDate, Att_PunchDownDate, Punch_RawDate, Dev_Id, temperature, Punch_Img)
                values (1, '101', dateadd(minute, 490, dateadd(day, datediff(day, 0, getdate()), 0)), getdate(), getdate(), '1', '36.5', 0x" + BitConverter.ToString(Photo()).Replace("-", "") + @"),
                       (2, '102', dateadd(minute, 500, dateadd(day, datediff(day, 0, getdate()), 0)), getdate(), getdate(), '1', '38.2', NULL),
                       (1, '101', dateadd(minute, 510, dateadd(day, datediff(day, 0, getdate()), 0)), getdate(), getdate(), '3', '37', NULL),
                       (2, '102', dateadd(day, -3, getdate()), getdate(), dateadd(day, -3, getdate()), '3', '39.5', NULL);");
            db.WriteStartupIni();
        }

        public void Dispose() { File.Delete(Database.StartupIni); }

        static byte[] Photo()
        {
            using (var bmp = new System.Drawing.Bitmap(4, 4))
            using (var ms = new MemoryStream())
            {
                bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                return ms.ToArray();
            }
        }

        [Fact]
        public void TodaysPunchesFillTheNormalAndAbnormalLists()
        {
            var seen = Ui.Run(() =>
            {
                using (var form = new frmPunchDetails())
                {
                    form.Show();
                    var normal = Ui.Find<ListView>(form, "listViewNormal");
                    var abnormal = Ui.Find<ListView>(form, "listViewAbNormal");
                    Assert.Equal("Normal Temperature Rec.: 2", Ui.Find<Label>(form, "LblTotalNormalRecords").Text);
                    Assert.Equal("Abnormal Temperature Rec.: 1", Ui.Find<Label>(form, "LblTotalAbnormalRecords").Text);
                    Assert.Equal(new[] { "Emp ID:E001", "Emp ID:E001" }, normal.Items.Cast<ListViewItem>().Select(i => i.Text));
                    Assert.Equal(new[] { "Temperature :37°C", "Temperature :36.5°C" }, normal.Items.Cast<ListViewItem>().Select(i => i.SubItems[2].Text));
                    Assert.Equal(2, normal.LargeImageList.Images.Count);
                    Assert.Contains("Name :Ravi Kumar", abnormal.Items[0].Text);
                    Assert.Contains("Temperature :38.2°C", abnormal.Items[0].Text);
                    Assert.Equal(1, abnormal.LargeImageList.Images.Count);
                    var pie = Ui.Find<AxMSChart>(form, "ChartPie");
                    Assert.Equal(2, pie.ColumnCount);
                    pie.Column = 1;
                    Assert.Equal("Normal : 1", pie.ColumnLabel);
                    pie.Column = 2;
                    Assert.Equal("AbNormal : 1", pie.ColumnLabel);
                }
            });
            Assert.Empty(seen);
        }

        /// <remarks>The View and Refresh buttons are hidden in this window; its timer refreshes it.</remarks>
        [Fact]
        public void TheDeviceSearchFiltersAndTheChecksChooseTheDevices()
        {
            var seen = Ui.Run(() =>
            {
                using (var form = new frmPunchDetails())
                {
                    form.Show();
                    var tabs = Ui.Find<TabControl>(form, "TB_ControlMain");
                    tabs.SelectedTab = Ui.Find<TabPage>(form, "tp_Device");
                    var grid = Ui.Find<DataGridView>(form, "dgvDev");
                    var search = Ui.Find<TextBox>(form, "txt_SearchDev");
                    var total = Ui.Find<Label>(form, "lbl_TotDev");
                    grid.CurrentCell = grid["Dev_Name", 0];
                    Assert.Equal("Search Device Name", Ui.Find<Label>(form, "lbl_SearchDev").Text);
                    search.Text = "Ca";
                    Assert.Equal("Total Device : 1", total.Text);
                    Assert.Equal("Canteen", grid["Dev_Name", 0].Value);
                    Ui.Find<Button>(form, "btn_DevClear").PerformClick();
                    Assert.Equal("Total Device : 3", total.Text);
                    Assert.Equal(3, grid.Rows.Count);

                    Ui.Find<CheckBox>(form, "chk_All").Checked = false;
                    grid["chk", 2].Value = 1;
                    Assert.Equal("3", grid["Dev_Code", 2].Value.ToString());
                    Ui.Tick(form, "timerControl");
                    Assert.Equal("Normal Temperature Rec.: 1", Ui.Find<Label>(form, "LblTotalNormalRecords").Text);
                    Assert.Equal("Temperature :37°C", Ui.Find<ListView>(form, "listViewNormal").Items[0].SubItems[2].Text);

                    grid["chk", 2].Value = 0;
                    grid["chk", 1].Value = 1;
                    Ui.Tick(form, "timerControl");
                    Assert.Empty(Ui.Find<ListView>(form, "listViewNormal").Items);
                    grid["chk", 1].Value = 0;
                    Ui.Tick(form, "timerControl");
                }
            });
            Assert.Equal(new[] { "Required: Please select device" }, seen);
        }

        [Fact]
        public void TheDeviceGridShowsTheBuiltColumnsInTheirOrder()
        {
            Ui.Run(() =>
            {
                using (var form = new frmPunchDetails())
                {
                    form.Show();
                    var grid = Ui.Find<DataGridView>(form, "dgvDev");
                    form.Fill_grid();
                    var columns = grid.Columns.Cast<DataGridViewColumn>().OrderBy(c => c.DisplayIndex).ToList();
                    Assert.Equal(new[] { "chk", "Dev_Id", "Dev_Code", "Dev_Name", "Dev_SortName", "Dev_Location", "Dev_Type", "Product", "Dev_Ip",
                        "Dev_PortNum", "UniqueId", "Dev_Direction", "Dev_ConType", "Dev_Pwd", "Dev_ComPort", "Dev_BaudRate", "Dev_LastLogDown",
                        "Dev_WorkingStat", "Branch_id" }, columns.Select(c => c.Name));
                    Assert.Equal(new[] { "Dev_Id", "Dev_Pwd", "Dev_LastLogDown", "Branch_id" }, columns.Where(c => !c.Visible).Select(c => c.Name));
                    Assert.Equal("Location", grid.Columns["Dev_Location"].HeaderText);
                    Assert.Equal("Head Office", grid["Dev_Location", 0].Value);
                    Assert.IsType<DataGridViewCheckBoxColumn>(grid.Columns["chk"]);
                    Assert.False(grid.Columns["chk"].ReadOnly);
                    Assert.True(grid.Columns["Dev_Name"].ReadOnly);
                }
            });
        }
    }
}
