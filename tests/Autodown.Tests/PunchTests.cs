using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Xunit;

namespace Autodown.Tests
{
    /// <summary>
    /// mVariable's calls for received punches, with SMS going to an HTTP listener on this machine
    /// and e-mail through Outlook (the stand-in's mail folder).
    /// </summary>
    public class PunchTests : IClassFixture<Database>, IDisposable
    {
        readonly Database db;
        readonly string folder = Path.Combine(Path.GetTempPath(), "autodown_tests_" + Guid.NewGuid().ToString("N"));
        readonly HttpListener gateway = new HttpListener();
        readonly string gatewayUrl;
        string sms;

        public PunchTests(Database db)
        {
            this.db = db;
            Directory.CreateDirectory(folder);
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            gatewayUrl = "http://127.0.0.1:" + ((IPEndPoint)probe.LocalEndpoint).Port + "/";
            probe.Stop();
            gateway.Prefixes.Add(gatewayUrl);
            gateway.Start();
            new Thread(() =>
            {
                try
                {
                    while (true)
                    {
                        var ctx = gateway.GetContext();
                        sms = Uri.UnescapeDataString(ctx.Request.RawUrl);
                        using (var w = new StreamWriter(ctx.Response.OutputStream)) w.Write("OK");
                    }
                }
                catch (Exception) { }
            }) { IsBackground = true }.Start();
            db.Execute(@"delete from App_Config; delete from tbl_TemplateConfig; delete from tbl_sms_api; delete from tbl_smsapi_tran; delete from Emailsetup;
                insert into tbl_sms_api (sno, id, name, short_name, api) values (1, 1, 'Local', 'LOC', '" + gatewayUrl + @"send?to=MOBILE&text=MESSAGE');
                insert into tbl_smsapi_tran (sno, mst_id, tag, field_name, is_fixed) values (1, 1, 'Recipient', 'MOBILE', 0), (2, 1, 'Message', 'MESSAGE', 0);
                insert into Emailsetup (is_default, sender, username, password, smtp_server, smtp_port) values ('YES', 'OUTLOOK2007', 'attendance@localhost', 'x', '127.0.0.1', 25);");
        }

        public void Dispose()
        {
            gateway.Close();
            Directory.Delete(folder, true);
        }

        string Log => File.ReadAllText(Path.Combine(folder, "LogDetails", db.Name));

        [Fact]
        public void APunchWithTemperatureIsStoredLoggedAndSent()
        {
            db.Execute(@"insert into App_Config (id, value) values (2, 'yes'), (3, 'YES');
                insert into tbl_TemplateConfig (id, Process_tag, mailheader) values (13, 'SMS', '<<Employee Name>> (<<Card No.>>) punched at <<Punch Time>>'), (14, 'EMAIL', 'Attendance');");
            Environment.SetEnvironmentVariable("OUTLOOK_MAIL_DIR", Path.Combine(folder, "mail"));
            var v = db.Connected(folder);
            v.get_sms_config(v.G_ConString);
            string punch = "101^2024-05-06 09:15:00^1^FACE^77^Photo=No^SN1^0^0^38.1";
            bool high = false;

            Assert.True(v.insertPunchdata(ref punch, ref high));

            Assert.True(high);
            var row = db.Query("select Emp_id, Dev_Location, Dev_Direction, Punch_Tag, tran_id, temperature from Tran_DeviceAttRec where Card_Number = '101' and tran_id = 77").Rows.Cast<System.Data.DataRow>().Single();
            Assert.Equal(new object[] { 1, 1, "IN", "Device", 77L, "38.1" }, row.ItemArray);
            Assert.Contains("Name : Asha Rao", punch);
            Assert.Contains("Temperature : 38.1", punch);
            Assert.Equal("/send?to=9876543210&text=Asha Rao (101) punched at 06-05-2024  09:15", sms);
            Assert.Contains("<CardNumber>101</CardNumber><UserName>Asha Rao</UserName><PunchDateTime>06/05/2024 09:15:00</PunchDateTime>", Log);
            string mail = File.ReadAllText(Directory.GetFiles(Path.Combine(folder, "mail")).Single());
            Assert.Contains("To: manager@localhost", mail);
            Assert.Contains("Mr. Asha Rao is reached at office dalrabex : 06/05/2024 09:15:00", mail);
        }

        [Fact]
        public void APunchWithAPhotoIsStoredAndALateArrivalSent()
        {
            db.Execute(@"insert into App_Config (id, value) values (15, 'yes');
                insert into tbl_TemplateConfig (id, Process_tag, mailheader) values (15, 'SMS', '<<Employee Name>> late by <<Late Arrival Minute>> on <<Attendance Month>>, <<Shift>> <<Shift Start>>-<<Shift End>>');");
            var v = db.Connected(folder);
            v.get_sms_config(v.G_ConString);
            string punch = "101^2024-05-07 09:20:00^1^FACE^78^" + Convert.ToBase64String(new byte[] { 1, 2, 3 }) + "^SN1^0^0";

            Assert.True(v.insertPunchdata(ref punch));

            var row = db.Query("select Punch_Img, temperature from Tran_DeviceAttRec where tran_id = 78").Rows[0];
            Assert.Equal(new byte[] { 1, 2, 3 }, row[0]);
            Assert.Equal(DBNull.Value, row[1]);
            Assert.Equal("    Name : Asha Rao\n\n    Card No : 101\n\n    Punch Time : 07/05/2024 09:20:00\n\n    Device ID : 1", punch);
            Assert.Equal("/send?to=9876543210&text=Asha Rao late by 00:20 on 07-05-2024, General 09:00-18:00", sms);
            Assert.Contains("<Tran Id>78</Tran Id>", Log);
        }

        [Fact]
        public void APunchFromAnotherSerialIsDenied()
        {
            var v = db.Connected(folder);
            v.get_sms_config(v.G_ConString);
            string punch = "102^2024-05-08 08:00:00^2^FP^79^Photo=No^FOREIGN^0^0";

            Assert.True(v.insertPunchdata(ref punch));

            Assert.Equal(0, db.Query("select * from Tran_DeviceAttRec where tran_id = 79").Rows.Count);
            Assert.Equal("FOREIGN", db.Query("select dev_sno from Tran_DeviceAttRec_denied where tran_id = 79").Rows[0][0]);
            Assert.Null(sms);
        }

        [Fact]
        public void AnAliveMessageMarksItsDeviceConnected()
        {
            var v = db.Connected(folder);
            v.func_UpdateDeviceAliveTime("ALIVE~SN1~1");
            v.func_UpdateDeviceAliveTime("ALIVE~~3");

            var rows = db.Query("select device_id, connected, case when datediff(day, last_update_time, getdate()) = 0 then 'today' else 'before' end from tbl_fkdevice_status order by device_id").Rows;
            Assert.Equal(new object[] { "1", 1, "today" }, rows[0].ItemArray);
            Assert.Equal(new object[] { "2", 0, "before" }, rows[1].ItemArray);
            Assert.Equal(new object[] { "3", 1, "today" }, rows[2].ItemArray);
        }

        [Fact]
        public void SmsAndMailAreOffWithoutGatewayOrDefaultAccount()
        {
            db.Execute(@"insert into App_Config (id, value) values (2, 'yes'), (3, 'YES');
                insert into tbl_TemplateConfig (id, Process_tag, mailheader) values (13, 'SMS', 'x'), (14, 'EMAIL', 'y');");
            var v = db.Connected(folder);
            v.get_sms_config(v.G_ConString);
            Assert.True(v.blnSmsOpt);
            Assert.Equal(gatewayUrl + "send?to=MOBILE&text=MESSAGE", v.strWebApi);
            Assert.True(v.blnEmailOpt);
            Assert.Equal("OUTLOOK2007", v.strSender);

            db.Execute("delete from tbl_sms_api; update Emailsetup set is_default = 'NO'");
            v = db.Connected(folder);
            v.get_sms_config(v.G_ConString);
            Assert.False(v.blnSmsOpt);
            Assert.False(v.blnEmailOpt);
            Assert.Equal("NA", v.strEmailHost);
        }
    }
}
